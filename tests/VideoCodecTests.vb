Imports FFCoder
Imports System.Xml

Public Class VideoCodecTests

    Private Shared ReadOnly Property Forms As Global.FFCoder.My.MyProject.MyForms
        Get
            Return Global.FFCoder.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Same setup as in the dialog tests, except that the container can be chosen and the target is
    ''' always vcodec-out.avi, so every test here writes to the same file.
    ''' </summary>
    Private Shared Function NewJob(ByVal codec As String, Optional ByVal format As String = "avi") As Job
        Program.Start()
        Program.Main.LoadSafeDefaults()
        Program.Main.SelectEncoder("ffmpeg")
        Program.Main.select_FileFormat(format)
        Program.Main.select_VideoCodec(codec)
        Program.Main.TargetSizeEnabled = False
        Dim j As New Job(Program.Clip("vcodec.avi"))
        j.TargetFile = New MediaFile(Path.Combine(Path.GetTempPath(), "ffcoder-tests", "vcodec-out.avi"), False)
        Return j
    End Function

    ''' <summary>
    ''' Decodes every frame and returns codec_name,nb_read_frames per stream; the encodes here drop
    ''' audio, so the result is a single line such as snow,75.
    ''' </summary>
    Private Shared Function Probe(ByVal file As String) As String
        Dim p = Process.Start(New ProcessStartInfo("ffprobe", "-v error -count_frames -show_entries stream=codec_name,nb_read_frames -of csv=p=0 """ & file & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim s As String = p.StandardOutput.ReadToEnd.Trim
        p.WaitForExit()
        Return s
    End Function

    <Fact>
    Public Sub DialogSettingsGoIntoTheFFmpegCommandAndEncode()
        Dim j As Job = NewJob("snow")
        ' Index 2 of the video mode list is a bitrate mode that the IsTwoPass assert below
        ' confirms as two-pass.
        Forms.frmSnow.cmbVideoMode.SelectedIndex = 2
        Forms.frmSnow.numBitrate.Value = 300
        Forms.frmSnow.cmbPrediction.SelectedIndex = 1
        Assert.True(Program.Main.IsTwoPass())
        Dim pass1 As String = Program.Main.FFmpegOptions_Video(j, 1)
        Dim pass2 As String = Program.Main.FFmpegOptions_Video(j, 2)
        ' Prediction index 1 gives -pred dwt53, and -motion_est epzs is expected even though the
        ' test does not set it.
        Assert.StartsWith(" -vcodec snow -b:v 300k -pred dwt53 -motion_est epzs -pass 1", pass1)
        Assert.Contains(" -pass 2", pass2)

        Dim target As String = j.TargetFile.FullPath
        For Each args As String In {pass1, pass2}
            ' Both passes write the same target, and -y lets pass 2 overwrite the pass-1 output.
            Dim p = Process.Start(New ProcessStartInfo("ffmpeg", "-v error -y -i """ & j.SourceFile.FullPath & """ -f avi" & args & " -an """ & target & """") With {.UseShellExecute = False, .WorkingDirectory = Path.GetTempPath()})
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        Next
        Assert.Equal("snow,75", Probe(target))
    End Sub

    <Fact>
    Public Sub SettingsSurviveAGlobalPresetSaveAndLoad()
        ' Six dialogs are changed, saved into one global preset file, reset by LoadSafeDefaults
        ' and reloaded; the FFv1 coder index returning to 0 shows the reset happened before
        ' loading.
        NewJob("ffv1")
        Forms.frmFFv1.cmbCoder.SelectedIndex = 2
        Forms.frmDNxHD.cmbProfile.SelectedIndex = 3
        Forms.frmTheora.numQuality.Value = 9
        Forms.frmVP8.numCRF.Value = 20
        Forms.frmLibVpx.chkTwoPass.Checked = True
        Forms.frmVFW.cmbPasses.SelectedIndex = 1
        Dim file As String = Path.Combine(Path.GetTempPath(), "ffcoder-tests", "vcodec-preset.xml")
        Assert.True(Program.Main.SavePreset_XMLFile_Global(file))

        Program.Main.LoadSafeDefaults()
        Assert.Equal(0, Forms.frmFFv1.cmbCoder.SelectedIndex)
        Assert.True(Program.Main.LoadPreset_XMLFile_Global(file))

        ' Coder index 2 comes back as range_tab, and DNxHD profile index 3 comes back as dnxhr_hq
        ' with 4:2:2 pixels.
        Assert.Equal(" -coder range_tab -context 0", Forms.frmFFv1.getFFmpegOptions)
        Assert.Equal(" -profile:v dnxhr_hq -pix_fmt yuv422p", Forms.frmDNxHD.getFFmpegOptions)
        Assert.Equal(9D, Forms.frmTheora.numQuality.Value)
        Assert.Equal(20D, Forms.frmVP8.numCRF.Value)
        Assert.True(Forms.frmLibVpx.chkTwoPass.Checked)
        ' VFW passes index 1 shows up as -P 2 in the AVS2AVI options.
        Assert.StartsWith(" -P 2", Forms.frmVFW.AVS2AVIOptions())
    End Sub

    <Fact>
    Public Sub CancelRestoresTheSettingsTheDialogOpenedWith()
        NewJob("huffyuv")
        Dim frm = Forms.frmHuffYUV
        ' The dialog is shown so that Cancel can restore what it held at opening, which is the
        ' left prediction set by NewJob's reset.
        frm.Show()
        frm.cmbPrediction.SelectedIndex = 2
        frm.cmdCancel.PerformClick()
        frm.Hide()
        Assert.Equal(" -pred left", frm.getFFmpegOptions)
    End Sub

    <Fact>
    Public Sub DNxHDFixesSizeAndBitrateOnlyForItsOwnProfile()
        NewJob("dnxhd")
        With Forms.frmDNxHD
            ' Frame size index 1 (1280x720) fills in a 90 Mbit/s bitrate; profile index 5 then
            ' disables the bitrate box and replaces -s and -b:v with a 10-bit 4:4:4 profile.
            .cmbFrameSize.SelectedIndex = 1
            Assert.Equal("90", .cmbBitrate.Text)
            Assert.Equal(" -s 1280x720 -b:v 90M -pix_fmt yuv422p", .getFFmpegOptions)
            .cmbProfile.SelectedIndex = 5
            Assert.False(.cmbBitrate.Enabled)
            Assert.Equal(" -profile:v dnxhr_444 -pix_fmt yuv444p10le", .getFFmpegOptions)
        End With
    End Sub

    <Fact>
    Public Sub TwoPassOptionsNameThePassAndItsLog()
        Dim j As Job = NewJob("libtheora")
        Forms.frmTheora.cmbVideoMode.SelectedIndex = 2
        Dim log As String = j.TargetFile.FullPath & ".log"
        ' Both the pass-2 log and ffmpeg2theora's first-pass file are the target path plus .log;
        ' vpxenc instead keeps its two-pass statistics in a .fpf file next to the target.
        Assert.Equal(" -b:v 800k -g 64 -pass 2 -passlogfile """ & log & """", Forms.frmTheora.getFFmpegOptions(j, 2))
        Assert.Equal(" --videobitrate 800 --keyint 64 --speedlevel 1 --first-pass """ & log & """", Forms.frmTheora.getFF2TheoraOptions(j, 1))
        Assert.Equal(" --codec=vp8 --good --cpu-used=0 --end-usage=vbr --target-bitrate=1000 --kf-max-dist=250 --passes=1", Forms.frmLibVpx.VPXEncOptions(j, 1))
        Forms.frmLibVpx.chkTwoPass.Checked = True
        Assert.EndsWith(" --passes=2 --pass=2 --fpf=""" & j.TargetFile.FullPath & ".fpf""", Forms.frmLibVpx.VPXEncOptions(j, 2))
    End Sub

    <Fact>
    Public Sub TargetSizeInAutoModeTurnsVP8IntoTwoPassesAtTheComputedBitrate()
        ' With the auto encoder and target size on, VP8 must become two-pass and carry %VBITRATE%
        ' in place of a fixed bitrate, to be filled from the target size.
        Dim j As Job = NewJob("vp8", "webm")
        Program.Main.SelectEncoder("auto")
        Program.Main.select_VideoCodec("copy")
        Program.Main.select_VideoCodec("vp8")
        Program.Main.TargetSizeEnabled = True
        Try
            Assert.True(Program.Main.IsTwoPass())
            Assert.StartsWith(" -vcodec libvpx -b:v %VBITRATE% -deadline good", Program.Main.FFmpegOptions_Video(j, 1))
        Finally
            ' Target size is switched off again even on failure, since the main form is shared by
            ' all tests.
            Program.Main.TargetSizeEnabled = False
        End Try
    End Sub

    <Fact>
    Public Sub DiracWaveletBelongsToTheNativeEncoderOnly()
        NewJob("dirac")
        ' The native encoder at index 0 adds -wavelet_type 9_7; after switching to libschroedinger
        ' only the bitrate remains.
        Assert.Equal(" -b:v 5000k -wavelet_type 9_7", Forms.frmDirac.getFFmpegOptions)
        Forms.frmDirac.cmbEncoder.SelectedIndex = 1
        Assert.Equal("libschroedinger", Forms.frmDirac.GetCodecName)
        Assert.Equal(" -b:v 5000k", Forms.frmDirac.getFFmpegOptions)
    End Sub

End Class
