' Info kinds
Public Enum InfoKind As UInteger
	' General
	Name = 0                         ' 0
	Text = 1                         ' 1
	Measure = 2                      ' 2
	Options = 3                      ' 3
	NameText = 4                     ' 4
	MeasureText = 5                  ' 5
	Info = 6                         ' 6
	HowTo = 7                        ' 7
	''' <summary>
	''' Max is one past HowTo, so it equals the count of the eight kinds before it.
	''' </summary>
	Max = 8                          ' 8
End Enum
