Imports FFCoder
Imports System.Xml

Public Class FilterDialogsTests
    Implements IDisposable

    Private Shared ReadOnly Property Forms As Global.FFCoder.My.MyProject.MyForms
        Get
            Return Global.FFCoder.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Program.Start runs its start-up only on the first call, so the reset filter dialogs are what
    ''' make each job start alike. Every expected size below comes from the default 320x240 clip
    ''' that Program.Clip makes.
    ''' </summary>
    Private Shared Function NewJob() As Job
        Program.Start()
        Program.Main.SelectEncoder("ffmpeg")
        Forms.frmVF.LoadSafeDefaults()
        Forms.frmAF.LoadSafeDefaults()
        Return New Job(Program.Clip("filters.avi"))
    End Function

    ''' <summary>
    ''' xUnit disposes the class after each test. The dialogs are shared default instances, so this
    ''' puts all four back to their defaults and empties the Avisynth list that the preset test
    ''' fills. Without it, later tests would read values left over from earlier ones.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.frmVF.LoadSafeDefaults()
        Forms.frmAF.LoadSafeDefaults()
        Forms.frmSubRender.LoadSafeDefaults()
        Forms.frmSubEmbed.LoadSafeDefaults()
        Forms.frmAvisynth.lvFilters.Items.Clear()
    End Sub

    <Fact>
    Public Sub VideoFiltersCropFitScaleAndChainTheFilterDialogsText()
        Dim j As Job = NewJob()
        ' Cutting 10 from the left and right turns the 320x240 clip into 300x240 at offset 10,0,
        ' hence crop=300:240:10:0. Fitting that into the 160x160 box keeps its ratio: 240*160/300
        ' = 128, hence scale=160:128.
        j.Crop.Left = 10
        j.Crop.Right = 10
        With Forms.frmVF
            .ResPreset = "custom"
            .VideoWidth = 160
            .VideoHeight = 160
            .chkFitToBox.Checked = True
            .AspectPreset = "16:9"
            .FPSPreset = "15"
            ' The expected strings show how this text is split. The part up to the first space
            ' joins the filter chain after the scale, and the rest goes at the end of the command
            ' line.
            .txtExtraOptions.Text = ",hqdn3d=4:3:6:4.5 -pix_fmt yuv420p"
            Assert.Equal(" -vf crop=300:240:10:0,scale=160:128,hqdn3d=4:3:6:4.5 -aspect 16:9 -r 15 -pix_fmt yuv420p", .FFmpegOptions(j))
            Assert.Equal(" -vf crop=300:240:10:0,scale=160:128,dsize=16/9,hqdn3d=4:3:6:4.5 -ofps 15 -pix_fmt yuv420p", .MEncOptions(j))
        End With
        ' Building the options also writes the scaled size into the job, where the pipe options
        ' read it.
        Assert.Equal(160, j.VideoWidth)
        Assert.Equal(128, j.VideoHeight)
    End Sub

    <Fact>
    Public Sub X264ReadsThePipeAtTheFiltersFrameRateAndAspect()
        Dim j As Job = NewJob()
        ' A 16:9 display of a 320x240 frame needs a 4:3 sample aspect: (16/9)/(320/240) = 4/3, and
        ' 3840000:2880000 reduces to 4:3. The input size stays the unscaled source size.
        Forms.frmVF.AspectPreset = "16:9"
        Forms.frmVF.FPSPreset = "15"
        Dim cmd As String = Program.Main.X264Options(j, New MediaFile(Path.Combine(Path.GetTempPath(), "x.mkv"), False), 0)
        Assert.EndsWith(" --input-res 320x240 --fps 15 --sar 3840000:2880000", cmd)
    End Sub

    <Fact>
    Public Sub SourcePresetsAddNothingAndKeepTheSourceSizeForThePipe()
        Dim j As Job = NewJob()
        ' The default presets produce no option and leave the job at the source size, so the pipe
        ' is given the real frame size.
        Assert.Equal("", Forms.frmVF.FFmpegOptions(j))
        Assert.Equal(320, j.VideoWidth)
        Assert.Equal(240, j.VideoHeight)
        Assert.Equal("", Forms.frmAF.FFmpegOptions(j))
        Assert.Equal(0, Forms.frmAF.intFilterCount(j))
    End Sub

    <Fact>
    Public Sub AudioFiltersSetChannelsRateAndVolume()
        Dim j As Job = NewJob()
        With Forms.frmAF
            .ChannelsPreset = "custom"
            .Channels = "1"
            .SamplingPreset = "22050"
            ' As in the video test, the comma part joins -af and the rest is appended. MEncoder
            ' spells the channel and rate options -channels and -srate.
            .txtExtraOptions.Text = ",volume=-12:sc -vol 256"
            Assert.Equal(" -ac 1 -ar 22050 -af volume=-12:sc -vol 256", .FFmpegOptions(j))
            Assert.Equal(" -channels 1 -srate 22050 -af volume=-12:sc -vol 256", .MEncOptions(j))
            Assert.Equal(4, .intFilterCount(j))
        End With
    End Sub

    <Fact>
    Public Sub SubtitleOptionsNeedTheJobsSrtFile()
        Dim j As Job = NewJob()
        ' Without an SRT file in the job, no rendering option is produced.
        Assert.Equal("", Forms.frmSubRender.getRenderingOptions(j))
        j.SubtitleFileSRT = "/tmp/a.srt"
        Forms.frmSubRender.LoadSafeDefaults()
        Forms.frmSubEmbed.LoadSafeDefaults()
        Assert.Equal(" -sub ""/tmp/a.srt"" -subcp utf-8 -subfont-text-scale 5 -subpos 95", Forms.frmSubRender.getRenderingOptions(j))
        Assert.Equal(" --subtitles ""/tmp/a.srt"" --subtitles-encoding utf-8", Forms.frmSubEmbed.getEmbeddingOptions(j))
    End Sub

    <Fact>
    Public Sub FilterSettingsSurviveAGlobalPresetSaveAndLoad()
        NewJob()
        Forms.frmVF.ResPreset = "1280x720"
        Forms.frmVF.txtExtraOptions.Text = ",ow=8:1.0:1.0"
        Forms.frmAF.SamplingPreset = "48000"
        Forms.frmSubRender.numPosition.Value = 50
        Dim doc As New XmlDocument
        ' The Avisynth list is filled from an element shaped like the one a preset file holds.
        doc.LoadXml("<Avisynth><Filter Name=""Sharpen"" Enabled=""True"">c = c.Sharpen(0.3)</Filter></Avisynth>")
        Forms.frmAvisynth.LoadPreset_XMLElement(doc.DocumentElement)
        Dim file As String = Path.Combine(Path.GetTempPath(), "ffcoder-tests", "filters-preset.xml")
        Assert.True(Program.Main.SavePreset_XMLFile_Global(file))

        ' Resetting everything and unchecking the filter between save and load means each
        ' assertion below can only pass on a value read back from the file.
        Forms.frmVF.LoadSafeDefaults()
        Forms.frmAF.LoadSafeDefaults()
        Forms.frmSubRender.LoadSafeDefaults()
        Forms.frmAvisynth.lvFilters.Items(0).Checked = False
        Assert.True(Program.Main.LoadPreset_XMLFile_Global(file))

        Assert.Equal(1280, Forms.frmVF.VideoWidth)
        Assert.Equal(",ow=8:1.0:1.0", Forms.frmVF.txtExtraOptions.Text)
        Assert.Equal("48000", Forms.frmAF.Sampling)
        Assert.Equal(50D, Forms.frmSubRender.numPosition.Value)
        Dim item As ListViewItem = Forms.frmAvisynth.lvFilters.CheckedItems(0)
        Assert.Equal("c = c.Sharpen(0.3)", CType(item.Tag, modClasses.AvisynthFilter).Script)
    End Sub

    <Fact>
    Public Sub ScalingRoundsUpToSixteenWithinTheMaximumAndShowsTheFrameAspectAndItsOKButton()
        NewJob()
        Dim frm = Forms.frmReScale
        frm.Show()
        ' 330 rounds up to the next multiple of 16, which is 336. 2995 would round up to 3008, but
        ' the test expects 2992, the multiple of 16 below it, as the height is kept within the
        ' box's maximum. The frame aspect label then shows 336/2992 = 0.112.
        frm.numWidth.Value = 330
        frm.numHeight.Value = 2995
        frm.cmdRoundUpWidth.PerformClick()
        frm.cmdRoundUpHeight.PerformClick()
        ' The layout check needs the form shown, so it runs before Hide.
        Assert.True(frm.ClientRectangle.Contains(frm.cmdOK.Bounds))
        frm.Hide()
        Assert.Equal(336D, frm.numWidth.Value)
        Assert.Equal(2992D, frm.numHeight.Value)
        Assert.Equal("0.112", frm.lblFAR.Text)
    End Sub

End Class
