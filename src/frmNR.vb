''' <summary>
''' When OK is clicked, appends " -nr " plus the chosen strength to frmVF's extra options, leaving
''' this form open.
''' </summary>
Public Class frmNR

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        frmVF.txtExtraOptions.AppendText(" -nr " & numStrength.Value.ToString)
    End Sub

End Class
