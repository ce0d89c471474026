Public Class frmReScale
    Sub Initialize()
        ' Changes culture for the entire calling thread, not only this form.
        Threading.Thread.CurrentThread.CurrentCulture = modMain.CULTURE_EN_US
    End Sub
End Class
