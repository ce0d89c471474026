Imports System.IO

Public Class frmProgress

    Private EncodingWorker As Worker
    Private JobIndex, TaskIndex As Integer
    Private StopRequested, Paused As Boolean
    ' Directory watch: the files already taken from the watch folders, and the size each new file
    ' had at the last look (a file is taken once its size stops changing, i.e. it is copied in).
    Private WatchedFiles As New List(Of String)
    Private WatchedSizes As New Dictionary(Of String, Long)
    Private WithEvents tmrWatch As New Timer With {.Interval = 2000}

    Sub Initialize_ApplicationStart()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        cmdPause.Image = My.Resources.imgPause
        cmdStop.Image = My.Resources.imgStop
    End Sub

    ''' <summary>
    ''' The batch starts after the handler, so that a batch that ends at once can hide the window.
    ''' </summary>
    Private Sub frmProgress_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible AndAlso Not BatchEncodingIsInProgress Then
            BatchEncodingIsInProgress = True
            Me.BeginInvoke(New MethodInvoker(AddressOf StartBatch))
        End If
    End Sub

    Private Sub StartBatch()
        BatchEncodingIsInProgress = True
        StopRequested = False
        Paused = False
        cmdPause.Image = My.Resources.imgPause
        pbJob.Value = 0
        pbTotal.Value = 0
        lblStatus.Text = ""
        If EncodingWorker Is Nothing Then EncodingWorker = New Worker(AddressOf ProgressTimer_Tick)
        PerfTimer.Reset()
        PerfTimer.Start()
        JobIndex = -1
        ' In directory watch mode the jobs are the media files of the watch folders.
        If DirectoryWatchMode Then
            JobList = New List(Of Job)
            WatchedFiles.Clear()
            WatchedSizes.Clear()
            AddWatchedFiles()
        End If
        NextJob()
    End Sub

    Private Sub NextJob()
        JobIndex += 1
        If DirectoryWatchMode AndAlso Not StopRequested AndAlso JobIndex >= JobList.Count Then
            ' Looks again for new files after a while, until Stop.
            lblJob.Text = "Watching the folders for new files..."
            lblTask.Text = ""
            tmrWatch.Start()
            Exit Sub
        End If
        If StopRequested OrElse JobIndex >= JobList.Count Then
            FinishBatch()
            Exit Sub
        End If
        Dim j As Job = JobList(JobIndex)
        lblJob.Text = "Job " & (JobIndex + 1).ToString & "/" & JobList.Count.ToString & ": " & j.ToString
        j.EncodingProgress = 0
        frmMain.PrepareJob(j)
        ' The output of a watched job is not taken as a new source, even in a watch folder.
        If j.TargetFile IsNot Nothing Then WatchedFiles.Add(j.TargetFile.FullPath)
        If j.DoNotTranscode OrElse j.TaskList.Count = 0 Then
            j.JobStatus = "error"
            NextJob()
            Exit Sub
        End If
        j.JobStatus = "encoding"
        TaskIndex = 0
        RunTask()
    End Sub

    Private Sub RunTask()
        Dim t As Task = JobList(JobIndex).TaskList(TaskIndex)
        lblTask.Text = t.Description & t.EncoderName
        EncodingWorker.AssignedJob = JobList(JobIndex)
        EncodingWorker.ActiveTask = t
        Dim OnExit As EventHandler = AddressOf Encoder_Exited
        EncodingWorker.ExecuteActiveTask(OnExit)
        ' Execute starts nothing when the executable is missing, so no exit event will come.
        If Not EncodingWorker.ActiveEncoderInstance.IsAvailable Then
            TaskFinished(-1)
        ElseIf Paused Then
            EncodingWorker.ActiveEncoderInstance.SuspendProcessTree()
        End If
    End Sub

    ''' <summary>
    ''' Raised on a pool thread. WaitForExit lets the redirected output reach the log before the
    ''' window thread takes the result.
    ''' </summary>
    Private Sub Encoder_Exited(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim p As Process = CType(sender, Process)
        p.WaitForExit()
        Me.BeginInvoke(New Action(Of Integer)(AddressOf TaskFinished), p.ExitCode)
    End Sub

    Private Sub TaskFinished(ByVal ExitCode As Integer)
        EncodingWorker.ProgressTimer.Stop()
        Dim j As Job = EncodingWorker.AssignedJob
        Dim t As Task = EncodingWorker.ActiveTask
        t.Done = True
        t.Successful = (ExitCode = 0 AndAlso Not StopRequested)
        t.EncoderLog = EncodingWorker.ActiveEncoderInstance.Log
        j.JobLog &= PadHeader(t.Description & t.EncoderName & " (exit code " & ExitCode.ToString & ")") & vbCrLf & t.EncoderLog & vbCrLf & vbCrLf
        My.Computer.FileSystem.WriteAllText(Path.Combine(j.ProjectFolder, "script-" & TaskIndex.ToString & "-log.txt"), t.EncoderLog, False)

        If Not t.Successful Then
            j.Done = False
            If StopRequested Then j.JobStatus = "stopped" Else j.JobStatus = "error"
        ElseIf TaskIndex < j.TaskList.Count - 1 Then
            TaskIndex += 1
            RunTask()
            Exit Sub
        Else
            j.Done = True
            j.JobStatus = "done"
            j.EncodingProgress = 100
        End If
        ' The job has ended: its two-pass logs and those the tools leave in their folder go.
        For Each f As String In j.PassLogFiles
            deleteFile(f)
            deleteFile(f & ".mbtree")
        Next
        FFmpegEncoder.RemoveTempFiles()
        NextJob()
    End Sub

    ''' <summary>
    ''' Adds a job for each media file of the watch folders that is new and no longer growing.
    ''' </summary>
    Private Sub AddWatchedFiles()
        For Each folder As ListViewItem In frmOptions.lvWatchFolders.Items
            If Not Directory.Exists(folder.Text) Then Continue For
            For Each f As String In Directory.GetFiles(folder.Text)
                Dim size As Long = New FileInfo(f).Length
                Dim lastSize As Long
                If WatchedFiles.Contains(f) Then Continue For
                If WatchedSizes.TryGetValue(f, lastSize) AndAlso lastSize = size Then
                    WatchedFiles.Add(f)
                    Dim j As New Job(f)
                    If j.SourceFile.InfoAvailable Then JobList.Add(j) Else j.DeleteProjectFolder()
                Else
                    WatchedSizes(f) = size
                End If
            Next
        Next
    End Sub

    Private Sub tmrWatch_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrWatch.Tick
        tmrWatch.Stop()
        AddWatchedFiles()
        JobIndex -= 1
        NextJob()
    End Sub

    Private Sub FinishBatch()
        PerfTimer.Stop()
        BatchEncodingIsInProgress = False
        DirectoryWatchMode = False
        Dim BatchLog As String = ""
        For Each j As Job In JobList
            BatchLog &= PadHeader(j.ToString & " [" & j.JobStatus & "]") & vbCrLf & j.JobLog & vbCrLf
        Next
        BatchLog &= "Total time: " & PerfTimer.Elapsed.ToString
        Me.Hide()
        frmMain.Show()
        frmLog.ShowLog(BatchLog)
    End Sub

    ''' <summary>
    ''' The position is in seconds, or h:mm:ss where ffmpeg prints its time that way.
    ''' </summary>
    Private Shared Function PositionSeconds(ByVal Position As String) As Double
        Dim ts As TimeSpan
        If Position.Contains(":") AndAlso TimeSpan.TryParse(Position.Trim, ts) Then Return ts.TotalSeconds
        Return Val(Position)
    End Function

    Private Sub ProgressTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim w As Worker = CType(CType(sender, Timer).Tag, Worker)
        Dim enc As IEncoder = w.ActiveEncoderInstance
        Dim j As Job = w.AssignedJob
        Dim Position As Double = PositionSeconds(enc.Status_Position)
        Dim Percent As Double = Val(enc.Status_ProgressPercent)
        If enc.Status_ProgressPercent = "" AndAlso j.TotalDuration > 0 Then Percent = Position * 100 / j.TotalDuration
        ' A tool that reports neither percent nor position (x264 fed by a pipe) counts the frames done.
        If enc.Status_ProgressPercent = "" AndAlso enc.Status_Position = "" AndAlso j.FrameCount > 0 Then
            Percent = Val(enc.Status_FramesEncoded) * 100 / j.FrameCount
            Position = Percent * j.TotalDuration / 100
        End If
        Percent = Math.Max(0, Math.Min(100, Percent))

        j.EncodingProgress = CInt((TaskIndex * 100 + Percent) / j.TaskList.Count)
        pbJob.Value = j.EncodingProgress
        pbTotal.Value = CInt((JobIndex * 100 + j.EncodingProgress) / JobList.Count)
        Me.Text = pbTotal.Value.ToString & "% - Encoding"
        lblStatus.Text = "Progress: " & CInt(Percent).ToString & "%   Position: " & CInt(Position).ToString & " / " & j.TotalDuration.ToString & " s   Frame rate: " & enc.Status_Framerate & " fps" & vbCrLf & _
            "Size: " & enc.Status_FileSize & "   Bitrate: " & enc.Status_Bitrate & "   ETA: " & enc.Status_ETA & "   Elapsed: " & PerfTimer.Elapsed.ToString("hh\:mm\:ss")
    End Sub

    Private Sub cmdPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPause.Click
        If Paused Then
            EncodingWorker.ActiveEncoderInstance?.ResumeProcessTree()
            PerfTimer.Start()
            cmdPause.Image = My.Resources.imgPause
        Else
            EncodingWorker.ActiveEncoderInstance?.SuspendProcessTree()
            PerfTimer.Stop()
            cmdPause.Image = My.Resources.imgResume
        End If
        Paused = Not Paused
    End Sub

    Private Sub cmdStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        StopRequested = True
        If tmrWatch.Enabled Then
            ' Nothing runs while the folders are watched.
            tmrWatch.Stop()
            FinishBatch()
        Else
            EncodingWorker.ActiveEncoderInstance.KillProcessTree()
        End If
    End Sub

    Private Sub frmProgress_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing AndAlso BatchEncodingIsInProgress Then
            e.Cancel = True
            cmdStop.PerformClick()
        End If
    End Sub

End Class
