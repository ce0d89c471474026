''' <summary>
''' The caller reads the four num values after closing; each ranges 0 to 1000.
''' </summary>
Public Class frmCropAndPad

    Public Sub Initialize()
        ' Changes culture for the whole calling thread, not only this form.
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        SaveAndClose()
    End Sub

    Private Sub frmCropAndPad_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        SaveAndClose()
    End Sub

    Private Sub frmVFConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Sub SaveAndClose()
        Me.Close()
    End Sub

End Class
