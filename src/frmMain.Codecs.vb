' Builds the form's tables of which audio and video codec keys each container format accepts,
' loads language codes and pixel format names from embedded text resources, and refills the
' container and codec combo boxes for the chosen encoder. createFileFormat, createAudioCodec and
' createVideoCodec fill the FileFormats, AudioCodecs and VideoCodecs dictionaries. The two Define
' methods then append codec keys to formats that must already exist. AddFormats lists the formats
' the SelectedEncoder can write and picks a default, then rebuilds both codec lists, whose
' filtered mode reads FileFormats(SelectedFileFormat). initSubtitleOptions resets the subtitle
' checkbox and re-enables it only for some encoder, format and codec combinations.
Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button beside the subtitle checkbox; every branch of initSubtitleOptions leaves it disabled.
    ''' </summary>
    Friend WithEvents cmdSubConfig As System.Windows.Forms.Button

    ''' <summary>
    ''' Inside this method the local array AudioCodecs hides the form's AudioCodecs dictionary. Each
    ''' call appends the listed keys to a format's SupportedAudioCodecs, so every format key used
    ''' here must already be in FileFormats or the lookup fails.
    ''' </summary>
    Private Sub DefineSupportedAudioCodecs()
        'Audio Only Formats
        Dim AudioCodecs() As String
        ' One array is shared by m4a and mp4a. format_add_audiocodecs copies each string into the
        ' format's list, so assigning a new array to the variable afterwards does not change
        ' formats that were already filled.
        AudioCodecs = {"aac", "libfaac", "nero_aac", "alac"}
        ' None of the audio-only formats lists "disable" or "copy", so in filtered mode those
        ' entries never appear in the audio combo for them.
        Me.format_add_audiocodecs("m4a", AudioCodecs)
        Me.format_add_audiocodecs("mp4a", AudioCodecs)

        AudioCodecs = {"pcm"}
        Me.format_add_audiocodecs("aiff", AudioCodecs)
        Me.format_add_audiocodecs("au", AudioCodecs)
        Me.format_add_audiocodecs("mmf", AudioCodecs)
        Me.format_add_audiocodecs("rtp", AudioCodecs)
        Me.format_add_audiocodecs("voc", AudioCodecs)
        Me.format_add_audiocodecs("wav", AudioCodecs)

        ' Single-codec formats. For example, mp3 offers only libmp3lame, so with filtering on and
        ' an encoder that lacks libmp3lame the audio combo comes up empty.
        Me.format_add_audiocodecs("ac3", {"ac3"})
        Me.format_add_audiocodecs("amr", {"amr"})
        Me.format_add_audiocodecs("flac", {"flac"})
        Me.format_add_audiocodecs("mp2", {"mp2"})
        Me.format_add_audiocodecs("mp3", {"libmp3lame"})
        Me.format_add_audiocodecs("wma", {"wmav1", "wmav2"})
        Me.format_add_audiocodecs("wv", {"wv"})

        'Audio formats specific to given codec(s)
        Me.format_add_audiocodecs("ogg", {"vorbis", "libvorbis"})
        ' oga and ogv share ogg's Vorbis list; ogv gets its video codecs in
        ' DefineSupportedVideoCodecs.
        Me.format_add_audiocodecs("oga", {"vorbis", "libvorbis"})
        Me.format_add_audiocodecs("ogv", {"vorbis", "libvorbis"})

        'Other formats
        AudioCodecs = {"disable", "copy", "aac", "libfaac", "nero_aac", "ac3", "pcm", "amr", "flac", "alac", "mp2", "libmp3lame", "vorbis", "libvorbis", "wmav1", "wmav2", "wv", "sonic", "sonicls"}
        ' The general-purpose containers asf, avi, mkv and nut accept the full audio key set,
        ' including the "disable" and "copy" pseudo-codecs.
        Me.format_add_audiocodecs("asf", AudioCodecs)
        Me.format_add_audiocodecs("avi", AudioCodecs)
        Me.format_add_audiocodecs("mkv", AudioCodecs)
        Me.format_add_audiocodecs("nut", AudioCodecs)

        ' mka has the same codecs as the list above minus "disable" and "copy", because an
        ' audio-only container must carry encoded audio.
        Me.format_add_audiocodecs("mka", {"aac", "libfaac", "nero_aac", "ac3", "pcm", "amr", "flac", "alac", "mp2", "libmp3lame", "vorbis", "libvorbis", "wmav1", "wmav2", "wv", "sonic", "sonicls"})
        Me.format_add_audiocodecs("mpeg", {"disable", "copy", "mp2", "libmp3lame", "ac3"})
        Me.format_add_audiocodecs("mpegts", {"disable", "copy", "mp2", "libmp3lame", "ac3"})
        Me.format_add_audiocodecs("wmv", {"disable", "copy", "wmav1", "wmav2"})

        ' Mobile and QuickTime-family containers are limited to AAC variants plus amr, pcm or
        ' alac, depending on the format.
        Me.format_add_audiocodecs("psp", {"disable", "copy", "aac", "amr", "libfaac", "nero_aac"})
        Me.format_add_audiocodecs("3gp", {"disable", "copy", "aac", "libfaac", "nero_aac", "amr"})
        Me.format_add_audiocodecs("3g2", {"disable", "copy", "aac", "libfaac", "nero_aac", "amr"})
        Me.format_add_audiocodecs("mov", {"disable", "copy", "aac", "libfaac", "nero_aac", "pcm", "alac"})
        Me.format_add_audiocodecs("mp4", {"disable", "copy", "aac", "libfaac", "nero_aac", "alac"})
        Me.format_add_audiocodecs("ipod", {"disable", "copy", "aac", "libfaac", "nero_aac", "alac"})

        Me.format_add_audiocodecs("flv", {"disable", "copy", "aac", "libfaac", "nero_aac", "libmp3lame"})
        Me.format_add_audiocodecs("swf", {"disable", "copy", "aac", "libfaac", "nero_aac", "libmp3lame"})
        Me.format_add_audiocodecs("avm2", {"disable", "copy", "aac", "libfaac", "nero_aac", "libmp3lame"})

        'Keep no audio
        AudioCodecs = {"disable"}
        ' These formats accept only "disable", so the filtered audio list offers nothing but
        ' turning audio off.
        Me.format_add_audiocodecs("dirac", AudioCodecs)
        Me.format_add_audiocodecs("rawvideo", AudioCodecs)

        'Keep only predefined codecs
        Me.format_add_audiocodecs("dv", {"pcm"})
        ' From here on, formats are tied to a fixed codec. Several of them omit "disable" and
        ' "copy", so the user cannot drop or pass through the audio.
        Me.format_add_audiocodecs("gxf", {"pcm"})
        Me.format_add_audiocodecs("rm", {"disable", "copy", "ac3"})
        Me.format_add_audiocodecs("ffm", {"mp2"})
        Me.format_add_audiocodecs("mpc", {"mpc"})
        Me.format_add_audiocodecs("ape", {"ape"})
        Me.format_add_audiocodecs("ofr", {"ofr"})
        Me.format_add_audiocodecs("shorten", {"shorten"})
        Me.format_add_audiocodecs("tta", {"tta"})

        Me.format_add_audiocodecs("speex", {"speex"})
        ' webm allows only libvorbis for encoded audio, to match vp8 on the video side.
        Me.format_add_audiocodecs("webm", {"disable", "copy", "libvorbis"})
    End Sub

    ''' <summary>
    ''' Mirrors DefineSupportedAudioCodecs for SupportedVideoCodecs. Every format key used here must
    ''' also exist in FileFormats, and the local VideoCodecs array hides the form's VideoCodecs
    ''' dictionary in the same way.
    ''' </summary>
    Private Sub DefineSupportedVideoCodecs()
        'Audio only formats
        Dim VideoCodecs() As String
        ' Audio-only formats get just "disable", so the video combo can only turn video off for
        ' them.
        VideoCodecs = {"disable"}
        Me.format_add_videocodecs("m4a", VideoCodecs)
        Me.format_add_videocodecs("mp4a", VideoCodecs)
        Me.format_add_videocodecs("mka", VideoCodecs)
        Me.format_add_videocodecs("aiff", VideoCodecs)
        Me.format_add_videocodecs("au", VideoCodecs)
        Me.format_add_videocodecs("mmf", VideoCodecs)
        Me.format_add_videocodecs("rtp", VideoCodecs)
        Me.format_add_videocodecs("voc", VideoCodecs)
        Me.format_add_videocodecs("wav", VideoCodecs)

        Me.format_add_videocodecs("ac3", VideoCodecs)
        Me.format_add_videocodecs("amr", VideoCodecs)
        Me.format_add_videocodecs("flac", VideoCodecs)
        Me.format_add_videocodecs("mp2", VideoCodecs)
        Me.format_add_videocodecs("mp3", VideoCodecs)
        Me.format_add_videocodecs("oga", VideoCodecs)
        Me.format_add_videocodecs("ogg", VideoCodecs)
        Me.format_add_videocodecs("wma", VideoCodecs)
        Me.format_add_videocodecs("wv", VideoCodecs)

        Me.format_add_videocodecs("mpc", VideoCodecs)
        Me.format_add_videocodecs("ape", VideoCodecs)
        Me.format_add_videocodecs("ofr", VideoCodecs)
        Me.format_add_videocodecs("shorten", VideoCodecs)
        Me.format_add_videocodecs("tta", VideoCodecs)
        Me.format_add_videocodecs("speex", VideoCodecs)

        'Other formats
        VideoCodecs = {"disable", "copy", "asv1", "asv2", "rv10", "rv20", "wmv1", "wmv2", "mpeg4", "msmpeg4", "msmpeg4v2", "libxvid", "libx264", "h261", "h263", "h263p", "libtheora", "flv", "vfw", "dirac", "dvvideo", "dnxhd", "snow", "ffv1", "ffvhuff", "huffyuv", "jpegls", "ljpeg", "mjpeg", "flashsv", "qtrle", "svq1", "rawvideo"}
        ' These formats share the broad video list. rawvideo is included here even though its
        ' audio list allows only "disable".
        Me.format_add_videocodecs("asf", VideoCodecs)
        Me.format_add_videocodecs("avi", VideoCodecs)
        Me.format_add_videocodecs("mkv", VideoCodecs)
        Me.format_add_videocodecs("nut", VideoCodecs)
        Me.format_add_videocodecs("rawvideo", VideoCodecs)

        ' MPEG program and transport streams are limited to MPEG-1/2 video, plus vfw and the two
        ' pseudo-codecs.
        Me.format_add_videocodecs("mpeg", {"disable", "copy", "mpeg1video", "mpeg2video", "vfw"})
        Me.format_add_videocodecs("mpegts", {"disable", "copy", "mpeg1video", "mpeg2video", "vfw"})
        ' ogv accepts only libtheora for encoded video, pairing with the Vorbis audio listed for
        ' it.
        Me.format_add_videocodecs("ogv", {"disable", "copy", "libtheora"})

        Me.format_add_videocodecs("3gp", {"disable", "copy", "h261", "h263", "h263p", "mpeg4", "libxvid", "msmpeg4v2", "msmpeg4", "vfw"})
        Me.format_add_videocodecs("3g2", {"disable", "copy", "h261", "h263", "h263p", "mpeg4", "libxvid", "msmpeg4v2", "msmpeg4", "vfw"})
        Me.format_add_videocodecs("ipod", {"disable", "copy", "mpeg4", "libxvid", "msmpeg4v2", "msmpeg4", "libx264", "vfw"})
        Me.format_add_videocodecs("psp", {"disable", "copy", "mpeg4", "libxvid", "msmpeg4v2", "msmpeg4", "libx264", "vfw"})
        Me.format_add_videocodecs("mp4", {"disable", "copy", "mpeg4", "libxvid", "msmpeg4v2", "msmpeg4", "libx264", "vfw"})
        ' mov has the widest list of the MP4 family, adding mjpeg and dnxhd to the codecs that
        ' ipod, psp and mp4 accept.
        Me.format_add_videocodecs("mov", {"disable", "copy", "mpeg4", "libxvid", "mjpeg", "msmpeg4v2", "msmpeg4", "libx264", "dnxhd", "vfw"})

        Me.format_add_videocodecs("flv", {"disable", "copy", "flv", "libx264", "vfw"})
        Me.format_add_videocodecs("swf", {"disable", "copy", "flv", "libx264", "vfw"})
        Me.format_add_videocodecs("avm2", {"disable", "copy", "flv", "libx264", "vfw"})

        Me.format_add_videocodecs("rm", {"disable", "copy", "rv10", "rv20"})
        Me.format_add_videocodecs("wmv", {"disable", "copy", "wmv1", "wmv2"})

        'Pre-defined codecs only
        Me.format_add_videocodecs("dirac", {"disable", "copy", "dirac"})
        Me.format_add_videocodecs("dv", {"disable", "copy", "dvvideo"})
        Me.format_add_videocodecs("ffm", {"disable", "copy", "mpeg1video"})
        Me.format_add_videocodecs("gxf", {"disable", "copy", "mpeg2video"})
        ' vp8 appears only in webm's list, so it shows in filtered mode only when webm is the
        ' selected format.
        Me.format_add_videocodecs("webm", {"disable", "copy", "vp8"})
    End Sub

    ''' <summary>
    ''' Rebuilds LanguageCodes from the ISO639 text resource, one entry per CRLF-separated line.
    ''' Each line must be at least 15 characters long, because the code and the language name are
    ''' cut out by fixed position.
    ''' </summary>
    Private Sub LoadLangCodes()
        Dim sLangData As String = My.Resources.ISO639
        Dim LANG_Codes() As String = Split(sLangData, Chr(13) + Chr(10))
        Dim strCode As String = ""
        Dim strLang As String = ""
        Dim strDump As String = "" 'Only used initially, just to check for an existing entry in the dictionary
        LanguageCodes.Clear()
        For Each L As String In LANG_Codes
            ' The first three characters form the key after trimming, so shorter codes padded with
            ' spaces still match.
            strCode = L.Substring(0, 3).Trim
            ' Everything from index 15 to the end is the language name. For example, a line with
            ' "abc" followed by spaces and "Name" starting at index 15 gives the key "abc" and the
            ' value "Name".
            strLang = L.Substring(15, L.Length - 15).Trim
            ' When a code repeats, the first line wins and later lines are skipped, so Add never
            ' sees a duplicate key.
            If LanguageCodes.TryGetValue(strCode, strDump) = False Then
                LanguageCodes.Add(strCode, strLang)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills two separate pixel format lists: FFmpeg's from one resource and MEncoder's from
    ''' another. Each list is cleared first, so calling this method again does not accumulate
    ''' entries.
    ''' </summary>
    Private Sub LoadPixelFormats()
        Dim sPixelFormats As String = My.Resources.ffmpeg_pixel_formats
        Dim arPixelFormats() As String = Split(sPixelFormats, Chr(13) + Chr(10))
        Dim strPF As String = ""
        FFmpegPixelFormats.Clear()
        For Each PF As String In arPixelFormats
            ' Only the first space-separated token of each line is kept, so any text after the
            ' format name is dropped.
            strPF = Split(PF, " ")(0).Trim
            ' Any exception from Add is swallowed, so one rejected entry does not stop the rest of
            ' the list from loading.
            Try
                FFmpegPixelFormats.Add(strPF)
            Catch ex As Exception
            End Try
        Next

        sPixelFormats = My.Resources.mplayer_pixel_formats
        arPixelFormats = Split(sPixelFormats, Chr(13) + Chr(10))
        MEncoderPixelFormats.Clear()
        For Each PF As String In arPixelFormats
            ' The MPlayer resource is searched for the line carrying the "Available formats:"
            ' label. The names follow that label on the same line, separated by spaces.
            If PF.Contains("Available formats:") Then
                PF = PF.Replace("Available formats:", "").Trim
                For Each A As String In Split(PF, " ")
                    Try
                        MEncoderPixelFormats.Add(A.Trim)
                    Catch ex As Exception
                    End Try
                Next
                ' Only the first matching line is used; any later lines are ignored.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' FormatName becomes the dictionary key that format_add_* and SelectedFileFormat use to look
    ''' the format up. Extension and the display name travel inside the FileFormat object.
    ''' </summary>
    Private Sub createFileFormat(ByVal FormatName As String, ByVal ContainerName As String, ByVal DisplayName As String, ByVal Extension As String)
        Dim tmpFormat As New FileFormat(FormatName, ContainerName, DisplayName, Extension)
        FileFormats.Add(FormatName, tmpFormat)
    End Sub

    ''' <summary>
    ''' CodecName is both the dictionary key and the name stored in the Codec. Only keys created
    ''' here can appear in the audio combo.
    ''' </summary>
    Private Sub createAudioCodec(ByVal CodecName As String, ByVal DisplayName As String)
        AudioCodecs.Add(CodecName, New Codec(CodecName, DisplayName))
    End Sub

    Private Sub createVideoCodec(ByVal CodecName As String, ByVal DisplayName As String)
        VideoCodecs.Add(CodecName, New Codec(CodecName, DisplayName))
    End Sub

    ''' <summary>
    ''' Appends the keys without checking them against the AudioCodecs dictionary. A key that was
    ''' never created simply never shows, because AddAudioCodecs walks the dictionary keys.
    ''' </summary>
    Private Sub format_add_audiocodecs(ByVal FileFormatKey As String, ByVal CodecKeys() As String)
        For Each Codec As String In CodecKeys
            FileFormats(FileFormatKey).SupportedAudioCodecs.Add(Codec)
        Next
    End Sub

    Private Sub format_add_videocodecs(ByVal FileFormatKey As String, ByVal CodecKeys() As String)
        For Each Codec As String In CodecKeys
            FileFormats(FileFormatKey).SupportedVideoCodecs.Add(Codec)
        Next
    End Sub

    ''' <summary>
    ''' The container combo is filled in two passes: first every format the encoder can write as
    ''' video, then every format it can write as audio. Each pass follows FileFormats key order.
    ''' </summary>
    Private Sub AddFormats()
        cmbContainer.Items.Clear()
        'Filter formats based on selected encoder's ability to mux
        For Each format As String In FileFormats.Keys
            'Add only the Video formats that'll work with the current encoder into the combobox
            If SelectedEncoder.VideoFileFormats.Contains(format) Then
                addFormat(format)
            End If
        Next

        For Each format As String In FileFormats.Keys
            'Add only the Audio formats that'll work with the current encoder into the combobox
            If SelectedEncoder.AudioFileFormats.Contains(format) Then
                addFormat(format)
            End If
        Next

        ' The default format is chosen before the codec lists are rebuilt, because the filtered
        ' branch of AddAudioCodecs and AddVideoCodecs looks up FileFormats(SelectedFileFormat).
        SelectDefaultFileFormat()
        AddAudioCodecs()
        AddVideoCodecs()
    End Sub

    ''' <summary>
    ''' With ShowAllCodecs set, the container's limits are ignored and every codec the encoder
    ''' supports is listed. Otherwise a codec must be in both the format's list and the encoder's
    ''' list.
    ''' </summary>
    Private Sub AddAudioCodecs()
        cmbAudioCodec.Items.Clear()
        If frmOptions.ShowAllCodecs = True Then
            For Each Codec As String In AudioCodecs.Keys
                If SelectedEncoder.AudioCodecs.Contains(Codec) Then
                    addAudioCodec(Codec)
                End If
            Next
        Else
            For Each Codec As String In AudioCodecs.Keys
                ' For example, with "wmv" selected and an encoder supporting wmav2 and libmp3lame,
                ' only wmav2 passes, plus "disable" and "copy" if the encoder lists them.
                If FileFormats(SelectedFileFormat).SupportedAudioCodecs.Contains(Codec) And SelectedEncoder.AudioCodecs.Contains(Codec) Then
                    addAudioCodec(Codec)
                End If
            Next
        End If
        ' The combo was just cleared, so a default is picked from the freshly filtered entries.
        SelectDefaultAudioCodec()
    End Sub

    ''' <summary>
    ''' Same filtering as AddAudioCodecs, applied to the video dictionary and each format's
    ''' SupportedVideoCodecs.
    ''' </summary>
    Private Sub AddVideoCodecs()
        cmbVideoCodec.Items.Clear()
        If frmOptions.ShowAllCodecs = True Then
            For Each Codec As String In VideoCodecs.Keys
                If SelectedEncoder.VideoCodecs.Contains(Codec) Then
                    addVideoCodec(Codec)
                End If
            Next
        Else
            For Each Codec As String In VideoCodecs.Keys
                If FileFormats(SelectedFileFormat).SupportedVideoCodecs.Contains(Codec) And SelectedEncoder.VideoCodecs.Contains(Codec) Then
                    addVideoCodec(Codec)
                End If
            Next
        End If
        SelectDefaultVideoCodec()
    End Sub

    ''' <summary>
    ''' Starts every call from a disabled, unchecked "Keep Subtitles" state with no tooltip. Only
    ''' the matching cases below turn it back on, so nothing carries over from the previous encoder
    ''' or format.
    ''' </summary>
    Private Sub initSubtitleOptions()
        chkKeepSubs.Text = "Keep Subtitles"
        chkKeepSubs.Enabled = False
        chkKeepSubs.Checked = False
        cmdSubConfig.Enabled = False
        tt.SetToolTip(chkKeepSubs, "")

        Select Case SelectedEncoder.Name
            Case "auto"
                ' For the auto encoder, mkv takes priority: subtitles are muxed as a separate
                ' track and the box starts checked.
                If SelectedFileFormat = "mkv" Then
                    chkKeepSubs.Text = "Embed Subs"
                    chkKeepSubs.Enabled = True
                    chkKeepSubs.Checked = True
                    cmdSubConfig.Enabled = False
                    tt.SetToolTip(chkKeepSubs, "Subtitles will be added as a separate track in the output file (soft-subs)." + Chr(13) + Chr(10) + "Subtitle files must be placed in the same folder as the input file" + Chr(13) + Chr(10) + "and must have a similar file name")
                ElseIf VideoEncoder.Name = MEnc.Name And SelectedVideoCodec <> "disable" And SelectedVideoCodec <> "copy" Then
                    chkKeepSubs.Text = "Render Subs"
                    chkKeepSubs.Enabled = True
                    chkKeepSubs.Checked = False
                    cmdSubConfig.Enabled = False
                    tt.SetToolTip(chkKeepSubs, "Subtitles will be rendered on the video (hard-subs)." + Chr(13) + Chr(10) + "Subtitle files must be placed in the same folder as the input file" + Chr(13) + Chr(10) + "and must have a similar file name")
                End If
            Case "ffmpeg2theora"
                ' The empty Then branch keeps the reset state, so no subtitle option appears when
                ' video is disabled.
                If SelectedVideoCodec = "disable" Then 'do not provide subtitle option if no video
                Else
                    chkKeepSubs.Text = "Embed Subs"
                    chkKeepSubs.Enabled = True
                    chkKeepSubs.Checked = False
                    cmdSubConfig.Enabled = False
                    tt.SetToolTip(chkKeepSubs, "Subtitle will be added as a separate track in the output file (soft-subs)." + Chr(13) + Chr(10) + "Subtitle files (*.SRT) must be placed in the same folder as the input file." + Chr(13) + Chr(10) + "The file name title must match the file name title of the input video file.")
                End If
            Case "mencoder"
                ' Both pseudo-codecs keep the reset state. Every other video codec offers rendered
                ' subtitles, left unchecked.
                If SelectedVideoCodec = "disable" Or SelectedVideoCodec = "copy" Then
                Else
                    chkKeepSubs.Text = "Render Subs"
                    chkKeepSubs.Enabled = True
                    chkKeepSubs.Checked = False
                    cmdSubConfig.Enabled = False
                    tt.SetToolTip(chkKeepSubs, "Subtitles will be rendered on the video (hard-subs)." + Chr(13) + Chr(10) + "Subtitle files (*.SRT) must be placed in the same folder as the input file." + Chr(13) + Chr(10) + "The file name title must match the file name title of the input video file.")
                End If
            ' Any encoder not named above gets the disabled state again, with the shorter "Keep
            ' Subs" label.
            Case Else
                chkKeepSubs.Text = "Keep Subs"
                chkKeepSubs.Enabled = False
                chkKeepSubs.Checked = False
                cmdSubConfig.Enabled = False
                tt.SetToolTip(chkKeepSubs, "")
        End Select

        ' Lines the checkbox up horizontally with chkUseAvisynth and keeps its current vertical
        ' position.
        chkKeepSubs.Location = New Point(chkUseAvisynth.Location.X, chkKeepSubs.Location.Y)
    End Sub

    Private Sub addFormat(ByVal f As String)
        ' The combo holds the FileFormat object itself rather than its key string.
        cmbContainer.Items.Add(FileFormats(f))
    End Sub

    Private Sub addAudioCodec(ByVal f As String)
        cmbAudioCodec.Items.Add(AudioCodecs(f))
    End Sub

    Private Sub addVideoCodec(ByVal f As String)
        cmbVideoCodec.Items.Add(VideoCodecs(f))
    End Sub

    ''' <summary>
    ''' Maps the encoder name to a default format key. Names not listed leave the current selection
    ''' untouched. For example, "faac" and "nero_aac" both select mp4, and "lame" selects mp3.
    ''' </summary>
    Public Sub SelectDefaultFileFormat()
        Select Case SelectedEncoder.Name
            Case "ffmpeg", "mencoder", "avs2avi"
                select_FileFormat("avi")
            Case "ffmpeg2theora"
                select_FileFormat("ogv")
            Case "oggenc"
                select_FileFormat("ogg")
            Case "auto", "x264", "xvid_encraw"
                select_FileFormat("mkv")
            Case "ivfenc"
                select_FileFormat("webm")
            Case "lame"
                select_FileFormat("mp3")
            Case "faac", "nero_aac"
                select_FileFormat("mp4")
            Case "wavpack"
                select_FileFormat("wv")
            Case "flac"
                select_FileFormat("flac")
            Case "mpc"
                select_FileFormat("mpc")
            Case "ape"
                select_FileFormat("ape")
            Case "ofr"
                select_FileFormat("ofr")
            Case "shorten"
                select_FileFormat("shorten")
            Case "tta"
                select_FileFormat("tta")
            Case "speex"
                select_FileFormat("speex")
        End Select
    End Sub

    ''' <summary>
    ''' Applies the audio default first, then the video default, without rebuilding either combo.
    ''' </summary>
    Public Sub SelectDefaultCodecs()
        SelectDefaultAudioCodec()
        SelectDefaultVideoCodec()
    End Sub

End Class
