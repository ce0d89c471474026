' Lets the user pick a start and end time in a job's source file while a separate player window
' plays it, then either stores that range on the job for partial encoding or cuts it straight to a
' clip file. Load chooses the job, fills both time boxes, places this dialog near the bottom of
' the screen and starts the player above it. The Set buttons copy the player's position into the
' boxes, and OK writes them back to the job in milliseconds. Closing the dialog closes the player
' and returns any queued forms to normal window state.
Imports System.Threading

Public Class frmDuration

    Const FACTOR As Integer = 1000
    Dim StepMillis As Integer = 0
    Dim PlayerWindow As frmPlay
    Dim j As Job
    ''' <summary>
    ''' Created on the first AddToRestoreList call, so it stays Nothing until a form is queued;
    ''' FormClosing checks for that.
    ''' </summary>
    Dim RestoreOnExit As List(Of Form)

    Public Sub Initialize()
        ' Use Dot as decimal separator in this thread.
        Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Public Sub ShowTrimDialog(ByVal job As Job)
        ' Must be stored before ShowDialog, because Load only falls back to frmMain.SelectedJob
        ' while j is still Nothing.
        j = job
        Me.ShowDialog()
    End Sub

    Public Sub ClearRestoreList()
        If RestoreOnExit IsNot Nothing Then
            RestoreOnExit.Clear()
        End If
    End Sub

    Public Sub AddToRestoreList(ByVal frm As Form)
        If RestoreOnExit Is Nothing Then RestoreOnExit = New List(Of Form)
        RestoreOnExit.Add(frm)
    End Sub

    Private Sub frmDuration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' PlayerWindow is created in Load, so this closes the player started for this dialog.
        PlayerWindow.Close()

        ' At exit, if there are forms to restore, then do it.
        If RestoreOnExit IsNot Nothing AndAlso RestoreOnExit.Count > 0 Then
            Dim frm As Form
            For Each frm In RestoreOnExit
                frm.WindowState = FormWindowState.Normal
            Next
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        j.PartialEncoding = True
        ' Both boxes hold text like 00:01:30.500, which is parsed back to milliseconds, here
        ' 90500.
        j.StartPoint = getMillisFromString(txtStartPos.Text)
        j.EndPoint = getMillisFromString(txtEndPos.Text)
        tmrPlayPos.Stop()
        MPlay.QuitMPlayer()
        Me.Close()
    End Sub

    Private Sub cmdSetStartPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetStartPos.Click
        SetStartPos()
    End Sub

    Private Sub cmdSetEndPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetEndPos.Click
        SetEndPos()
    End Sub

    Private Sub cmdResetStartPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetStartPos.Click
        txtStartPos.Text = "00:00:00.000"
    End Sub

    Private Sub cmdResetEndPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetEndPos.Click
        txtEndPos.Text = getStringFromMillis(j.SourceFile.General.DurationMillis, True)
    End Sub

    Public Sub SetStartPos()
        txtStartPos.Text = getStringFromMillis(MPlay.Status_PositionMillis, True)
        ' While paused, the player label's text replaces the formatted position as is.
        If MPlay.IsPaused Then txtStartPos.Text = PlayerWindow.lblTime.Text
    End Sub

    Public Sub SetEndPos()
        txtEndPos.Text = getStringFromMillis(MPlay.Status_PositionMillis, True)
        If MPlay.IsPaused Then txtEndPos.Text = PlayerWindow.lblTime.Text
    End Sub

    Private Sub cmdSaveClip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClip.Click
        Dim StartPos, Duration As Long
        Dim ext, src, dst As String
        dlgSaveFile.Filter = ""
        dlgSaveFile.Filter &= "ASF (*.asf)|*.asf"
        dlgSaveFile.Filter &= "|Flash (*.flv)|*.flv"
        dlgSaveFile.Filter &= "|Matroska (*.mkv)|*.mkv"
        dlgSaveFile.Filter &= "|MPEG (*.mpg)|*.mpg"
        dlgSaveFile.Filter &= "|MPEG-4 (*.mp4)|*.mp4"
        dlgSaveFile.Filter &= "|OGG (*.ogg)|*.ogg"
        dlgSaveFile.Filter &= "|Quicktime (*.mov)|*.mov"
        dlgSaveFile.Filter &= "|RealMedia (*.rm)|*.rm"
        dlgSaveFile.Filter &= "|Shockwave Flash (*.swf)|*.swf"
        dlgSaveFile.Filter &= "|Windows Media (*.wmv)|*.wmv"
        dlgSaveFile.FilterIndex = 3
        dlgSaveFile.DefaultExt = ""
        dlgSaveFile.FileName = j.SourceFile.Title & "_clip"
        dlgSaveFile.InitialDirectory = OutputFolder
        If dlgSaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim fv As String = ""

            ' The extension is kept without its dot and upper-cased as the last argument of the
            ' ffmpeg task.
            ext = IO.Path.GetExtension(dlgSaveFile.FileName).Replace(".", "")
            j.TargetFile = New MediaFile(dlgSaveFile.FileName, False)
            ' Stored in seconds: a DurationMillis of 90500 gives 90.5.
            j.TotalDuration = j.SourceFile.General.DurationMillis / 1000
            j.TaskList.Clear()
            j.CreateProjectFolder()

            StartPos = getMillisFromString(txtStartPos.Text)
            ' This is the end point, not a length; the length is worked out for -endpos below.
            Duration = getMillisFromString(txtEndPos.Text)
            src = j.SourceFile.FullPath
            dst = IO.Path.Combine(j.ProjectFolder, "temp.avi")

            'Trim with mencoder
            fv = "-forceidx"
            ' With start 00:01:00.000 and end 00:01:30.500 the options become -ss 60 and -endpos
            ' 30.5. ToString uses the thread culture, which Initialize sets to give a dot as the
            ' decimal separator.
            fv &= " -ss " & (StartPos / 1000).ToString
            fv &= " -endpos " & ((Duration - StartPos) / 1000).ToString
            fv &= " """ & src & """"
            fv &= " -of avi -oac copy -ovc copy"
            fv &= " -o """ & dst & """"
            ' The first task stream-copies the chosen range into temp.avi in the job's project
            ' folder.
            j.TaskList.Add(New Task("mencoder", fv, False, ""))

            ' The second task reads the temporary AVI and remuxes it into the chosen container
            ' without re-encoding.
            src = dst
            dst = dlgSaveFile.FileName
            fv = ""  'Reset FFmpeg parameters.
            fv &= " -i """ & src & """"
            ' Reads the first video stream, which exists here because Load enables this button
            ' only when the source has video and the job is not AVS.
            fv &= " -r " & j.SourceFile.Video(0).FrameRate.ToString
            fv &= FFmpegEncoder.FormatOptionFromFilename(dlgSaveFile.FileName)
            fv &= " -acodec copy -vcodec copy -y """ & dlgSaveFile.FileName & """"
            j.TaskList.Add(New Task("ffmpeg", fv, False, "" & ext.ToUpper))

            frmSimpleProgress.ClearRestoreList()
            ' The progress window sets this dialog back to normal state when it closes.
            frmSimpleProgress.AddToRestoreList(Me)
            frmSimpleProgress.RunTool(j, "save_clip")

        End If
    End Sub

    Private Sub frmDuration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If j Is Nothing Then j = frmMain.SelectedJob

        If j.PartialEncoding Then
            txtStartPos.Text = getStringFromMillis(j.StartPoint, True)
            txtEndPos.Text = getStringFromMillis(j.EndPoint, True)
        Else
            txtStartPos.Text = "00:00:00.000"
            txtEndPos.Text = getStringFromMillis(j.SourceFile.General.DurationMillis, True)
        End If

        PlayerWindow = New frmPlay
        ' Centers the dialog horizontally and leaves 50 pixels between its bottom edge and the
        ' bottom of the screen.
        Dim x As Integer = CInt(My.Computer.Screen.Bounds.Width / 2) - CInt(Me.Width / 2)
        Dim y As Integer = My.Computer.Screen.Bounds.Height - Me.Height - 50
        Me.Location = New Point(x, y)
        Me.BringToFront()
        ' Covers the dialog's height, its 50 pixel gap and a further 20 pixels, so the player sits
        ' above the dialog.
        PlayerWindow.DISTANCE_FROM_BOTTOM = Me.Height + 50 + 20
        PlayerWindow.Play(frmMain.SelectedJob.SourceFile, True, "")

        ' Disabled first so that only a source with video that is not an AVS job can save a clip.
        cmdSaveClip.Enabled = False
        If j.SourceFile.Video.Count > 0 AndAlso Not j.IsAVS Then cmdSaveClip.Enabled = True
    End Sub

End Class
