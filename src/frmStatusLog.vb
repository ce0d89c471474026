Public Class frmStatusLog

    Public Sub Initialize()
        txtLog.Font = New Font(FontFamily.GenericMonospace, 9)
    End Sub

    ''' <summary>
    ''' Shows the text modally; a window that is already open only gets the new text.
    ''' </summary>
    Public Sub ShowLog(ByVal text As String)
        txtLog.Text = text
        txtLog.Select(0, 0)
        If Me.Visible Then
            Me.BringToFront()
        Else
            Me.ShowDialog()
        End If
    End Sub

End Class
