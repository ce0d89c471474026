''' <summary>
''' Shows a modeless message window and repaints it immediately on each show or message change,
''' without waiting for the message loop.
''' </summary>
Public Class frmWait

    Public Sub ShowWindow(ByVal message As String)
        lblMessage.Text = message
        Me.Show()
        Me.Refresh()
    End Sub

    Public Sub UpdateMessage(ByVal message As String)
        lblMessage.Text = message
        lblMessage.Refresh()
    End Sub

End Class
