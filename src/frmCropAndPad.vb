''' <summary>
''' Edits the crop margins of the selected file; each ranges 0 to 1000.
''' </summary>
Public Class frmCropAndPad

    Public Sub Initialize()
        ' Changes culture for the whole calling thread, not only this form.
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        SaveAndClose()
    End Sub

    ''' <summary>
    ''' Closing the window by any means writes the current values back through SaveAndClose, so the
    ''' edits are kept just as if OK had been pressed.
    ''' </summary>
    Private Sub frmCropAndPad_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        SaveAndClose()
    End Sub

    ''' <summary>
    ''' Runs on each visibility change rather than once on load, so the fields are reloaded from the
    ''' selected job every time the form is shown; it is skipped when the form is hiding or no job
    ''' is selected.
    ''' </summary>
    Private Sub frmVFConfig_Load(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible OrElse frmMain.SelectedJob Is Nothing Then Exit Sub
        numLeft.Value = frmMain.SelectedJob.Crop.Left
        numTop.Value = frmMain.SelectedJob.Crop.Top
        numRight.Value = frmMain.SelectedJob.Crop.Right
        numBottom.Value = frmMain.SelectedJob.Crop.Bottom
    End Sub

    Public Sub SaveAndClose()
        ' With no selected job the entered values are dropped, but the form still closes.
        If frmMain.SelectedJob IsNot Nothing Then
            ' CInt rounds the Decimal value to the nearest integer, with ties going to the even
            ' one: 2.5 becomes 2 and 3.5 becomes 4.
            frmMain.SelectedJob.Crop.Left = CInt(numLeft.Value)
            frmMain.SelectedJob.Crop.Top = CInt(numTop.Value)
            frmMain.SelectedJob.Crop.Right = CInt(numRight.Value)
            frmMain.SelectedJob.Crop.Bottom = CInt(numBottom.Value)
        End If
        Me.Close()
    End Sub

End Class
