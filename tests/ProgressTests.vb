Imports FFCoder

Public Class ProgressTests

    Private Shared Function RunJobs(ByVal clip As String, Optional ByVal stopAfterStart As Boolean = False) As Job
        Program.Start()
        Program.Main.SelectEncoder("ffmpeg")
        Program.Main.select_FileFormat("avi")
        Program.Main.select_VideoCodec("mpeg4")
        Program.Main.select_AudioCodec("libmp3lame")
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
            If stopAfterStart AndAlso j.JobStatus = "encoding" AndAlso j.EncodingProgress > 0 Then frm.cmdStop.PerformClick()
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
        Assert.True(System.IO.File.Exists(j.TargetFile.q))
        Assert.True(New FileInfo(j.TargetFile.q).Length > 0)
    End Sub

    <Fact>
    Public Sub StopEndsTheRunningEncodeAndLeavesTheJobNotDone()
        Dim j As Job = RunJobs(Program.Clip("progress-long.avi", "-f lavfi -i testsrc=duration=300:size=320x240:rate=25 -f lavfi -i sine=duration=300 -shortest"), True)
        Assert.False(j.Done)
        Assert.Equal("stopped", j.JobStatus)
        Assert.False(j.TaskList(0).Successful)
        Assert.DoesNotContain("muxing overhead", j.TaskList(0).EncoderLog)
    End Sub

End Class
