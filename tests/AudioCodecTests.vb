Imports FFCoder
Imports System.Xml

''' <summary>
''' Drives the audio dialogs through the shared My.Forms instances and builds jobs. It then runs the
''' produced command lines and ffprobe to check the files.
''' </summary>
Public Class AudioCodecTests

    ''' <summary>
    ''' Every test reaches the same form instances, so settings changed in one test persist into the
    ''' next unless reset.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.FFCoder.My.MyProject.MyForms
        Get
            Return Global.FFCoder.My.MyProject.Forms
        End Get
    End Property

    Private Shared Function NewJob(ByVal format As String, ByVal codec As String, ByVal encoder As String) As Job
        ' Defaults are loaded before encoder, format and codec are chosen. The codec comes last
        ' because selecting a format can change the codec, as the mp4 test shows.
        Program.Start()
        Program.Main.LoadSafeDefaults()
        Program.Main.SelectEncoder(encoder)
        Program.Main.select_FileFormat(format)
        Program.Main.select_AudioCodec(codec)
        ' The second argument holds ffmpeg input arguments for a 3-second 320x240, 25 fps test
        ' pattern and a sine tone, in two channels, cut to the shorter input.
        Dim j As New Job(Program.Clip("acodec.avi", "-f lavfi -i testsrc=duration=3:size=320x240:rate=25 -f lavfi -i sine=duration=3 -ac 2 -shortest"))
        j.TargetFile = New MediaFile(Path.Combine(Path.GetTempPath(), "ffcoder-tests", "acodec-out." & format), False)
        ' Deleting an earlier output keeps a stale file from passing the probe checks.
        If IO.File.Exists(j.TargetFile.FullPath) Then IO.File.Delete(j.TargetFile.FullPath)
        Return j
    End Function

    Private Shared Function Run(ByVal file As String, ByVal args As String) As Integer
        ' With UseShellExecute False the program runs directly, and its exit code is returned once
        ' it ends.
        Dim p = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False})
        p.WaitForExit()
        Return p.ExitCode
    End Function

    Private Shared Function Probe(ByVal file As String, Optional ByVal entries As String = "codec_name,bit_rate") As String
        ' csv=p=0 prints only the values, comma-separated, one line per audio stream, e.g.
        ' mp3,96000.
        Dim p = Process.Start(New ProcessStartInfo("ffprobe", "-v error -select_streams a -show_entries stream=" & entries & " -of csv=p=0 """ & file & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim s As String = p.StandardOutput.ReadToEnd.Trim
        p.WaitForExit()
        Return s
    End Function

    <Fact>
    Public Sub LameTaskCarriesTheBitrateAndWritesAnMP3()
        Dim j As Job = NewJob("mp3", "libmp3lame", "lame")
        Forms.frmLibmp3lame.optBitrate.Checked = True
        Forms.frmLibmp3lame.chkCBR.Checked = True
        Forms.frmLibmp3lame.trbBitrate.Value = 96
        Program.Main.LAME_AddTasks(j, j.TargetFile)
        Dim cmd As String = j.TaskList(j.TaskList.Count - 1).Arguments
        Assert.Contains(" --nohist --brief -b 96 --cbr - ", cmd)
        ' The command is wrapped in single quotes for sh -c, so it must not itself contain a
        ' single quote.
        Assert.Equal(0, Run("sh", "-c '" & cmd & "'"))
        ' 96 kbps constant bitrate shows up in ffprobe as 96000 bits per second.
        Assert.StartsWith("mp3,96000", Probe(j.TargetFile.FullPath))
    End Sub

    <Fact>
    Public Sub FFmpegAndMEncoderTakeTheDialogSettings()
        Dim j As Job = NewJob("mka", "libmp3lame", "ffmpeg")
        Forms.frmLibmp3lame.trbQuality.Value = 2
        Assert.StartsWith(" -acodec libmp3lame -q:a 2", Program.Main.FFmpegOptions_Audio(j, 1))
        Forms.frmLibmp3lame.optBitrate.Checked = True
        ' Switching to bitrate mode without moving trbBitrate shows 128 in the mencoder text.
        Assert.Equal(" -lameopts abr:br=128", Forms.frmLibmp3lame.MEncOptions)

        Program.Main.select_AudioCodec("ac3")
        Forms.frmLibavcAudio.numBitrate.Value = 192
        Dim args As String = Program.Main.FFmpegOptions_Audio(j, 1)
        Assert.StartsWith(" -acodec ac3 -b:a 192k", args)
        ' -vn drops the test pattern, so only the audio options are exercised.
        Assert.Equal(0, Run("ffmpeg", "-v error -y -i """ & j.SourceFile.FullPath & """ -vn" & args & " """ & j.TargetFile.FullPath & """"))
        Assert.Equal("ac3,192000", Probe(j.TargetFile.FullPath))
        ' The ':acodec=ac3' prefix is on both sides, so this compares MEncoderOptions with
        ' ':abitrate=192'.
        Assert.Equal(":acodec=ac3:abitrate=192", ":acodec=ac3" & Forms.frmLibavcAudio.MEncoderOptions)

        Program.Main.select_AudioCodec("libvorbis")
        Assert.StartsWith(" -acodec libvorbis", Program.Main.FFmpegOptions_Audio(j, 1))
    End Sub

    <Fact>
    Public Sub PipedEncodersWriteTheirFiles()
        Dim j As Job = NewJob("mpc", "mpc", "mpc")
        Forms.frmMusePack.numQuality.Value = 7
        Dim cmd As String = Program.Main.MusePackOptions(j, j.TargetFile)
        ' Quality 7 is written with one decimal, 7.0.
        Assert.Contains(" --overwrite --quality 7.0 - ", cmd)
        Assert.Equal(0, Run("sh", "-c '" & cmd & "'"))
        Assert.StartsWith("musepack", Probe(j.TargetFile.FullPath))

        j = NewJob("ogg", "libvorbis", "oggenc")
        ' A new job for the mono clip keeps the first job's target path.
        j = New Job(Program.Clip("acodec-mono.avi")) With {.TargetFile = j.TargetFile}
        Forms.frmLibvorbis.optBitrate.Checked = True
        Forms.frmLibvorbis.numBitrate.Value = 96
        Program.Main.OggEnc_AddTasks(j, j.TargetFile)
        cmd = j.TaskList(j.TaskList.Count - 1).Arguments
        Assert.Contains(" --quiet --bitrate 96 --output ", cmd)
        ' sh has no nul device, so the Windows-style 2>nul redirection is removed before running.
        Assert.Equal(0, Run("sh", "-c '" & cmd.Replace(" 2>nul", "") & "'"))
        ' Expected: vorbis at 44100 Hz, one channel, 96000 bits per second.
        Assert.Equal("vorbis,44100,1,96000", Probe(j.TargetFile.FullPath, "codec_name,sample_rate,channels,bit_rate"))
    End Sub

    <Fact>
    Public Sub SettingsSurviveAGlobalPresetSaveAndLoad()
        NewJob("mka", "libmp3lame", "ffmpeg")
        Forms.frmLibmp3lame.optBitrate.Checked = True
        Forms.frmLibmp3lame.trbBitrate.Value = 192
        Forms.frmLibvorbis.numQuality.Value = 7.5D
        Forms.frmLibfaac.optBitrate.Checked = True
        Forms.frmLibfaac.MPEGVersion = "2"
        Forms.frmNeroAAC.optCBR.Checked = True
        Forms.frmNeroAAC.cmbProfile.SelectedItem = "he"
        Forms.frmLibavcAudio.numBitrate.Value = 224
        Forms.frmAMR.CodecName = "libvo_amrwbenc"
        Forms.frmAMR.Bitrate = "23850"
        Forms.frmPCM.CodecName = "adpcm_ms"
        Forms.frmWavPack.cmbCompression.SelectedItem = "very high"
        Forms.frmFLAC.numCompression.Value = 8
        Dim file As String = Path.Combine(Path.GetTempPath(), "ffcoder-tests", "acodec-preset.xml")
        ' Every audio dialog is moved off its defaults first, so the reload has something to
        ' restore.
        Assert.True(Program.Main.SavePreset_XMLFile_Global(file))

        Program.Main.LoadSafeDefaults()
        ' These two checks show that LoadSafeDefaults really reset the dialogs before the file is
        ' loaded.
        Assert.Equal(" -V 4", Forms.frmLibmp3lame.LAMEOptions)
        Assert.Equal("pcm_s16le", Forms.frmPCM.CodecName)
        Assert.True(Program.Main.LoadPreset_XMLFile_Global(file))

        Assert.Equal(" --abr 192", Forms.frmLibmp3lame.LAMEOptions)
        Assert.Equal(" --quality 7.5", Forms.frmLibvorbis.OggEncOptions)
        Assert.Equal(" --mpeg-vers 2 --obj-type LC -b 128", Forms.frmLibfaac.FAACOptions)
        Assert.Equal(" -cbr 128000 -he", Forms.frmNeroAAC.NeroAACOptions)
        Assert.Equal(" -b:a 224k", Forms.frmLibavcAudio.FFmpegOptions)
        Assert.Equal(" -b:a 23850", Forms.frmAMR.FFmpegOptions)
        Assert.True(Forms.frmPCM.optADPCM.Checked)
        Assert.Equal("adpcm_ms", Forms.frmPCM.CodecName)
        Assert.Equal(" -hh", Forms.frmWavPack.WavPackOptions)
        Assert.Equal(" -8", Forms.frmFLAC.FLACOptions)
    End Sub

    <Fact>
    Public Sub CancelRestoresTheSettingsTheDialogOpenedWith()
        NewJob("mka", "libmp3lame", "ffmpeg")
        Dim frm = Forms.frmLibmp3lame
        frm.Show()
        frm.optBitrate.Checked = True
        ' Cancel after Show must undo the change, as the -V 4 assertion checks.
        frm.cmdCancel.PerformClick()
        frm.Hide()
        Assert.Equal(" -V 4", frm.LAMEOptions)

        Forms.frmSpeex.Show()
        Forms.frmSpeex.cmbBand.SelectedItem = "wideband"
        Forms.frmSpeex.chkVBR.Checked = True
        Forms.frmSpeex.cmdCancel.PerformClick()
        Forms.frmSpeex.Hide()
        Assert.Equal(" --quality 8", Forms.frmSpeex.SpeexOptions)
    End Sub

    <Fact>
    Public Sub CodecRulesLimitTheOptions()
        Dim j As Job = NewJob("wav", "pcm", "ffmpeg")
        Assert.True(Forms.frmPCM.optADPCM.Enabled)
        Program.Main.select_FileFormat("au")
        ' The au format forces big-endian PCM.
        Assert.StartsWith(" -acodec pcm_s16be", Program.Main.FFmpegOptions_Audio(j, 1))

        ' SelectedAudioCodec is set directly, and CodecChanged is called by hand to apply that
        ' codec's rules.
        modMain.SelectedAudioCodec = "g726"
        Forms.frmLibavcAudio.CodecChanged()
        Assert.Equal(" -b:a 40k", Forms.frmLibavcAudio.FFmpegOptions)
        modMain.SelectedAudioCodec = "libgsm_ms"
        Forms.frmLibavcAudio.CodecChanged()
        Assert.Equal("", Forms.frmLibavcAudio.MEncoderOptions)

        Forms.frmAMR.Bitrate = "12800"
        ' 12800 is not kept as given; the dialog reports 12200.
        Assert.Equal(" -b:a 12200", Forms.frmAMR.FFmpegOptions)
    End Sub

    <Fact>
    Public Sub ShortenJobDecodesToWAVForTheShortenTool()
        Program.Start()
        Program.Main.LoadSafeDefaults()
        Program.Main.miEncoderShorten.PerformClick()
        Try
            Dim j As New Job(Program.Clip("acodec.avi"))
            modMain.OutputFolder = Path.Combine(Path.GetTempPath(), "ffcoder-tests")
            Program.Main.PrepareJob(j)
            ' Shorten takes a WAV file, so ffmpeg first writes temp.wav in the project folder and
            ' shorten reads it.
            Assert.Equal({"ffmpeg", "shorten"}, j.TaskList.Select(Function(t) t.EncoderName).ToArray())
            Dim wav As String = Path.Combine(j.ProjectFolder, "temp.wav")
            Assert.EndsWith("shorten.exe"" """ & wav & """ """ & j.TargetFile.FullPath & """", j.TaskList(1).Arguments)
            Assert.Equal(0, Run("sh", "-c '" & j.TaskList(0).Arguments & "'"))
            Assert.Equal("pcm_s16le", Probe(wav, "codec_name"))
        Finally
            ' The encoder menu is shared state, so the automatic encoder is restored even when an
            ' assertion fails.
            Program.Main.miEncoderAutomatic.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub FFmpegTakesItsOwnAACForAnMP4Container()
        Dim j As Job = NewJob("mka", "libmp3lame", "ffmpeg")
        Program.Main.select_FileFormat("mp4")
        Assert.Equal("aac", DirectCast(Program.Main.cmbAudioCodec.SelectedItem, Codec).CodecName)
        Dim args As String = Program.Main.FFmpegOptions_Audio(j, 1)
        Assert.StartsWith(" -acodec aac", args)
        ' The .mp4 extension lets ffmpeg pick the container from the file name.
        Assert.Equal(0, Run("ffmpeg", "-v error -y -i """ & j.SourceFile.FullPath & """ -vn" & args & " """ & j.TargetFile.FullPath & ".mp4"""))
        Assert.StartsWith("aac,", Probe(j.TargetFile.FullPath & ".mp4"))
    End Sub

    <Fact>
    Public Sub FLACTakesAWAVSourceAsItIsAndALoadedAudioFileThroughTheDecoder()
        Program.Start()
        Program.Main.LoadSafeDefaults()
        Program.Main.miEncoderFLAC.PerformClick()
        Try
            modMain.OutputFolder = Path.Combine(Path.GetTempPath(), "ffcoder-tests")
            Dim j As New Job(Program.Clip("acodec.wav", "-f lavfi -i sine=duration=2"))
            Program.Main.PrepareJob(j)
            ' A WAV source goes to flac directly, with no decoding task.
            Assert.Equal({"flac"}, j.TaskList.Select(Function(t) t.EncoderName).ToArray())
            Assert.Equal(0, Run("sh", "-c '" & j.TaskList(0).Arguments & "'"))
            Assert.Equal("flac,44100", Probe(j.TargetFile.FullPath, "codec_name,sample_rate"))

            ' Audio Track > Load Audio File... leaves no stream of the source chosen.
            j = New Job(Program.Clip("acodec.avi"))
            j.SelectedAudioFile = New MediaFile(Program.Clip("acodec-22050.mp3", "-f lavfi -i sine=duration=2:sample_rate=22050"))
            ' No source stream is chosen, so the loaded MP3 must be decoded by ffmpeg before flac,
            ' keeping its 22050 Hz rate.
            j.SelectedAudioStream = Nothing
            Program.Main.PrepareJob(j)
            Assert.Equal({"ffmpeg", "flac"}, j.TaskList.Select(Function(t) t.EncoderName).ToArray())
            For Each t In j.TaskList
                Assert.Equal(0, Run("sh", "-c '" & t.Arguments & "'"))
            Next
            Assert.Equal("flac,22050", Probe(j.TargetFile.FullPath, "codec_name,sample_rate"))
        Finally
            Program.Main.miEncoderAutomatic.PerformClick()
        End Try
    End Sub

End Class
