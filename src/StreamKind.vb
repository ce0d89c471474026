' Stream kinds
Public Enum StreamKind As UInteger
	General = 0          ' 0
	Visual = 1           ' 1
	Audio = 2            ' 2
	Text = 3             ' 3
	Chapters = 4         ' 4
	Image = 5            ' 5
	Menu = 6             ' 6
	''' <summary>
	''' Max is one past Menu, equaling the seven stream kinds above.
	''' </summary>
	Max = 7              ' 7
End Enum
