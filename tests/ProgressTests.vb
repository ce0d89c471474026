Imports FFCoder

Public Class ProgressTests

    Private Shared Function RunJobs(ByVal clip As String, Optional ByVal stopAfterStart As Boolean = False, Optional ByVal encoder As String = "ffmpeg", Optional ByVal format As String = "avi", Optional ByVal videoCodec As String = "mpeg4", Optional ByVal audioCodec As String = "libmp3lame") As Job
        Program.Start()
        Program.Main.SelectEncoder(encoder)
        Program.Main.select_FileFormat(format)
        Program.Main.select_VideoCodec(videoCodec)
        Program.Main.select_AudioCodec(audioCodec)
        modMain.OutputFolder = Path.Combine(Path.GetTempPath(), "ffcoder-tests", "progress-out")
        Directory.CreateDirectory(modMain.OutputFolder)
        Dim j As New Job(clip)
        modMain.JobList = New List(Of Job) From {j}

        ' The main window comes back at the end; its start-up already ran in Program.Start.
        Program.Main.Show()
        Program.Main.tmrLoad.Stop()
        ' The job logs close as soon as they show.
        Dim closeLog As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler closeLog.Tick, Sub() If Global.FFCoder.My.MyProject.Forms.frmLog.Visible Then Global.FFCoder.My.MyProject.Forms.frmLog.Close()

        Dim frm = Global.FFCoder.My.MyProject.Forms.frmProgress
        frm.Show()
        Dim limit As DateTime = Now.AddMinutes(2)
        Do While modMain.BatchEncodingIsInProgress AndAlso Now < limit
            Application.DoEvents()
            If stopAfterStart AndAlso j.JobStatus = "encoding" AndAlso j.EncodingProgress > 0 Then
                frm.cmdStop.PerformClick()
                stopAfterStart = False
                ' No tool of the script's pipe reads the clip or writes into the job's folder any more.
                Assert.Equal("", ToolsRunning(clip) & ToolsRunning(j.ProjectFolder))
            End If
            Threading.Thread.Sleep(20)
        Loop
        closeLog.Dispose()
        Assert.False(modMain.BatchEncodingIsInProgress)
        Assert.False(frm.Visible)
        Return j
    End Function

    <Fact>
    Public Sub StartEncodesEachJobAndComesBackToTheMainWindow()
        Dim j As Job = RunJobs(Program.Clip("progress.avi"))
        Assert.True(j.Done)
        Assert.Equal("done", j.JobStatus)
        Assert.True(j.TaskList.TrueForAll(Function(t) t.Done AndAlso t.Successful))
        Assert.True(System.IO.File.Exists(j.TargetFile.FullPath))
        Assert.True(New FileInfo(j.TargetFile.FullPath).Length > 0)
    End Sub

    ''' <summary>
    ''' The command lines of the processes that name the text, after a moment for a pipe's other end.
    ''' </summary>
    Private Shared Function ToolsRunning(ByVal text As String) As String
        Dim found As String = ""
        For i As Integer = 1 To 10
            Dim ps = Process.Start(New ProcessStartInfo("pgrep", "-af """ & text & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            found = ps.StandardOutput.ReadToEnd()
            ps.WaitForExit()
            If found = "" Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Return found
    End Function

    ''' <summary>
    ''' x264 fed by ffmpeg through the script's pipe: its progress comes from the frames done, and Stop
    ''' ends both tools at once.
    ''' </summary>
    <Fact>
    Public Sub StopEndsTheRunningEncodeAndLeavesTheJobNotDone()
        Dim j As Job = RunJobs(Program.Clip("progress-long.avi", "-f lavfi -i testsrc=duration=300:size=320x240:rate=25 -f lavfi -i sine=duration=300 -shortest"), True, "auto", "mkv", "libx264", "disable")
        Assert.False(j.Done)
        Assert.Equal("stopped", j.JobStatus)
        Assert.Equal("x264", j.TaskList(0).EncoderName)
        Assert.False(j.TaskList(0).Successful)
    End Sub

    <Fact>
    Public Sub AutomaticFLACBesideX264IsMuxedWithTheVideo()
        ' The two streams come from two tools, so each goes to its own file and mkvmerge joins them.
        Dim j As Job = RunJobs(Program.Clip("progress.avi"), False, "auto", "mkv", "libx264", "flac")
        Assert.Equal("done", j.JobStatus)
        Dim p = Process.Start(New ProcessStartInfo("ffprobe", "-v error -show_entries stream=codec_name -of csv=p=0 """ & j.TargetFile.FullPath & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.Equal({"flac", "h264"}, p.StandardOutput.ReadToEnd.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).OrderBy(Function(c) c).ToArray())
        p.WaitForExit()
    End Sub

    <Fact>
    Public Sub StartAfterARunWithoutTasksRunsAgain()
        ' An audio file gets no task with a video codec selected. Each such run must close the window.
        For i As Integer = 1 To 2
            Dim j As Job = RunJobs(Program.Clip("progress-audio.mp3", "-f lavfi -i sine=duration=3"))
            Assert.Equal(0, j.TaskList.Count)
            Assert.Equal("error", j.JobStatus)
        Next
        Assert.Equal("done", RunJobs(Program.Clip("progress.avi")).JobStatus)
    End Sub

    <Fact>
    Public Sub DirectoryWatchEncodesEachNewFileOfTheWatchFoldersOnceUntilStop()
        Program.Start()
        Program.Main.SelectEncoder("ffmpeg")
        Program.Main.select_FileFormat("avi")
        Program.Main.select_VideoCodec("mpeg4")
        Program.Main.select_AudioCodec("libmp3lame")
        Dim watch As String = Path.Combine(Path.GetTempPath(), "ffcoder-tests", "watch")
        modMain.OutputFolder = Path.Combine(Path.GetTempPath(), "ffcoder-tests", "watch-out")
        For Each folder As String In {watch, modMain.OutputFolder}
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
            Directory.CreateDirectory(folder)
        Next
        System.IO.File.Copy(Program.Clip("progress.avi"), Path.Combine(watch, "first.avi"))
        Dim options = Global.FFCoder.My.MyProject.Forms.frmOptions
        options.lvWatchFolders.Items.Add(watch)
        Program.Main.Show()
        Program.Main.tmrLoad.Stop()
        Dim closeLog As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler closeLog.Tick, Sub() If Global.FFCoder.My.MyProject.Forms.frmLog.Visible Then Global.FFCoder.My.MyProject.Forms.frmLog.Close()
        Dim waitFor = Sub(done As Func(Of Boolean))
                          Dim limit As DateTime = Now.AddMinutes(1)
                          Do Until done() OrElse Now > limit
                              Application.DoEvents()
                              Threading.Thread.Sleep(20)
                          Loop
                      End Sub

        Program.Main.miStartMDW.PerformClick()
        waitFor(Function() modMain.JobList.Count = 1 AndAlso modMain.JobList(0).Done)
        ' A file put into the folder later is encoded too; the first one and the outputs are not taken again.
        System.IO.File.Copy(Program.Clip("progress.avi"), Path.Combine(watch, "second.avi"))
        waitFor(Function() modMain.JobList.Count = 2 AndAlso modMain.JobList(1).Done)
        ' Two more looks at the folders take nothing new.
        Dim looked As DateTime = Now.AddSeconds(5)
        waitFor(Function() Now > looked)
        Global.FFCoder.My.MyProject.Forms.frmProgress.cmdStop.PerformClick()
        waitFor(Function() Not modMain.BatchEncodingIsInProgress)
        closeLog.Dispose()
        options.lvWatchFolders.Items.Clear()

        Assert.False(modMain.DirectoryWatchMode)
        Assert.Equal(2, modMain.JobList.Count)
        Assert.Equal({"first.avi", "second.avi"}, Directory.GetFiles(modMain.OutputFolder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
    End Sub

    <Fact>
    Public Sub TwoPassJobsLeaveNoPassLogs()
        Global.FFCoder.My.MyProject.Forms.frmLibxvid.EncodingMode = "2pass"
        Dim j As Job = RunJobs(Program.Clip("progress.avi"), False, "ffmpeg", "avi", "libxvid")
        Assert.Equal("done", j.JobStatus)
        Assert.NotEmpty(j.PassLogFiles)
        Assert.DoesNotContain(j.PassLogFiles, Function(f) System.IO.File.Exists(f))
        ' Snow's pass log is ffmpeg's own, in the tools' folder.
        Global.FFCoder.My.MyProject.Forms.frmSnow.cmbVideoMode.SelectedIndex = 2
        Assert.Equal("done", RunJobs(Program.Clip("progress.avi"), False, "ffmpeg", "avi", "snow").JobStatus)
        Assert.Empty(Directory.GetFiles(modMain.FFmpegEncoder.ParentFolder, "ffmpeg2pass*"))
    End Sub

End Class
