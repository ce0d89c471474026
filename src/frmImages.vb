''' <summary>
''' Saves pictures of the selected file's video through FFmpeg.SaveImages.
''' </summary>
Public Class frmImages

    Private RestoreOnExit As List(Of Form)

    Public Sub Initialize()
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        ' Gives the format combo a selection, since cmdOK_Click passes cmbFormat.Text straight to
        ' SaveImages.
        cmbFormat.SelectedIndex = 0
    End Sub

    Public Sub ClearRestoreList()
        If RestoreOnExit IsNot Nothing Then RestoreOnExit.Clear()
    End Sub

    Private Sub frmImages_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If RestoreOnExit IsNot Nothing Then
            For Each frm As Form In RestoreOnExit
                ' Each form in the list is set back to Normal when this window closes. The list is
                ' emptied only through ClearRestoreList.
                frm.WindowState = FormWindowState.Normal
            Next
        End If
    End Sub

    Private Sub frmImages_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ' The fields are refilled from the selected job every time the form is shown, overwriting
        ' earlier edits.
        Dim j As Job = frmMain.SelectedJob
        txtStart.Text = getStringFromMillis(0, True)
        txtEnd.Text = getStringFromMillis(j.SourceFile.General.DurationMillis, True)
        ' A source without a video stream leaves the size box with its previous text.
        If j.SourceFile.Video.Count > 0 Then txtSize.Text = j.SourceFile.Video(0).Width & "x" & j.SourceFile.Video(0).Height
        txtBaseName.Text = j.SourceFile.Title & "_"
        txtFolder.Text = OutputFolder
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        ' The output folder is created before SaveImages runs, so the images have a folder to go
        ' to.
        createDirectory(txtFolder.Text)
        FFmpegEncoder.SaveImages(frmMain.SelectedJob.SourceFile.FullPath, numRate.Value, CInt(numMaximum.Value), txtStart.Text, txtEnd.Text, cmbFormat.Text, txtSize.Text, txtBaseName.Text, txtFolder.Text)
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
