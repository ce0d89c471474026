' Keeps the main form's container, codec and encoder choices consistent with each other. Picking a
' container records its format name, may rebuild the codec lists, and runs InitializeFileFormat,
' which enables or disables the audio and video panels and refreshes the dependent forms. The
' codec combo handlers record the previous and new codec name. When the "auto" encoder is active,
' they also route AudioEncoder or VideoEncoder to a concrete tool by codec and availability, then
' call InitializeAudioCodec or InitializeVideoCodec to set the configure buttons and the
' target-size option. SelectEncoder points all four encoder roles at one tool, so the encoder
' chosen there decides whether the codec handlers route per codec.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Previous field holds the Selected value from just before the latest change of the
    ''' matching combo box, and is written by its SelectedIndexChanged handler.
    ''' </summary>
    Private PreviousFileFormat As String
    Private PreviousAudioCodec As String
    Private PreviousVideoCodec As String

    ''' <summary>
    ''' Menu entries that SelectEncoder checks; it unchecks every menu item in miEncoder before
    ''' checking the one that matches the encoder name.
    ''' </summary>
    Friend WithEvents miEncoderAutomatic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderFLAC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderMusePack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderAPE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderOptimFROG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderShorten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderTTA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderSpeex As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Rebuilds or re-selects codecs and panel states for the container in cmbContainer, and reads
    ''' SelectedFileFormat, which the container handler assigns before calling this.
    ''' </summary>
    Public Sub InitializeFileFormat()
        Dim myFileFormat As FileFormat = cmbContainer.SelectedItem
        'update selectors and set defaults
        If SelectedFileFormat = "pcm" Then
            frmPCM.optADPCM.Enabled = False
        Else
            frmPCM.optADPCM.Enabled = True
        End If
        ' With compatible-only lists the codec combos are refilled for the new container; with all
        ' codecs shown the lists stay as they are, and defaults are picked only if that option is
        ' set.
        If frmOptions.ShowAllCodecs = False Then
            AddAudioCodecs()
            AddVideoCodecs()
        Else
            If frmOptions.SelectDefaultCodecs = True Then
                SelectDefaultAudioCodec()
                SelectDefaultVideoCodec()
            End If
        End If

        Dim currentContainer As FileFormat = Nothing
        currentContainer = cmbContainer.SelectedItem

        ' A panel is disabled only when the container's list is exactly one entry, "disable": for
        ' example {"disable"} turns pAudio off, while {"disable","mp3"} (Count 2) leaves it on.
        If currentContainer.SupportedAudioCodecs.Count = 1 _
        And currentContainer.SupportedAudioCodecs.Contains("disable") Then
            pAudio.Enabled = False
        Else
            pAudio.Enabled = True
        End If
        If currentContainer.SupportedVideoCodecs.Count = 1 _
        And currentContainer.SupportedVideoCodecs.Contains("disable") Then
            pVideo.Enabled = False
        Else
            pVideo.Enabled = True
        End If
        ' The video filter form and subtitle options are refreshed last, after the panel states
        ' are settled.
        frmVF.initFileFormat()
        initSubtitleOptions()
    End Sub

    ''' <summary>
    ''' Sets the audio configure button and notifies the audio dialogs for SelectedAudioCodec. When
    ''' the only list entry is "disable" it turns the panel off and returns early, leaving the
    ''' button and the filters untouched.
    ''' </summary>
    Public Sub InitializeAudioCodec()
        If cmbAudioCodec.Items.Count = 1 And SelectedAudioCodec = "disable" Then
            pAudio.Enabled = False
            Exit Sub
        Else
            pAudio.Enabled = True

            Select Case SelectedAudioCodec
                Case "disable", "copy", "alac", "sonicls", "tta" 'no options on these codecs
                    'disable configure button
                    cmdAudioEncoderConfig.Enabled = False
                Case "flac"
                    ' The check uses SelectedEncoder rather than AudioEncoder: with encoder
                    ' "ffmpeg" and codec "flac" the button is disabled, while under "auto" it is
                    ' enabled whatever tool auto-routing chose.
                    Select Case SelectedEncoder.Name
                        Case "auto", "flac"
                            cmdAudioEncoderConfig.Enabled = True
                        Case Else
                            cmdAudioEncoderConfig.Enabled = False
                    End Select
                Case "pcm"
                    'always enable the config button for pcm
                    ' because frmPCM has a preview function.
                    cmdAudioEncoderConfig.Enabled = True

                Case Else
                    cmdAudioEncoderConfig.Enabled = True
            End Select

            ' Runs after the button state is set, so the dependent forms, filter checks and af
            ' filters see the new codec.
            frmLibavcAudio.CodecChanged()

            'call EncoderFilters_CheckState when changing audio codecs, too
            EncoderFilters_CheckState_Audio()

            'update af filters
            frmAF.initCodec()
        End If
    End Sub

    ''' <summary>
    ''' Sets video configure-button state, initializes the matching configuration form, and decides
    ''' whether target-size encoding can be used. The "disable"-only case also unchecks and locks
    ''' chkTargetSize.
    ''' </summary>
    Public Sub InitializeVideoCodec()
        If cmbVideoCodec.Items.Count = 1 And SelectedVideoCodec = "disable" Then
            pVideo.Enabled = False
            chkTargetSize.Checked = False
            chkTargetSize.Enabled = False
        Else
            pVideo.Enabled = True
            ' Subtitle options depend on the video codec, so they are refreshed here as well as on
            ' container change.
            initSubtitleOptions()

            Select Case SelectedVideoCodec
                Case "libx264", "libxvid", "mpeg4", "msmpeg4", "msmpeg4v1", _
                    "msmpeg4v2", "h261", "h263", "h263p", "mpeg1video", "mpeg2video", "libtheora", "rv10", _
                    "rv20", "wmv1", "wmv2", "flv", "ffv1", "ffvhuff", "huffyuv", "jpegls", "ljpeg", "vfw", _
                    "dvvideo", "snow", _
                    "dnxhd", "dirac", "libtheora", "vp8"
                    'enable configure button
                    cmdVideoEncoderConfig.Enabled = True
                Case Else
                    'disable configure button
                    cmdVideoEncoderConfig.Enabled = False
            End Select
            ' libx264 and the listed codecs need no form initialization. dnxhd goes to its own
            ' form, and every other codec goes to frmLibavcVideo, including codecs whose configure
            ' button was just disabled.
            Select Case SelectedVideoCodec
                Case "libx264"
                Case "libxvid", "libtheora", "snow", "ffv1", "ffvhuff", "huffyuv", "dirac"
                    'nothing to do here...
                Case "dnxhd"
                    frmDNxHD.Initialize_CodecSelectionChanged()
                Case Else
                    frmLibavcVideo.Initialize_CodecSelectionChanged()
            End Select

            'call EncoderFilters_CheckState when changing video codecs, too
            EncoderFilters_CheckState_Video()

            'update vf filters
            frmVF.initCodec()

            ' Target size is allowed under "auto" only for the listed codecs and always under
            ' "x264"; any other encoder clears and locks it. For example, encoder "ffmpeg" with
            ' codec "mpeg4" ends up unchecked and disabled.
            Select Case SelectedEncoder.Name
                Case "auto"
                    Select Case SelectedVideoCodec
                        Case "flv", "h261", "h263", "h263p", "libxvid", "libx264", "vp8", "mpeg4", _
                            "mpeg1video", "mpeg2video", "msmpeg4", "msmpeg4v2", "rv10", "rv20", _
                            "libtheora", "wmv1", "wmv2"
                            'do not remove chkTargetSize.Checked.
                            ' it is shared between various encoders
                            chkTargetSize.Enabled = True
                        Case Else
                            chkTargetSize.Checked = False
                            chkTargetSize.Enabled = False
                    End Select
                Case "x264"
                    chkTargetSize.Enabled = True
                Case Else
                    chkTargetSize.Checked = False
                    chkTargetSize.Enabled = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Unchecks all encoder menu items, then assigns one encoder object to SelectedEncoder,
    ''' AudioEncoder, VideoEncoder and Muxer and checks its menu item. An unmatched name leaves
    ''' every item unchecked and the four roles unchanged.
    ''' </summary>
    Public Sub SelectEncoder(ByVal encoderName As String)
        ' The TypeOf test skips dropdown entries such as separators, which have no Checked
        ' property.
        For Each item As System.Windows.Forms.ToolStripItem In miEncoder.DropDownItems
            Dim menuItem As System.Windows.Forms.ToolStripMenuItem
            If TypeOf (item) Is System.Windows.Forms.ToolStripMenuItem Then
                menuItem = DirectCast(item, System.Windows.Forms.ToolStripMenuItem)
                menuItem.Checked = False
            End If
        Next

        ' Each case ties a name string to an encoder instance and its menu item, so a new encoder
        ' needs a case here as well as its menu item.
        Select Case encoderName
            Case "ffmpeg"
                SelectedEncoder = FFmpegEncoder
                AudioEncoder = FFmpegEncoder
                VideoEncoder = FFmpegEncoder
                Muxer = FFmpegEncoder
                miEncoderFFmpeg.Checked = True

            Case "mencoder"
                SelectedEncoder = MEnc
                AudioEncoder = MEnc
                VideoEncoder = MEnc
                Muxer = MEnc
                miEncoderMEncoder.Checked = True

            Case "ffmpeg2theora"
                SelectedEncoder = FF2TheoraEnc
                AudioEncoder = FF2TheoraEnc
                VideoEncoder = FF2TheoraEnc
                Muxer = FF2TheoraEnc
                miEncoderFF2Theora.Checked = True

            Case "x264"
                SelectedEncoder = X264Enc
                AudioEncoder = X264Enc
                VideoEncoder = X264Enc
                Muxer = X264Enc
                miEncoderX264.Checked = True

            Case "xvid_encraw"
                SelectedEncoder = XvidEnc
                AudioEncoder = XvidEnc
                VideoEncoder = XvidEnc
                Muxer = XvidEnc
                miEncoderXvidEncRaw.Checked = True

            Case "lame"
                SelectedEncoder = LameEnc
                AudioEncoder = LameEnc
                VideoEncoder = LameEnc
                Muxer = LameEnc
                miEncoderLAME.Checked = True

            Case "faac"
                SelectedEncoder = FaacEnc
                AudioEncoder = FaacEnc
                VideoEncoder = FaacEnc
                Muxer = FaacEnc
                miEncoderFAAC.Checked = True

            Case "nero_aac"
                SelectedEncoder = NeroAACEnc
                AudioEncoder = NeroAACEnc
                VideoEncoder = NeroAACEnc
                Muxer = NeroAACEnc
                miEncoderNeroAAC.Checked = True

            Case "oggenc"
                SelectedEncoder = OggEncoder
                AudioEncoder = OggEncoder
                VideoEncoder = OggEncoder
                Muxer = OggEncoder
                miEncoderOggEnc.Checked = True

            Case "avs2avi"
                SelectedEncoder = Avs2AviEnc
                AudioEncoder = Avs2AviEnc
                VideoEncoder = Avs2AviEnc
                Muxer = Avs2AviEnc
                miEncoderAVS2AVI.Checked = True

            Case "wavpack"
                SelectedEncoder = WavPackEnc
                AudioEncoder = WavPackEnc
                VideoEncoder = WavPackEnc
                Muxer = WavPackEnc
                miEncoderWavPack.Checked = True

            Case "flac"
                SelectedEncoder = FLACEnc
                AudioEncoder = FLACEnc
                VideoEncoder = FLACEnc
                Muxer = FLACEnc
                miEncoderFLAC.Checked = True

            Case "mpc"
                SelectedEncoder = MPCEnc
                AudioEncoder = MPCEnc
                VideoEncoder = MPCEnc
                Muxer = MPCEnc
                miEncoderMusePack.Checked = True

            Case "ape"
                SelectedEncoder = APEEnc
                AudioEncoder = APEEnc
                VideoEncoder = APEEnc
                Muxer = APEEnc
                miEncoderAPE.Checked = True

            Case "ofr"
                SelectedEncoder = OFREnc
                AudioEncoder = OFREnc
                VideoEncoder = OFREnc
                Muxer = OFREnc
                miEncoderOptimFROG.Checked = True

            Case "shorten"
                SelectedEncoder = ShortenEnc
                AudioEncoder = ShortenEnc
                VideoEncoder = ShortenEnc
                Muxer = ShortenEnc
                miEncoderShorten.Checked = True

            Case "tta"
                SelectedEncoder = TTAEnc
                AudioEncoder = TTAEnc
                VideoEncoder = TTAEnc
                Muxer = TTAEnc
                miEncoderTTA.Checked = True

            Case "speex"
                SelectedEncoder = SpeexEnc
                AudioEncoder = SpeexEnc
                VideoEncoder = SpeexEnc
                Muxer = SpeexEnc
                miEncoderSpeex.Checked = True

            Case "auto"
                SelectedEncoder = AutoEnc
                AudioEncoder = AutoEnc
                VideoEncoder = AutoEnc
                Muxer = AutoEnc
                miEncoderAutomatic.Checked = True

        End Select

    End Sub

    ''' <summary>
    ''' Applies a new container choice; any exception is shown with its full text and the default
    ''' container is selected again.
    ''' </summary>
    Private Sub cmbContainer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbContainer.SelectedIndexChanged
        Try
            Dim myFileFormat As FileFormat = cmbContainer.SelectedItem

            'save values
            PreviousFileFormat = SelectedFileFormat
            ' Must be assigned before InitializeFileFormat, which reads SelectedFileFormat for its
            ' "pcm" test.
            SelectedFileFormat = myFileFormat.FormatName

            'update selectors and set defaults
            If frmOptions.ShowAllCodecs = False Then
                AddAudioCodecs()
                AddVideoCodecs()
            End If
            InitializeFileFormat()
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' error recovery
            SelectDefaultFileFormat()
        End Try
    End Sub

    ''' <summary>
    ''' Records the new audio codec and, only under "auto", picks the audio tool for it; with a
    ''' fixed encoder, AudioEncoder stays as SelectEncoder set it. InitializeAudioCodec runs in both
    ''' cases.
    ''' </summary>
    Private Sub cmbAudioCodec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmbAudioCodec.SelectedIndexChanged
        Dim myCodec As Codec = cmbAudioCodec.SelectedItem

        'save values
        PreviousAudioCodec = SelectedAudioCodec
        SelectedAudioCodec = myCodec.CodecName

        'changes Audio encoder
        If (SelectedEncoder.Name = "auto") Then
            Select Case SelectedAudioCodec
                Case "nero_aac" 'only NeroAAC is able to encode aac with tagging options
                    AudioEncoder = NeroAACEnc
                Case "libvorbis"
                    'select ffmpeg2theora only when libtheora has been selected and when usage of .avs files is not set.
                    If SelectedVideoCodec = "libtheora" And FF2TheoraEnc.IsAvailable = True And UseAVS = False Then
                        AudioEncoder = FF2TheoraEnc
                    Else
                        If OggEncoder.IsAvailable = True Then
                            AudioEncoder = OggEncoder
                        ElseIf FFmpegEncoder.IsAvailable = True Then
                            AudioEncoder = FFmpegEncoder
                        Else
                            AudioEncoder = OggEncoder ' It doesn't exist, but it throws the error
                        End If

                    End If
                ' WavPack and the default ffmpeg route are assigned without an availability check.
                Case "wv"
                    AudioEncoder = WavPackEnc
                Case "libmp3lame"

                    If LameEnc.IsAvailable = True Then
                        AudioEncoder = LameEnc
                    ElseIf FFmpegEncoder.IsAvailable = True Then
                        AudioEncoder = FFmpegEncoder
                    Else
                        AudioEncoder = LameEnc  ' It doesn't exist, but it throws the error
                    End If

                Case Else
                    AudioEncoder = FFmpegEncoder
            End Select
        End If

        InitializeAudioCodec()
    End Sub

    ''' <summary>
    ''' Records the new video codec and, only under "auto", picks the video tool for it by
    ''' preference order. InitializeVideoCodec then runs whatever the encoder.
    ''' </summary>
    Private Sub cmbVideoCodec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmbVideoCodec.SelectedIndexChanged
        Dim myCodec As Codec = cmbVideoCodec.SelectedItem

        'save values
        PreviousVideoCodec = SelectedVideoCodec
        SelectedVideoCodec = myCodec.CodecName

        'changes Video encoder
        If SelectedEncoder.Name = "auto" Then
            ' Preferences: libx264 tries x264, ffmpeg, then mencoder; libxvid tries mencoder, then
            ' ffmpeg; libtheora tries ffmpeg2theora, then ffmpeg. When none is available, the
            ' first choice is assigned anyway.
            Select Case SelectedVideoCodec
                Case "libx264"
                    If X264Enc.IsAvailable = True Then
                        VideoEncoder = X264Enc
                    ElseIf FFmpegEncoder.IsAvailable = True Then
                        VideoEncoder = FFmpegEncoder
                    ElseIf MEnc.IsAvailable = True Then
                        VideoEncoder = MEnc
                    Else
                        VideoEncoder = X264Enc  ' It doesn't exist, but it throws the error
                    End If

                Case "libxvid"
                    If MEnc.IsAvailable = True Then
                        VideoEncoder = MEnc
                    ElseIf FFmpegEncoder.IsAvailable = True Then
                        VideoEncoder = FFmpegEncoder
                    Else
                        ' With neither mencoder nor ffmpeg available, libxvid still routes to
                        ' mencoder, like the other fallbacks.
                        VideoEncoder = MEnc
                    End If

                Case "libtheora"
                    If FF2TheoraEnc.IsAvailable = True Then
                        VideoEncoder = FF2TheoraEnc
                    ElseIf FFmpegEncoder.IsAvailable = True Then
                        VideoEncoder = FFmpegEncoder
                    Else
                        VideoEncoder = FF2TheoraEnc 'It doesn't exist, but it throws the error
                    End If

                Case "vfw" 'var. bitrate .avi's are handled by Avs2Avi
                    VideoEncoder = Avs2AviEnc
                Case Else
                    VideoEncoder = FFmpegEncoder
            End Select
        End If


        InitializeVideoCodec()

    End Sub

End Class
