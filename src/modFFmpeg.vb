' Drives the ffmpeg executable through the shared Encoder base. The constructors fill in the
' tool's names, its supported formats and codecs, and the regular expressions for its progress
' output. Each job method builds an ffmpeg argument string and hands it to Execute. Execute routes
' standard error to ErrorDataReceived unless the caller supplies a handler of its own.
' ErrorDataReceived sorts each stderr line into either the current status line or the growing log,
' and the Status_ properties reformat values taken from that output. The FormatOption and
' Extension helpers map file extensions and audio codec names to ffmpeg -f switches and file
' extensions for building commands.
Imports System
Imports System.Runtime.InteropServices
Imports System.Xml.XPath
Imports System.Text
Imports System.IO
Imports System.Text.RegularExpressions

Public Module modFFmpeg

    Private Declare Function GetInputState Lib "user32" () As Integer

    Public Class FFmpeg
        Inherits Encoder
        Private strCmd As String

        ''' <summary>
        ''' Initialize runs after the base constructor, so every instance gets its lists and
        ''' patterns filled.
        ''' </summary>
        Public Sub New()
            MyBase.New("ffmpeg", "ffmpeg.exe")
            Call Initialize()
        End Sub

        ''' <summary>
        ''' Same as the parameterless form, but passes an explicit executable path to the base.
        ''' </summary>
        Public Sub New(ByVal EncExePath As String)
            MyBase.New("ffmpeg", "ffmpeg.exe", EncExePath)
            Call Initialize()
        End Sub

        ''' <summary>
        ''' The lists are appended to and never cleared, so calling this again on the same instance
        ''' repeats every entry.
        ''' </summary>
        Public Sub Initialize()
            m_FullName = "FFmpeg"
            m_IsCritical = True
            m_Description = "Almost everything"
            m_DownloadLink = ""

            ' An empty pattern matches at the start of any line but captures no group.
            exp_progress_percent = New Regex("")
            ' Captures only the whole-seconds part of the clock: "time=00:01:23.45" yields
            ' "00:01:23", and "time=83.45" yields "83", because the fraction is matched but not
            ' captured.
            exp_position = New Regex("time=([ 0-9:]+)[.]?[0-9]*")
            exp_frames = New Regex("frame=([ 0-9]+)")
            exp_fps = New Regex("fps=([ 0-9]+)[.]?[0-9]*")
            ' Captures the integer part of the bitrate before "kbits", so "bitrate= 512.3kbits/s"
            ' yields " 512" with its leading space.
            exp_bitrate = New Regex("bitrate=([ 0-9]+)[.]?[0-9]*kbits")
            exp_bitrate_audio = New Regex("")
            exp_bitrate_video = New Regex("")
            ' The size is captured in kB, e.g. "size=    1024kB" yields "    1024", which
            ' Status_FileSize later scales.
            exp_file_size = New Regex("size=([ 0-9]+)[.]?[0-9]*kB")
            exp_file_size_estimated = New Regex("")
            exp_eta = New Regex("")

            ' Some entries, such as ipod, psp and mpegts, are ffmpeg muxer names rather than file
            ' extensions.
            With m_VideoFileFormats
                .Add("3g2")
                .Add("3gp")
                .Add("asf")
                .Add("avi")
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
                .Add("avm2")
                .Add("webm")
                .Add("wmv")
            End With

            With m_AudioFileFormats
                .Add("ac3")
                .Add("aiff")
                .Add("amr")
                .Add("au")
                .Add("flac")
                .Add("mka")
                .Add("mmf")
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
            End With

            ' "disable" and "copy" head both codec lists alongside the real encoders; "copy" is
            ' ffmpeg's keyword for passing a stream through without re-encoding it.
            With m_AudioCodecs
                .Add("disable")
                .Add("copy")
                .Add("aac")
                .Add("libfaac")
                .Add("ac3")
                .Add("alac")
                .Add("amr")
                .Add("flac")
                .Add("g726")
                .Add("libgsm_ms")
                .Add("mp2")
                .Add("libmp3lame")
                .Add("pcm")
                .Add("sonic")
                .Add("sonicls")
                .Add("libvorbis")
                .Add("wmav1")
                .Add("wmav2")
            End With

            With m_VideoCodecs
                .Add("disable")
                .Add("copy")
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
                .Add("libx264")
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
                .Add("rawvideo")
                .Add("vp8")
                .Add("wmv1")
                .Add("wmv2")
                .Add("libxvid")
            End With
        End Sub

        ''' <summary>
        ''' Each two-pass statistics file name is passed to deleteFile in turn, whether or not that
        ''' pass mode was used, and only ParentFolder is searched.
        ''' </summary>
        Public Sub RemoveTempFiles()
            Dim strDeleteFile As String

            strDeleteFile = Path.Combine(ParentFolder, "x264_2pass.log")
            Call deleteFile(strDeleteFile)

            strDeleteFile = Path.Combine(ParentFolder, "x264_2pass.log.temp")
            Call deleteFile(strDeleteFile)

            strDeleteFile = Path.Combine(ParentFolder, "ffmpeg2pass-0.log")
            Call deleteFile(strDeleteFile)

            strDeleteFile = Path.Combine(ParentFolder, "ffmpeg2pass-0.log.mbtree")
            Call deleteFile(strDeleteFile)

            strDeleteFile = Path.Combine(ParentFolder, "ffmpeg2pass-1.log")
            Call deleteFile(strDeleteFile)

            strDeleteFile = Path.Combine(ParentFolder, "ffmpeg2pass-2.log")
            Call deleteFile(strDeleteFile)

            strDeleteFile = Path.Combine(ParentFolder, "divx2pass.log")
            Call deleteFile(strDeleteFile)

            strDeleteFile = Path.Combine(ParentFolder, "divx2pass.log.temp")
            Call deleteFile(strDeleteFile)
        End Sub
        ''' <summary>
        ''' ffmpeg writes its progress and messages to standard error, so ErrorDataReceived is
        ''' supplied when no stderr handler is given. A caller-supplied stderr handler replaces it
        ''' entirely, and then status and log are not updated here.
        ''' </summary>
        Public Overloads Overrides Sub Execute( _
                                ByVal Commandline As String, _
                                ByVal CMDScriptMode As Boolean, _
                                Optional ByRef OnExitHandler As EventHandler = Nothing, _
                                Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, _
                                Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)

            If StdErrLineHandler Is Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, AddressOf ErrorDataReceived)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            End If
        End Sub

        ''' <summary>
        ''' Progress lines containing "time=" become the current status without growing the log.
        ''' Lines containing "Processed" are dropped completely, and any other line is appended to
        ''' m_Log after a newline.
        ''' </summary>
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
            ' Null data arrives when the stream closes; empty lines are skipped as well.
            If Not String.IsNullOrEmpty(e.Data) Then
                If e.Data.Contains("time=") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                ElseIf Not e.Data.Contains("Processed") Then
                    m_stderrLine = e.Data
                    m_Log = m_Log & vbNewLine & e.Data
                End If
            End If
        End Sub

        ''' <summary>
        ''' Appends a kilobit suffix to the base value, so a base value of " 512" becomes " 512 k".
        ''' </summary>
        Public Overrides ReadOnly Property Status_Bitrate() As String
            Get
                Return MyBase.Status_Bitrate & " k"
            End Get
        End Property

        ''' <summary>
        ''' CLng throws if the base value is empty or not numeric.
        ''' </summary>
        Public Overrides ReadOnly Property Status_FileSize() As String
            Get
                ' The size is read in kB and scaled to bytes, so 1024 becomes 1,024,000.
                Return FormatFileSize(CLng(MyBase.Status_FileSize) * 1000)
            End Get
        End Property

        ''' <summary>
        ''' Builds "&lt;source options&gt; -i "&lt;source&gt;" &lt;target options&gt; -y
        ''' "&lt;target&gt;"". Options before -i apply to the input, and those after it apply to the
        ''' output. The -y switch overwrites an existing target without prompting. If SourceOptions
        ''' is empty, the string starts with a space, which the final Trim removes.
        ''' </summary>
        Public Sub EncodeFile(ByVal Source As String, ByVal SourceOptions As String, ByVal Target As String, ByVal TargetOptions As String, Optional ByRef StatusLabel As System.Windows.Forms.Label = Nothing)
            Dim strCommand As String = ""
            strCommand = SourceOptions.Trim & " -i " & Chr(34) & Source & Chr(34) & " " & TargetOptions.Trim & " -y " & Chr(34) & Target & Chr(34)
            Call Execute(strCommand.Trim, False)
        End Sub

        ''' <summary>
        ''' Copies the audio and video streams unchanged between two positions given in
        ''' milliseconds. -t takes a length, not an end point, so StartTime 60000 and EndTime 90000
        ''' give a 30000 ms span starting at the 60000 ms mark.
        ''' </summary>
        Public Sub SplitFile(ByVal Source As String, ByVal Target As String, ByVal StartTime As Long, ByVal EndTime As Long, Optional ByRef StatusLabel As System.Windows.Forms.Label = Nothing)
            ' This local variable hides the class field of the same name.
            Dim strCmd As String = ""
            ' -ss comes before -i, so ffmpeg seeks in the input before reading it.
            strCmd = "-ss " & getStringFromMillis(StartTime, True) & " -t " & getStringFromMillis(EndTime - StartTime, True) & " -i " & Chr(34) & Source & Chr(34) & " -acodec copy -vcodec copy -y " & Chr(34) & Target & Chr(34)
            Call Execute(strCmd.Trim, False)
        End Sub

        Public Sub SaveImages(ByVal SourceFile As String, ByVal FrameRate As Double, ByVal Maximum As Integer, ByVal StartPos As String, ByVal EndPos As String, ByVal ImageFormat As String, ByVal ImageSize As String, ByVal BaseName As String, ByVal OutputPath As String, Optional ByRef StatusLabel As System.Windows.Forms.Label = Nothing)
            Dim strCommand As String = ""
            Dim strExtension As String = ""
            ' The extension is the lowercased format, except that "jpg" and "jpeg" both become
            ' ".jpg"; e.g. "PNG" gives ".png".
            Select Case ImageFormat.ToLower
                Case "jpg", "jpeg"
                    strExtension = ".jpg"
                Case Else
                    strExtension = "." & ImageFormat.ToLower
            End Select
            ' -vframes caps how many images are written, -r sets how many are taken per second,
            ' and -s sets their size. The %d in the output name is replaced by the image2 muxer
            ' with a counter starting at 1, so BaseName "shot" gives shot1.jpg, shot2.jpg and so
            ' on in OutputPath. The -t value is getMillisFromString's result divided by 1000.
            strCommand = "-ss " & StartPos & " -t " & (getMillisFromString(StartPos, EndPos) / 1000).ToString & " -i " & Chr(34) & SourceFile & Chr(34) & " -y -f image2 -vframes " & Maximum.ToString("###0.#") & " -r " & FrameRate.ToString & " -s " & ImageSize & " -b 4000 " & Chr(34) & Path.Combine(OutputPath, BaseName) & "%d" & strExtension & Chr(34)
            Call Execute(strCommand, False)
        End Sub

        ''' <summary>
        ''' Extracts one stream as 16-bit little-endian PCM WAV at 44100 Hz stereo, with video
        ''' dropped by -vn. -map 0:N picks stream N of the first input, so StreamIndex counts all of
        ''' that input's streams, not only its audio streams.
        ''' </summary>
        Public Sub SaveWAV(ByVal SourceFile As String, ByVal TargetFile As String, ByVal StreamIndex As Integer, Optional ByRef StatusLabel As System.Windows.Forms.Label = Nothing)
            Dim strCommand As String = ""
            strCommand &= " -i " & Chr(34) & SourceFile & Chr(34)
            strCommand &= " -f wav -acodec pcm_s16le -ar 44100 -ac 2 -vn -map 0:" & StreamIndex
            strCommand &= " -y " & Chr(34) & TargetFile & Chr(34)
            Call Execute(strCommand.Trim, False)
        End Sub

        Public Sub SaveRawCompressedVideo(ByVal SourceFile As String, ByVal TargetFile As String, ByVal StreamIndex As Integer, Optional ByRef StatusLabel As System.Windows.Forms.Label = Nothing)

        End Sub

        ''' <summary>
        ''' The batch file runs the quoted executable with the base's CommandString and then pauses,
        ''' so the console window stays open. Any existing file is overwritten.
        ''' </summary>
        Public Sub SaveBatchScript(ByVal file As String)
            Dim strScript As String = ""
            strScript &= "@ECHO OFF" & vbNewLine
            strScript &= Chr(34) & ExePath & Chr(34) & " " & CommandString & vbNewLine
            strScript &= "PAUSE"
            My.Computer.FileSystem.WriteAllText(file, strScript, False, System.Text.Encoding.ASCII)
        End Sub

        ''' <summary>
        ''' Given an input and no output, ffmpeg prints the input's stream details to standard error
        ''' and exits, and those lines reach m_Log through ErrorDataReceived.
        ''' </summary>
        Public Sub getInfo(ByVal file As String, ByVal OnExitHandler As EventHandler)
            Call Execute("-i " & Chr(34) & file & Chr(34), False, OnExitHandler)
        End Sub

        ''' <summary>
        ''' Returns an -f switch with a leading space, so it can be appended to an options string.
        ''' Path.GetExtension keeps the dot, which the cases include. An unlisted extension returns
        ''' an empty string and leaves the format to ffmpeg. ".aac" is written as MP4, and both
        ''' ".mkv" and ".mka" are written as Matroska.
        ''' </summary>
        Public Function FormatOptionFromFilename(ByVal file As String) As String
            Dim result As String = ""
            Select Case Path.GetExtension(file)
                Case ".asf", ".wmv", ".wma"
                    result &= " -f asf"
                Case ".avi"
                    result &= " -f avi"
                Case ".flv"
                    result &= " -f flv"
                Case ".mkv", ".mka"
                    result &= " -f matroska"
                Case ".mp4"
                    result &= " -f mp4"
                Case ".mov"
                    result &= " -f mov"
                Case ".ogg"
                    result &= " -f ogg"
                Case ".rm"
                    result &= " -f rm"
                Case ".swf"
                    result &= " -f swf"
                Case ".aac"
                    result &= " -f mp4"
                Case ".adts"
                    result &= " -f adts"
                Case ".ac3"
                    result &= " -f ac3"
                Case ".alac"
                    result &= " -f alac"
                Case ".au"
                    result &= " -f au"
                Case ".aiff"
                    result &= " -f aiff"
                Case ".amr"
                    result &= " -f amr"
                Case ".flac"
                    result &= " -f flac"
                Case ".mp2"
                    result &= " -f mp2"
                Case ".mp3"
                    result &= " -f mp3"
                Case ".ogg", ".oga"
                    result &= " -f ogg"
                Case ".voc"
                    result &= " -f voc"
                Case ".wav"
                    result &= " -f wav"
            End Select
            Return result
        End Function

        ''' <summary>
        ''' Known encoders map to their usual container. The listed raw formats are used as their
        ''' own -f name, so "flac" gives " -f flac". Any other name falls back to " -f matroska".
        ''' </summary>
        Public Function FormatOptionFromAudioCodec(ByVal AudioCodec As String) As String
            Dim result As String = ""
            Select Case AudioCodec
                Case "libfaac", "aac", "nero_aac"
                    result &= " -f mp4"
                Case "libvorbis", "vorbis"
                    result &= " -f ogg"
                Case "libmp3lame"
                    result &= " -f mp3"
                Case "wma7", "wma8"
                    result &= " -f asf"
                Case "pcm"
                    result &= " -f wav"
                Case "mp2", "alac", "flac", "amr", "ac3", "aiff", "adts", "au", "mmf"
                    result &= " -f " & AudioCodec
                Case Else
                    result &= " -f matroska"
            End Select
            Return result
        End Function

        ''' <summary>
        ''' Most names match FormatOptionFromAudioCodec, e.g. "libfaac" gives ".mp4". ac3, aiff,
        ''' adts, au and mmf have an -f switch there but no entry here, so they return
        ''' DefaultExtension unchanged.
        ''' </summary>
        Public Function ExtensionFromAudioCodec(ByVal AudioCodec As String, ByVal DefaultExtension As String) As String
            Dim result As String = ""
            Select Case AudioCodec
                Case "libfaac", "aac", "nero_aac"
                    result &= ".mp4"
                Case "libvorbis", "vorbis"
                    result &= ".ogg"
                Case "libmp3lame"
                    result &= ".mp3"
                Case "wma7", "wma8"
                    result &= ".wma"
                Case "pcm"
                    result &= ".wav"
                Case "mp2", "alac", "flac", "amr"
                    result &= "." & AudioCodec
                Case Else
                    result &= DefaultExtension
            End Select
            Return result
        End Function

    End Class

End Module
