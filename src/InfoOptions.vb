' Info options
Public Enum InfoOptions As UInteger
	ShowInInform = 0         ' 0
	Reserved = 1             ' 1
	ShowInSupported = 2      ' 2
	TypeOfValue = 3          ' 3
	''' <summary>
	''' Max is one past TypeOfValue, equaling the four options above.
	''' </summary>
	Max = 4                  ' 4
End Enum
