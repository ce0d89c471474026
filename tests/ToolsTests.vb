Imports FFCoder

Public Class ToolsTests

    <Fact>
    Public Sub MediaFileReadsItsStreamsThroughMediaInfoAndFFmpeg()
        Program.Start()
        Dim m As New modMediaInfo.MediaFile(Program.Clip("tools.avi"))
        Assert.True(m.MediaInfo_Available)
        Assert.Equal(1, m.Video.Count)
        Assert.Equal(1, m.Audio.Count)
        ' The MP3 stream's "Format profile" comes from MediaInfo, its "Sampling rate" from ffmpeg,
        ' which runs first (MediaInfo writes "44.1 kHz").
        Assert.Equal("Layer 3", m.Audio(0).GetProperty("Format profile"))
        Assert.Equal("44100 Hz", m.Audio(0).GetProperty("Sampling rate"))
        Assert.Equal("Audio Video Interleave", m.General.GetProperty("Format/Info"))
    End Sub

    <Fact>
    Public Sub ScriptModeRunsTheSavedScriptThroughTheCommandInterpreter()
        Program.Start()
        Dim target As String = Path.Combine(Path.GetTempPath(), "ffcoder-tests", "script mode.mkv")
        System.IO.File.Delete(target)
        Dim enc = modMain.FFmpegEncoder
        enc.Execute("""" & enc.ExePath & """ -i """ & Program.Clip("tools.avi") & """ -vcodec ffv1 -an -y """ & target & """ 2>nul", True)
        Dim limit As DateTime = Now.AddMinutes(1)
        Do While enc.IsRunning AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.Equal(0, enc.Proc.ExitCode)
        Assert.True(New FileInfo(target).Length > 0)
    End Sub

End Class
