''' <summary>
''' Sets the frame rate the selected file is read at; 0 reads it at its own rate.
''' </summary>
Public Class frmInputFPS

    Public Sub Initialize()
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Private Sub frmInputFPS_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible AndAlso frmMain.SelectedJob IsNot Nothing Then cmbFPS.Text = frmMain.SelectedJob.ForcedInputFPS.ToString
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Dim fps As Double
        If frmMain.SelectedJob IsNot Nothing AndAlso Double.TryParse(cmbFPS.Text, fps) AndAlso fps >= 0 Then
            frmMain.SelectedJob.ForcedInputFPS = fps
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
