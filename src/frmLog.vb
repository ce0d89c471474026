''' <summary>
''' The log window of a tool (e.g. MPlayer); it works like the status log window.
''' </summary>
Public Class frmLog
    Inherits frmStatusLog

    Public Sub New()
        MyBase.New()
        Me.Text = "Log"
    End Sub

End Class
