Imports System.IO

''' <summary>
''' Saves pictures of the selected file's video, a given number per second, into a folder beside
''' the output.
''' </summary>
Public Class frmImages

    Private RestoreOnExit As List(Of Form)

    Public Sub Initialize()
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        cmbFormat.SelectedIndex = 0
    End Sub

    Public Sub ClearRestoreList()
        If RestoreOnExit IsNot Nothing Then RestoreOnExit.Clear()
    End Sub

    Private Sub frmImages_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If RestoreOnExit IsNot Nothing Then
            For Each frm As Form In RestoreOnExit
                frm.WindowState = FormWindowState.Normal
            Next
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Dim j As Job = frmMain.SelectedJob
        Dim folder As String = Path.Combine(OutputFolder, j.SourceFile.Title & "_images")
        createDirectory(folder)

        Dim args As String = frmMain.FFmpegOptions_Source(j)
        args &= " -i """ & j.SourceFile.q & """ -an -sn"
        args &= " -r " & numRate.Value.ToString
        args &= " -f image2 -y """ & Path.Combine(folder, j.SourceFile.Title & "_%05d." & cmbFormat.Text) & """"

        j.TotalDuration = CInt(j.SourceFile.General.DurationMillis / 1000)
        j.TaskList.Clear()
        j.TaskList.Add(New Task("ffmpeg", args.Trim, False, "Saving images to '" & folder & "'"))
        Me.Close()
        frmSimpleProgress.RunTasks(j, "save_images", False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
