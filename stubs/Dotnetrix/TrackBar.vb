' Stand-in for the third-party Dotnetrix.Controls.TrackBar, which no package registry serves.
' It is compiled with the program (src/FFCoder.vbproj) and keeps the behaviour of a track bar by
' taking it from the Windows Forms TrackBar: Value, Minimum, Maximum, TickFrequency, TickStyle and
' the events ValueChanged, Scroll, MouseDown and MouseUp.
Namespace Global.Dotnetrix.Controls
    Public Class TrackBar
        Inherits System.Windows.Forms.TrackBar

        ' The designers give it a transparent BackColor, which the Windows Forms TrackBar refuses
        ' unless the style allows it.
        Public Sub New()
            SetStyle(System.Windows.Forms.ControlStyles.SupportsTransparentBackColor, True)
        End Sub
    End Class
End Namespace
