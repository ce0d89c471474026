Imports FFCoder.modClasses
Imports System.Text.RegularExpressions

Public Module modAutomatic

    ''' <summary>
    ''' Automatic wraps an encoder executable under the short name "auto" and fills the base class's
    ''' format and codec lists. It has no Execute override or output handlers of its own, so runs go
    ''' through Encoder's Execute.
    ''' </summary>
    Public Class Automatic
        Inherits Encoder
        Public version As String = ""
        Private ShortName As String

        Public Sub New()
            ' Both constructors call Initialize right after the base constructor, so the lists are
            ' filled before a caller can read them.
            MyBase.New("auto", "ffmpeg.exe")
            Me.Initialize()
        End Sub
        Public Sub New(ByVal EncExePath As String)
            ' This overload passes the caller's path as the second base argument, the position
            ' where the parameterless constructor passes "ffmpeg.exe". The APE class instead keeps
            ' its executable name and adds the path as a third argument.
            MyBase.New("auto", EncExePath)
            Me.Initialize()
        End Sub
        ''' <summary>
        ''' Initialize only appends to the lists and never clears them first, so each list ends up
        ''' with whatever it held before plus these entries.
        ''' </summary>
        Public Sub Initialize()
            ' Every progress pattern is empty, and an empty pattern matches any line with an empty
            ' result, so no progress field is read from this encoder's output.
            exp_progress_percent = New Regex("")
            exp_position = New Regex("")
            exp_frames = New Regex("")
            exp_fps = New Regex("")
            exp_bitrate = New Regex("")
            exp_bitrate_audio = New Regex("")
            exp_bitrate_video = New Regex("")
            exp_file_size = New Regex("")
            exp_file_size_estimated = New Regex("")
            ' Unlike APE, whose ETA pattern looks for "seconds remaining", the ETA pattern here is
            ' empty as well.
            exp_eta = New Regex("")

            ' Names are plain strings with no leading dot.
            With m_VideoFileFormats
                .Add("3g2")
                .Add("3gp")
                .Add("asf")
                .Add("avi")
                .Add("avm2")
                .Add("dirac")
                .Add("dv")
                .Add("ffm")
                .Add("flv")
                .Add("gxf")
                .Add("ipod")
                .Add("mkv")
                .Add("mov")
                .Add("mp4")
                .Add("mpeg")
                .Add("mpegts")
                .Add("nut")
                .Add("ogv")
                .Add("psp")
                .Add("rawvideo")
                .Add("rm")
                .Add("swf")
                .Add("webm")
                .Add("wmv")
            End With
            'OUTPUT AUDIO format
            With m_AudioFileFormats
                .Add("ac3")
                .Add("aiff")
                .Add("amr")
                .Add("au")
                .Add("flac")
                .Add("mka")
                .Add("mmf")
                .Add("mpc")
                ' The APE encoder registers this same name as its only audio format and its only
                ' audio codec, so "ape" appears in both encoders' lists.
                .Add("ape")
                .Add("ofr")
                .Add("speex")
                .Add("mp2")
                .Add("mp3")
                .Add("m4a")
                .Add("mp4a")
                .Add("oga")
                .Add("ogg")
                .Add("rtp")
                .Add("voc")
                .Add("wav")
                .Add("wma")
                .Add("wv")
            End With
            'AUDIO CODECS
            With m_AudioCodecs
                ' "disable" and "copy" lead the audio list too, in the same order as the video
                ' list.
                .Add("disable")
                .Add("copy")
                .Add("nero_aac")
                .Add("ac3")
                .Add("alac")
                .Add("amr")
                .Add("flac")
                .Add("g726")
                .Add("libgsm_ms")
                .Add("mp2")
                .Add("mpc")
                .Add("ape")
                .Add("ofr")
                .Add("speex")
                ' Entries here are encoder names such as "libmp3lame" and "libvorbis", while the
                ' file format list above uses container names such as "mp3" and "ogg" for the same
                ' kinds of output.
                .Add("libmp3lame")
                .Add("pcm")
                .Add("sonic")
                .Add("sonicls")
                .Add("libvorbis")
                .Add("wmav1")
                .Add("wmav2")
                .Add("wv")
            End With
            'VIDEO CODECS
            With m_VideoCodecs
                '1 for audio only
                .Add("disable")
                '2 for stream copy
                .Add("copy")
                ' Real codec names start at the third position, after the two control entries
                ' "disable" and "copy".
                .Add("asv1")
                .Add("asv2")
                .Add("dirac")
                .Add("dnxhd")
                .Add("dvvideo")
                .Add("ffv1")
                .Add("ffvhuff")
                .Add("flashsv")
                .Add("flv")
                .Add("huffyuv")
                .Add("jpegls")
                .Add("h261")
                .Add("h263")
                .Add("h263p")
                .Add("libx264") 'GPL only
                .Add("mjpeg")
                .Add("mpeg1video")
                .Add("mpeg2video")
                .Add("mpeg4")
                .Add("msmpeg4v2")
                .Add("msmpeg4")
                .Add("qtrle")
                .Add("rv10")
                .Add("rv20")
                .Add("svq1")
                .Add("snow")
                .Add("libtheora")
                .Add("wmv1")
                .Add("wmv2")
                .Add("libxvid")
                .Add("vp8")
                .Add("vfw")
            End With
        End Sub
    End Class

End Module
