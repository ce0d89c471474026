' Picks default audio and video codecs in the form's combo boxes, based on the selected encoder's
' name and the selected container format, and enables or disables the audio and video option
' panels for each encoder. SelectDefaultAudioCodec and SelectDefaultVideoCodec turn those names
' into short keys. select_AudioCodec and select_VideoCodec then look the keys up in the
' AudioCodecs and VideoCodecs tables. The encoder name is checked first, and the container format
' decides only when the encoder gives no answer. InitializeEncoder rebuilds the format list and
' notifies each codec option form before it sets the panel states.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pVideo and pAudio hold the video and audio option controls, and InitializeEncoder switches
    ''' their Enabled state per encoder; disabling a panel also disables the controls it contains.
    ''' </summary>
    Friend WithEvents pVideo As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pAudio As System.Windows.Forms.FlowLayoutPanel

    ''' <summary>
    ''' Every encoder case here ends with Exit Sub, so the format block below runs only for encoders
    ''' not listed, or for mencoder with a format outside its list. For example, mencoder with "avi"
    ''' falls through and gets libmp3lame.
    ''' </summary>
    Public Sub SelectDefaultAudioCodec()
        Select Case SelectedEncoder.Name
            Case "x264", "xvid_encraw", "avs2avi", "ivfenc"
                select_AudioCodec("disable")
                Exit Sub

            Case "ffmpeg2theora", "oggenc"
                select_AudioCodec("libvorbis")
                Exit Sub

            Case "mencoder"
                ' For mencoder, "mkv" and "mka" get libfaac here, although the format block below
                ' would pick libmp3lame for them.
                Select Case SelectedFileFormat
                    Case "3g2", "3gp", "mov", "mp4", "m4a", "mp4a", "ipod", "psp", "adts", "mkv", "mka"
                        select_AudioCodec("libfaac")
                        Exit Sub
                End Select

            Case "lame"
                select_AudioCodec("libmp3lame")
                Exit Sub

            Case "faac"
                select_AudioCodec("libfaac")
                Exit Sub

            Case "nero_aac"
                select_AudioCodec("nero_aac")
                Exit Sub

            Case "wavpack"
                select_AudioCodec("wv")
                Exit Sub

            Case "flac"
                select_AudioCodec("flac")
                Exit Sub

            Case "mpc"
                select_AudioCodec("mpc")
                Exit Sub

            Case "ape"
                select_AudioCodec("ape")
                Exit Sub

            Case "ofr"
                select_AudioCodec("ofr")
                Exit Sub

            Case "shorten"
                select_AudioCodec("shorten")
                Exit Sub

            Case "tta"
                select_AudioCodec("tta")
                Exit Sub

            Case "speex"
                select_AudioCodec("speex")
                Exit Sub
        End Select

        ' A format with no case, such as "RoQ", leaves the audio combo on whatever it already
        ' showed.
        Select Case SelectedFileFormat

            Case "ac3", "rm"
                select_AudioCodec("ac3")

            Case "aiff", "au"
                select_AudioCodec("pcm")
                ' The PCM options form's CodecName selects the exact sample layout: big-endian
                ' signed 16-bit for AIFF and AU, while the cases that follow use little-endian
                ' 16-bit, unsigned 8-bit or mu-law.
                frmPCM.CodecName = "pcm_s16be"

            Case "pcm", "gxf", "wav", "dv"
                select_AudioCodec("pcm")
                frmPCM.CodecName = "pcm_s16le"

            Case "voc"
                select_AudioCodec("pcm")
                frmPCM.CodecName = "pcm_u8"

            Case "rtp"
                select_AudioCodec("pcm")
                frmPCM.CodecName = "pcm_mulaw"

            Case "amr"
                select_AudioCodec("amr")

            Case "wv"
                select_AudioCodec("wv")

            Case "flac"
                select_AudioCodec("flac")

            Case "mpc"
                select_AudioCodec("mpc")

            Case "ape"
                select_AudioCodec("ape")

            Case "ofr"
                select_AudioCodec("ofr")

            Case "shorten"
                select_AudioCodec("shorten")

            Case "tta"
                select_AudioCodec("tta")

            Case "speex"
                select_AudioCodec("speex")

            ' For these MP4-family formats, only ffmpeg gets "aac" and "auto" gets nero_aac;
            ' mencoder and every other encoder fall to libfaac.
            Case "3g2", "3gp", "mov", "mp4", "m4a", "mp4a", "ipod", "psp", "adts"
                Select Case SelectedEncoder.Name
                    Case "ffmpeg"
                        select_AudioCodec("aac")
                    Case "auto"
                        select_AudioCodec("nero_aac")
                    Case "mencoder"
                        select_AudioCodec("libfaac")
                    Case Else
                        select_AudioCodec("libfaac")
                End Select

            ' mencoder never reaches this case with "mkv" or "mka", because the encoder block
            ' above already chose libfaac and exited.
            Case "flv", "swf", "avm2", "asf", "avi", "mp3", "nut", "mkv", "mka"
                select_AudioCodec("libmp3lame")

            Case "ffm", "mp2", "mpeg", "mpegts"
                select_AudioCodec("mp2")

            Case "mmf"
                select_AudioCodec("pcm")
                ' "mmf" still uses the "pcm" combo entry, but the PCM form's CodecName is set to
                ' an ADPCM variant.
                frmPCM.CodecName = "adpcm_yamaha"

            Case "oga", "ogg", "ogv", "webm"
                select_AudioCodec("libvorbis")

            Case "wma", "wmv"
                select_AudioCodec("wmav2")

            Case "h261", "h263", "h264", "m4v", "mjpeg", "mpjpeg", "mpeg1video", "mpeg2video", "dirac", "mxf"
                select_AudioCodec("disable")

            ' For raw video output, only mencoder copies the source audio; every other encoder
            ' drops the audio.
            Case "rawvideo"
                Select Case SelectedEncoder.Name
                    Case "mencoder"
                        select_AudioCodec("copy")

                    Case Else
                        select_AudioCodec("disable")

                End Select

            Case "rawaudio"
                select_AudioCodec("copy")

        End Select
    End Sub

    ''' <summary>
    ''' Unlike the audio method, the encoder cases here do not exit early; the format is consulted
    ''' only in Case Else, that is, for encoders without their own case, such as ffmpeg, auto,
    ''' mencoder and ffmpeg2theora.
    ''' </summary>
    Public Sub SelectDefaultVideoCodec()
        Select Case SelectedEncoder.Name
            Case "x264"
                select_VideoCodec("libx264")

            Case "xvid_encraw"
                select_VideoCodec("libxvid")

            Case "ivfenc"
                select_VideoCodec("vp8")

            ' These audio-only encoders get the "disable" video codec, which matches
            ' InitializeEncoder turning pVideo off for the same names.
            Case "lame", "faac", "nero_aac", "oggenc", "wavpack", "flac", "mpc", "ape", "ofr", "shorten", "tta", "speex"
                select_VideoCodec("disable")

            Case "avs2avi"
                select_VideoCodec("vfw")

            Case Else
                Select Case SelectedFileFormat
                    Case "3g2", "3gp", "asf", "avi", "m4v", "nut", "psp"
                        select_VideoCodec("mpeg4")
                    Case "mov", "mp4", "ipod", "h264", "rawvideo"
                        select_VideoCodec("libx264")
                    Case "mkv"
                        select_VideoCodec("libx264")

                    Case "flv", "swf", "avm2"
                        select_VideoCodec("flv")

                    Case "RoQ"
                        select_VideoCodec("roqvideo")

                    Case "mpeg1video", "ffm"
                        select_VideoCodec("mpeg1video")

                    Case "mpeg2video", "gxf", "mpeg", "mpegts"
                        select_VideoCodec("mpeg2video")

                    Case "ogv"
                        select_VideoCodec("libtheora")

                    Case "h261"
                        select_VideoCodec("h261")

                    Case "h263"
                        select_VideoCodec("h263")

                    Case "mjpeg", "mpjpeg"
                        select_VideoCodec("mjpeg")

                    Case "rm"
                        select_VideoCodec("rv20")

                    Case "wmv"
                        select_VideoCodec("wmv2")

                    Case "webm"
                        select_VideoCodec("vp8")

                    Case "dv"
                        select_VideoCodec("dvvideo")

                    Case "dirac"
                        select_VideoCodec("dirac")

                    Case "mxf"
                        select_VideoCodec("dnxhd")

                    ' Audio-only containers turn video off, while "rawaudio" below selects "copy"
                    ' for video as well as for audio.
                    Case "ac3", "adts", "aiff", "amr", "au", "flac", "oga", "ogg", "mp2", "mp3", "m4a", "mp4a", "mka", "wma", "mmf", "rtp", "voc", "wav", "wv", "mpc", "ape", "ofr", "shorten", "tta", "speex"
                        select_VideoCodec("disable")


                    Case "rawaudio"
                        select_VideoCodec("copy")

                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Callers pass a short format key such as "mp4", and the combo is set to the object that
    ''' FileFormats stores under that key.
    ''' </summary>
    Public Sub select_FileFormat(ByVal format As String)
        cmbContainer.SelectedItem = FileFormats(format)
    End Sub

    ''' <summary>
    ''' The codec key is resolved through AudioCodecs, so every key used by SelectDefaultAudioCodec
    ''' must be an entry in that table.
    ''' </summary>
    Public Sub select_AudioCodec(ByVal codec As String)
        cmbAudioCodec.SelectedItem = AudioCodecs(codec)
    End Sub

    ''' <summary>
    ''' The codec key is resolved through VideoCodecs, so every key used by SelectDefaultVideoCodec
    ''' must be an entry in that table.
    ''' </summary>
    Public Sub select_VideoCodec(ByVal codec As String)
        cmbVideoCodec.SelectedItem = VideoCodecs(codec)
    End Sub

    ''' <summary>
    ''' The format list is rebuilt first, and each option form is notified, before the panel states
    ''' are set at the end.
    ''' </summary>
    Public Sub InitializeEncoder()
        AddFormats()

        ' Each codec option form is told that the encoder changed, so it can adjust to the newly
        ' selected encoder.
        frmLibfaac.EncoderChanged()
        frmLibmp3lame.EncoderChanged()
        frmLibvorbis.EncoderChanged()
        frmLibavcVideo.EncoderChanged()
        frmLibx264.EncoderChanged()
        frmLibxvid.EncoderChanged()
        frmTheora.EncoderChanged()

        frmAF.initEncoder()
        frmVF.initEncoder()

        ' Encoders with no case here leave pAudio and pVideo as the previous
        ' encoder set them. The x264 group disables the audio panel, which matches the "disable"
        ' audio codec chosen for those encoders.
        Select Case SelectedEncoder.Name
            ' ffmpeg, auto, mencoder and ffmpeg2theora handle both streams, so both panels stay
            ' usable; the two cases give the same result.
            Case "ffmpeg", "auto"
                pAudio.Enabled = True
                pVideo.Enabled = True

            Case "mencoder", "ffmpeg2theora"
                pAudio.Enabled = True
                pVideo.Enabled = True

            Case "x264", "xvid_encraw", "avs2avi", "ivfenc"
                pAudio.Enabled = False
                pVideo.Enabled = True

            ' Audio-only encoders grey out the video panel, in line with the "disable" video codec
            ' that SelectDefaultVideoCodec picks for the same encoders.
            Case "lame", "faac", "nero_aac", "wavpack", "oggenc", "flac", "mpc", "ape", "ofr", "shorten", "tta", "speex"
                pAudio.Enabled = True
                pVideo.Enabled = False

        End Select
    End Sub
End Class
