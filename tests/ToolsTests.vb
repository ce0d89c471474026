Imports FFCoder

Public Class ToolsTests

    <Fact>
    Public Sub MediaFileReadsItsStreamsThroughMediaInfoAndFFmpeg()
        Program.Start()
        ' The clip is read through both MediaInfo and ffmpeg, so MediaInfo_Available must hold for
        ' the MediaInfo-sourced properties asserted below.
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
        ' True is passed as the second argument, and the command ends with 2>nul, which is a cmd
        ' redirect, so this only succeeds when the line runs through the command interpreter; -y
        ' lets ffmpeg overwrite an existing target.
        enc.Execute("""" & enc.ExePath & """ -i """ & Program.Clip("tools.avi") & """ -vcodec ffv1 -an -y """ & target & """ 2>nul", True)
        Dim limit As DateTime = Now.AddMinutes(1)
        ' Execute returns while ffmpeg is still running, so the loop polls every 20 ms and pumps
        ' the message queue in between; after one minute it gives up and the asserts fail instead
        ' of the run hanging.
        Do While enc.IsRunning AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.Equal(0, enc.Proc.ExitCode)
        Assert.True(New FileInfo(target).Length > 0)
    End Sub

    <Fact>
    Public Sub WavIsReadWithItsDurationThoughFFmpegPrintsNoStart()
        Program.Start()
        ' The second argument holds ffmpeg input options describing a two-second sine source for
        ' the clip.
        Dim m As New modMediaInfo.MediaFile(Program.Clip("tone.wav", "-f lavfi -i sine=duration=2"))
        ' ffmpeg's "Duration: 00:00:02.00, bitrate: 705 kb/s" has no start part; MediaInfo gives
        ' the audio stream "2 s 0 ms".
        Assert.Equal("00:00:02.00", m.General.GetProperty("Duration"))
        ' Both durations must come out as 2000 ms: 2 s from the general duration and from the
        ' audio stream's value.
        Assert.Equal(2000, m.General.DurationMillis)
        Assert.Equal(2000, m.Audio(0).DurationMillis)
    End Sub

    <Fact>
    Public Sub VideoStreamNamesItsCodecAndTakesMediaInfosFields()
        Program.Start()
        Dim m As New modMediaInfo.MediaFile(Program.Clip("h264.mp4", "-f lavfi -i testsrc=duration=1:size=320x240:rate=25 -c:v libx264 -pix_fmt yuv420p"))
        ' ffmpeg prints "Video: h264 (High) (avc1 / 0x31637661), yuv420p(progressive), ...".
        Assert.Equal("h264", m.Video(0).CodecID)
        Assert.Equal("AVC", m.Video(0).GetProperty("Format"))
        ' CodecID keeps ffmpeg's name h264, while Description starts with a different codec name
        ' followed by the pixel format.
        Assert.StartsWith("MPEG4-AVC, yuv420p", m.Video(0).Description)
    End Sub

    <Fact>
    Public Sub SaveWAVOverwritesAnExistingTarget()
        Program.Start()
        Dim source As String = Program.Clip("tools.avi")
        Dim target As String = Path.Combine(Path.GetDirectoryName(source), "saved.wav")
        ' An empty file already exists at the target, so the test checks that SaveWAV replaces it
        ' rather than leaving it as is.
        System.IO.File.WriteAllText(target, "")
        Dim enc = modMain.FFmpegEncoder
        enc.SaveWAV(source, target, 1)
        ' SaveWAV returns while the encoder runs; polling stops after 20 seconds and any process
        ' still running is killed with its tree so later tests start without it.
        Dim limit As DateTime = Now.AddSeconds(20)
        Do While enc.IsRunning AndAlso Now < limit
            Threading.Thread.Sleep(20)
        Loop
        If enc.IsRunning Then enc.KillProcessTree()
        ' A PCM WAV header alone is 44 bytes, so a larger file means sample data was written.
        Assert.True(New FileInfo(target).Length > 44)
    End Sub

    <Fact>
    Public Sub FrameStepsSeekTheWayTheyAreNamed()
        Program.Start()
        Dim mp = modMain.MPlay
        ' Null video and audio outputs let mplayer play without opening a window or a sound
        ' device.
        mp.StartMPlayer("0", "-vo null -ao null")
        Try
            mp.PlayFile(Program.Clip("play.avi", "-f lavfi -i testsrc=duration=30:size=160x120:rate=25"))
            ' Polls the reported position every 50 ms until it lies in [atLeast, below) or 10
            ' seconds pass, then returns the last reading either way, so a timeout shows up as an
            ' InRange failure.
            Dim position = Function(atLeast As Long, below As Long) As Long
                               Dim limit As DateTime = Now.AddSeconds(10)
                               Do Until (mp.Status_PositionMillis >= atLeast AndAlso mp.Status_PositionMillis < below) OrElse Now > limit
                                   Threading.Thread.Sleep(50)
                               Loop
                               Return mp.Status_PositionMillis
                           End Function
            ' Waits until playback has moved past 0 ms before the first step is sent.
            position(1, Long.MaxValue)
            mp.FrameStepForward(15000)
            Assert.InRange(position(15000, Long.MaxValue), 15000, 30000)
            mp.FrameStepBackward(12000)
            ' The check only needs the position to fall below 12000, which confirms the step moved
            ' back from the 15000 or more reached above.
            Assert.InRange(position(0, 12000), 0, 11999)
        Finally
            ' mplayer is quit even when an assertion fails, so no player process outlives the
            ' test.
            mp.QuitMPlayer()
        End Try
    End Sub

End Class
