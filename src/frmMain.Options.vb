' Backs the main form's options buttons and builds the command lines that run ffmpeg and the
' helper decoders. The click handlers read the codec, format and encoder selections held in
' modMain and open the matching settings dialog, and two check routines enable or disable the
' filter buttons for the same selections. The builders take a Job plus those selections and join a
' quoted executable path with switches, adding settings that the codec dialogs return.
' FFmpegOptions puts the source, input, format, video and audio parts together in a fixed order.
' The pipe builders end with "-" so the result goes to standard output.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enabled only while chkUseAvisynth is checked; see chkUseAvisynth_CheckedChanged.
    ''' </summary>
    Friend WithEvents cmdAvisynthOptions As System.Windows.Forms.Button
    ''' <summary>
    ''' Enabled or disabled by EncoderFilters_CheckState_Audio according to the selected audio
    ''' codec.
    ''' </summary>
    Friend WithEvents cmdAF As System.Windows.Forms.Button

#Region " Options "

    ''' <summary>
    ''' Opens the settings dialog for the selected video codec. The list of codecs sharing
    ''' frmLibavcVideo appears again in FFmpegOptions_Video, both for its options and for its FourCC
    ''' tag, so a codec added here needs the same entry in both places. A codec not listed gets an
    ''' information message instead of a dialog.
    ''' </summary>
    Private Sub cmdVideoEncoderConfig_Click(sender As Object, e As EventArgs) Handles cmdVideoEncoderConfig.Click

        Select Case modMain.SelectedVideoCodec
            Case "libx264"
                frmLibx264.ShowDialog()
            Case "libxvid"
                frmLibxvid.ShowDialog()
            Case "h261", "h263", "h263p", "mpeg1video", "mpeg2video", "mpeg4", "msmpeg4", "msmpeg4v1", "msmpeg4v2", "rv10", "rv20", "wmv1", "wmv2", "flv"
                frmLibavcVideo.ShowDialog()
            Case "ffv1"
                frmFFv1.ShowDialog()
            Case "ffvhuff"
                frmFFvHuff.ShowDialog()
            Case "huffyuv"
                frmHuffYUV.ShowDialog()
            Case "jpegls", "ljpeg"
                frmLJPEG.ShowDialog()
            Case "snow"
                frmSnow.ShowDialog()
            Case "dvvideo"
                frmDV.ShowDialog()
            Case "dnxhd"
                frmDNxHD.ShowDialog()
            Case "dirac"
                frmDirac.ShowDialog()
            Case "libtheora"
                frmTheora.ShowDialog()
            Case "vp8"
                frmVP8.ShowDialog()
            Case "vfw"
                frmVFW.ShowDialog()
            Case Else
                MsgBox("No Options.  ", MsgBoxStyle.Information)
        End Select

    End Sub

    ''' <summary>
    ''' Unlike the video handler, an unknown audio codec falls through to the generic frmLibavcAudio
    ''' dialog rather than a message. "alac", "sonicls" and "tta" match a case with no body, so
    ''' clicking does nothing for them.
    ''' </summary>
    Private Sub cmdAudioEncoderConfig_Click(sender As System.Object, e As System.EventArgs) Handles cmdAudioEncoderConfig.Click

        Select Case modMain.SelectedAudioCodec

            Case "pcm"
                frmPCM.ShowDialog()
            Case "amr"
                frmAMR.ShowDialog()
            Case "flac"
                ' The FLAC dialog opens only when the selected encoder is "auto" or "flac"; for
                ' any other encoder the click does nothing.
                Select Case modMain.SelectedEncoder.Name
                    Case "auto", "flac"
                        frmFLAC.ShowDialog()
                End Select
            Case "alac"
            Case "sonicls"

            Case "libmp3lame", "mp3"
                frmLibmp3lame.ShowDialog()
            Case "libfaac"
                frmLibfaac.ShowDialog()
            Case "nero_aac"
                frmNeroAAC.ShowDialog()
            Case "libvorbis"
                frmLibvorbis.ShowDialog()
            Case "wv"
                frmWavPack.ShowDialog()
            Case "mpc"
                frmMusePack.ShowDialog()
            Case "ape"
                frmAPE.ShowDialog()
            Case "ofr"
                frmOptimFROG.ShowDialog()
            Case "tta"

            Case "speex"
                frmSpeex.ShowDialog()

            Case Else
                frmLibavcAudio.ShowDialog()

        End Select

    End Sub

    ''' <summary>
    ''' Only the "mpeg_menc" format has a muxer dialog; for any other format the click does nothing.
    ''' </summary>
    Private Sub cmdMuxerConfig_Click(sender As System.Object, e As System.EventArgs) Handles cmdMuxerConfig.Click

        Select Case modMain.SelectedFileFormat
            Case "mpeg_menc"
                frmMPEGMuxer.ShowDialog()
        End Select

    End Sub

    Private Sub cmdAF_Click(sender As System.Object, e As System.EventArgs) Handles cmdAF.Click

        frmAF.ShowDialog()

    End Sub

    Private Sub cmdVF_Click(sender As System.Object, e As System.EventArgs) Handles cmdVF.Click

        frmVF.ShowDialog()

    End Sub

    Private Sub cmdSubConfig_Click(sender As System.Object, e As System.EventArgs) Handles cmdSubConfig.Click

        ' The dialog depends on the video encoder, not the codec: ffmpeg2theora gets the embed
        ' dialog, mencoder the render dialog, and any other encoder gets nothing.
        If modMain.VideoEncoder.Name = modMain.FF2TheoraEnc.Name Then
            frmSubEmbed.ShowDialog()
        ElseIf VideoEncoder.Name = modMain.MEnc.Name Then
            frmSubRender.ShowDialog()
        End If

    End Sub

    Private Sub chkUseAvisynth_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUseAvisynth.CheckedChanged

        ' Both filter checks run again after the toggle, so the audio and video filter buttons are
        ' recomputed from the current codec selections.
        cmdAvisynthOptions.Enabled = chkUseAvisynth.Checked
        EncoderFilters_CheckState_Audio()
        EncoderFilters_CheckState_Video()

    End Sub

    Private Sub cmdAvisynthOptions_Click(sender As System.Object, e As System.EventArgs) Handles cmdAvisynthOptions.Click

        frmAvisynth.ShowDialog()

    End Sub

    Private Sub chkTargetSize_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkTargetSize.CheckedChanged

        numTargetSize.Enabled = chkTargetSize.Checked

    End Sub

    ''' <summary>
    ''' Audio filters are meaningless when audio is dropped or stream-copied, so the button is off
    ''' for "disable" and "copy" and on for every other codec.
    ''' </summary>
    Public Sub EncoderFilters_CheckState_Audio()

        Select Case modMain.SelectedAudioCodec

            Case "disable", "copy"
                cmdAF.Enabled = False

            Case Else
                cmdAF.Enabled = True

        End Select

    End Sub

    ''' <summary>
    ''' Video filters are off for "disable" and "copy" and always on for "dnxhd". For any other
    ''' codec the button depends on the encoder, and only the four listed encoder names enable it.
    ''' </summary>
    Public Sub EncoderFilters_CheckState_Video()

        Select Case modMain.SelectedVideoCodec

            Case "disable", "copy"
                cmdVF.Enabled = False
            Case "dnxhd"
                cmdVF.Enabled = True
            Case Else

                Select Case modMain.VideoEncoder.Name
                    Case "ffmpeg", "mencoder", "ffmpeg2theora", "x264"
                        cmdVF.Enabled = True
                    Case Else
                        cmdVF.Enabled = False
                End Select

        End Select


    End Sub

    ''' <summary>
    ''' Builds the avs2yuv command that decodes the job's input to a pipe. inFile already starts
    ''' with a space and the executable part ends with one, so for example exe C:\a.exe and input
    ''' x.avs give "C:\a.exe"  "x.avs" -o - with two spaces; the final "-" sends the output to
    ''' standard output.
    ''' </summary>
    Function Avs2Yuv_Decode_Video_to_Pipe(ByRef j As Job) As String

        Dim Output As String = ""

        Dim inFile As String = " """ & j.InputFile.FullPath & """"

        Output &= """" & modMain.Avs2YuvEnc.ExePath & """ "
        Output &= inFile
        Output &= " -o -"

        Return Output

    End Function

    ''' <summary>
    ''' Same pattern for the wavi decoder: its quoted path, the quoted input and "-" for standard
    ''' output. RawPCM appends "/R".
    ''' </summary>
    Function Wavi_Decode_Audio_to_Pipe(ByRef j As Job, ByVal RawPCM As Boolean) As String

        Dim Output As String = ""

        Dim inFile As String = " """ & j.InputFile.FullPath & """"

        Output &= """" & WaviEnc.ExePath & """"
        Output &= inFile
        Output &= " -"

        If RawPCM Then
            Output &= " /R"
        End If

        Return Output

    End Function

#End Region

#Region " Options_FFmpeg "

    ''' <summary>
    ''' Assembles a full ffmpeg encode command for one pass. The order matters: the source options
    ''' (-ss, -t, -r) are placed before the first -i so they apply to that input, and -y overwrites
    ''' the target without asking. In the first pass of a two-pass encode the output goes to NUL, so
    ''' only the pass's side effects remain, and the audio part emits -an.
    ''' </summary>
    Function FFmpegOptions(ByRef j As Job, PassNumber As Integer) As String

        Dim Options As String = ""

        Dim inFile As String = " """ & j.InputFile.FullPath & """"
        Dim outFile As String = " """ & j.TargetFile.FullPath & """"

        If IsTwoPass() And PassNumber = 1 Then outFile = " NUL"

        Options &= """" & modMain.FFmpegEncoder.ExePath & """"
        Options &= FFmpegOptions_Source(j)
        Options &= " -i" & inFile
        ' A separate audio file is input 1, which FFmpegOptions_Audio maps.
        If j.SelectedAudioFile IsNot Nothing Then Options &= " -i """ & j.SelectedAudioFile.FullPath & """"
        Options &= FFmpegOptions_Format(j)
        Options &= " -copyinkf"
        Options &= FFmpegOptions_Video(j, PassNumber)
        Options &= FFmpegOptions_Audio(j, PassNumber)
        Options &= " -y" & outFile

        ' The command starts with a quote, so Trim in practice strips only trailing spaces.
        Return Options.Trim
    End Function

    ''' <summary>
    ''' Maps the selected file format to an ffmpeg muxer name. For "pcm" the muxer comes from the
    ''' PCM dialog's codec name with "pcm_" removed, so "pcm_s16le" becomes " -f s16le". Any
    ''' unlisted format is passed through unchanged.
    ''' </summary>
    Function FFmpegOptions_Format(ByRef j As Job) As String

        Dim str As String = ""

        Select Case modMain.SelectedFileFormat
            Case "wma", "wmv"
                str &= " -f asf"
            Case "m4a", "mp4a"
                str &= " -f ipod"
            Case "mkv", "mka"
                str &= " -f matroska"
            Case "oga", "ogv", "ogg"
                str &= " -f ogg"
            Case "pcm"
                str &= " -f " & frmPCM.CodecName.Replace("pcm_", "")
            Case Else
                str &= " -f " & modMain.SelectedFileFormat
        End Select

        Return str

    End Function

    ''' <summary>
    ''' VB's And binds tighter than Or, so this reads as (two-pass and pass 1) or audio disabled;
    ''' either case drops audio with -an. Audio filters are added only on the encoding branch, never
    ''' for copy or -an.
    ''' </summary>
    Function FFmpegOptions_Audio(ByRef j As Job, PassNumber As Integer) As String

        Dim s As String = ""

        If IsTwoPass() And PassNumber = 1 Or
            SelectedAudioCodec = "disable" Then

            s &= " -an"

        ElseIf SelectedAudioCodec = "copy" Then

            s &= " -acodec copy"

        Else

            Select Case SelectedAudioCodec
                Case "pcm"
                    s &= " -acodec " & frmPCM.CodecName
                Case "amr"
                    s &= " -acodec " & frmAMR.CodecName
                    s &= frmAMR.FFmpegOptions()

                Case "libmp3lame"
                    s &= " -acodec " & modMain.SelectedAudioCodec
                    s &= frmLibmp3lame.FFmpegOptions()

                ' These codecs share the generic libavcodec audio dialog's options; the "flac"
                ' group below gets only the codec name.
                Case "aac", "libfaac", "mp2",
                     "vorbis", "wmav1", "wmav2",
                     "ac3", "sonic", "g726",
                     "libgsm", "libgsm_ms"

                    s &= " -acodec " & modMain.SelectedAudioCodec
                    s &= frmLibavcAudio.FFmpegOptions

                Case "flac",
                      "alac", "sonicls", "libvorbis"

                    s &= " -acodec " & modMain.SelectedAudioCodec

            End Select

            If j.OutputContainsAudio Then s &= frmAF.FFmpegOptions(j)

        End If

        ' The map block runs whatever the codec branch chose. Avisynth inputs carry audio as
        ' stream 1 of input 0; otherwise the chosen source stream is used, or stream 0 of the
        ' separate audio file added as input 1 in FFmpegOptions.
        If j.OutputContainsAudio Then

            If j.UseAVS Or j.IsAVS Then

                s &= " -map 0:1"

            ElseIf j.SelectedAudioStream IsNot Nothing Then

                s &= " -map 0:" & j.SelectedAudioStream.StreamIndex.ToString

            ElseIf j.SelectedAudioFile IsNot Nothing Then

                s &= " -map 1:0"

            End If

        End If

        Return s

    End Function

    ''' <summary>
    ''' Emits -vn or copy for those two codecs. For every other codec it emits the encoder name
    ''' first and then that codec's dialog options. Dirac takes its encoder name from its dialog,
    ''' and vp8 is encoded with libvpx.
    ''' </summary>
    Function FFmpegOptions_Video(ByRef j As Job, PassNumber As Integer) As String

        Dim s As String = ""

        Select Case SelectedVideoCodec

            Case "disable"

                s &= " -vn"

            Case "copy"

                s &= " -vcodec copy"

            Case Else

                Select Case modMain.SelectedVideoCodec
                    Case "dirac"
                        s &= " -vcodec " & frmDirac.GetCodecName
                    Case "vp8"
                        s &= " -vcodec libvpx"
                    Case Else
                        s &= " -vcodec " & modMain.SelectedVideoCodec
                End Select

                Select Case modMain.SelectedVideoCodec
                    Case "libx264"
                        s &= frmLibx264.FFmpegOptions(PassNumber)
                    Case "libxvid"
                        s &= frmLibxvid.FFmpegOptions(j, PassNumber)
                    Case "vp8"
                        s &= frmVP8.FFmpegOptions(j, PassNumber)
                    Case "h261", "h263", "h263p", "mpeg1video", "mpeg2video", "mpeg4", "msmpeg4", "msmpeg4v1", "msmpeg4v2", "rv10", "rv20", "wmv1", "wmv2", "flv"
                        s &= frmLibavcVideo.FFmpegOptions(j, PassNumber)
                    Case "snow"
                        ' Snow's options depend only on whether this is the first pass, passed as
                        ' a Boolean.
                        s &= frmSnow.getFFmpegOptions(PassNumber = 1)
                    Case "ffv1"
                        s &= frmFFv1.getFFmpegOptions
                    Case "ffvhuff"
                        s &= frmFFvHuff.getFFmpegOptions
                    Case "huffyuv"
                        s &= frmHuffYUV.getFFmpegOptions
                    Case "ljpeg", "jpegls"
                        s &= frmLJPEG.getFFmpegOptions
                    Case "dnxhd"
                        s &= frmDNxHD.getFFmpegOptions
                    Case "dirac"
                        s += frmDirac.getFFmpegOptions
                    Case "libtheora"
                        s &= frmTheora.getFFmpegOptions(j, PassNumber)
                End Select

                ' Video filters apply only to re-encoding; they are never added for copy or -vn.
                If j.OutputContainsVideo Then s &= frmVF.FFmpegOptions(j)

        End Select

        If j.OutputContainsVideo Then

            ' Avisynth inputs expose video as stream 0. Otherwise SelectedVideoStream must be set
            ' whenever the output contains video, since its index is read here without a check.
            If j.UseAVS Or j.IsAVS Then
                s &= " -map 0:0"
            Else
                s &= " -map 0:" & j.SelectedVideoStream.StreamIndex.ToString
            End If

            ' A -vtag is added only for the three codec families whose dialogs expose a FourCC,
            ' and only when that FourCC is not empty.
            Select Case modMain.SelectedVideoCodec
                Case "libx264"
                    If frmLibx264.FourCC <> "" Then s &= " -vtag " & frmLibx264.FourCC
                Case "libxvid"
                    If frmLibxvid.FourCC <> "" Then s &= " -vtag " & frmLibxvid.FourCC
                Case "h261", "h263", "h263p", "mpeg1video", "mpeg2video", "mpeg4", "msmpeg4", "msmpeg4v1", "msmpeg4v2", "rv10", "rv20", "wmv1", "wmv2", "flv"
                    If frmLibavcVideo.FourCC <> "" Then s &= " -vtag " & frmLibavcVideo.FourCC
            End Select

        End If

        Return s

    End Function

    ''' <summary>
    ''' StartPoint and EndPoint are in milliseconds and are converted to seconds, so start 90500 and
    ''' end 150500 give " -ss 90.5 -t 60". Trimming is skipped for Avisynth jobs. A ForcedInputFPS
    ''' of 0 means no forced rate.
    ''' </summary>
    Function FFmpegOptions_Source(ByRef j As Job) As String

        Dim s As String = ""

        If j.PartialEncoding And Not j.UseAVS Then
            s &= " -ss " & (j.StartPoint / 1000.0).ToString
            s &= " -t " & ((j.EndPoint - j.StartPoint) / 1000.0).ToString
        End If

        If j.ForcedInputFPS <> 0 Then
            s &= " -r " & j.ForcedInputFPS.ToString
        End If

        Return s

    End Function

    ''' <summary>
    ''' Decodes the job's audio to standard output as 16-bit little-endian PCM, either raw (s16le)
    ''' or wrapped in WAV. It applies the same source trimming and audio filters as a normal encode,
    ''' and -vn keeps video out of the pipe.
    ''' </summary>
    Function FFmpegOptions_Decode_Audio_to_Pipe(ByRef j As Job, ByVal rawPCM As Boolean) As String

        Dim s As String = ""

        Dim inFile As String = """" & j.InputFile.FullPath & """"
        ' A separate audio file takes the place of the source's own audio.
        If j.SelectedAudioFile IsNot Nothing Then inFile = """" & j.SelectedAudioFile.FullPath & """"

        s &= """" & modMain.FFmpegEncoder.ExePath & """"
        s &= FFmpegOptions_Source(j)
        s &= " -i " & inFile
        s &= frmAF.FFmpegOptions(j)

        If rawPCM Then
            s &= " -f s16le"

        Else
            s &= " -f wav"

        End If

        ' A map is added only when the source has more than one audio stream and none of them is
        ' replaced by an audio file, and then SelectedAudioStream must be set. With a single
        ' stream, ffmpeg picks it itself.
        If j.InputFile.Audio.Count > 1 And j.SelectedAudioFile Is Nothing Then
            s &= " -map 0:" & j.SelectedAudioStream.StreamIndex.ToString
        End If

        s &= " -acodec pcm_s16le"
        s &= " -vn -y -"


        Return s

    End Function

    ''' <summary>
    ''' Dumps one audio stream from the job's SourceFile rather than its InputFile, with no trimming
    ''' or filters. An ".avs" source always maps 0:1 and ignores streamIndex; other sources map the
    ''' given index.
    ''' </summary>
    Function FFmpegOptions_DumpAudioStream_to_Pipe(ByRef j As Job, streamIndex As Integer, ByVal rawPCM As Boolean) As String

        Dim s As String = ""
        Dim inFile As String = """" & j.SourceFile.FullPath & """"

        s &= """" & modMain.FFmpegEncoder.ExePath & """"
        s &= " -i " & inFile

        If rawPCM Then
            s &= " -f s16le"
        Else
            s &= " -f wav"
        End If

        If j.SourceFile.Extension = ".avs" Then
            s &= " -map 0:1"
        Else
            s &= " -map 0:" & streamIndex.ToString
        End If
        s &= " -acodec pcm_s16le"
        s &= " -vn -y -"

        Return s

    End Function

#End Region

End Class
