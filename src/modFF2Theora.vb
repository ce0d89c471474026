''' <summary>
''' Wraps ffmpeg2theora as an Encoder for Theora video and Vorbis audio in Ogg containers.
''' Initialize sets regular expressions that pull the position, audio and video kbps and remaining
''' time out of status lines, and it registers the file formats and codec names the tool handles.
''' Execute runs the tool through the base class. The handlers put lines that mention position into
''' the status text and log the other lines, and the overridden properties reformat the base class's
''' bitrate and ETA values.
''' </summary>
Public Module modFF2Theora
    Public Class FFmpeg2Theora
        Inherits Encoder
        Private releaseURL As String
        Private version As String

        Public Sub New()
            MyBase.New("ffmpeg2theora", "ffmpeg2theora.exe")
            Initialize()
        End Sub

        Public Sub New(ByVal EncExePath As String)
            MyBase.New("ffmpeg2theora", "ffmpeg2theora.exe", EncExePath)
            Initialize()
        End Sub

        Public Sub Initialize()
            m_FullName = "FFmpeg2Theora"
            m_IsCritical = False
            m_Description = "Encoding OGG Theora video"
            m_DownloadLink = ""
            exp_progress_percent = New Text.RegularExpressions.Regex("")
            ' Each pattern accepts an optional double quote around the key and captures only the
            ' integer part, so "position": 83.4 and position: 83.4 both yield 83.
            exp_position = New Text.RegularExpressions.Regex("[""""]?position[""""]?:[ ]*([0-9]+)[.]?[0-9]*")
            exp_frames = New Text.RegularExpressions.Regex("")
            exp_fps = New Text.RegularExpressions.Regex("")
            exp_bitrate = New Text.RegularExpressions.Regex("")
            exp_bitrate_audio = New Text.RegularExpressions.Regex("[""""]?audio_kbps[""""]?:[ ]*([0-9]+)[.]?[0-9]*")
            exp_bitrate_video = New Text.RegularExpressions.Regex("[""""]?video_kbps[""""]?:[ ]*([0-9]+)[.]?[0-9]*")
            exp_file_size = New Text.RegularExpressions.Regex("")
            exp_file_size_estimated = New Text.RegularExpressions.Regex("")
            exp_eta = New Text.RegularExpressions.Regex("[""""]?remaining[""""]?:[ ]*([0-9]+)[.]?[0-9]*")
            With m_VideoFileFormats
                .Add("ogv")
            End With
            With m_AudioFileFormats
                .Add("oga")
                .Add("ogg")
            End With
            With m_AudioCodecs
                .Add("disable")
                .Add("libvorbis")
            End With
            With m_VideoCodecs
                .Add("disable")
                .Add("libtheora")
            End With

        End Sub

        Public Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As System.EventHandler = Nothing, Optional ByRef StdOutLineHandler As System.Diagnostics.DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As System.Diagnostics.DataReceivedEventHandler = Nothing)
            ' The check is on the stderr handler. When the caller gives one, both caller handlers
            ' are used as passed; when only a stdout handler is given, this class's pair is used
            ' instead.
            If StdErrLineHandler IsNot Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
                Exit Sub
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, AddressOf OutputDataReceived, AddressOf ErrorDataReceived)
            End If


        End Sub

        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Lines with "position" set the status, lines with "frame=" reach an empty branch
                ' and are dropped without being logged, and all other lines are logged.
                If e.Data.Contains("position") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("frame=") Then
                Else
                    m_stderrLine = e.Data
                    m_Log += vbCrLf + e.Data
                End If
            End If
        End Sub

        Public Sub OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                If e.Data.Contains("position") Then
                    m_stdoutLine = e.Data
                    m_StatusLine = e.Data
                Else
                    m_stdoutLine = e.Data
                    m_Log &= vbCrLf & e.Data
                End If
            End If
        End Sub

        Public Overrides ReadOnly Property Status_Bitrate() As String
            Get
                ' Joins the two captured rates as video then audio, so 800 and 128 give "800:128".
                Status_Bitrate = Status_Bitrate_Video & ":" & Status_Bitrate_Audio
            End Get
        End Property


        Public Overrides ReadOnly Property Status_ETA() As String
            Get
                Dim time As New TimeSpan
                ' The base ETA is read as a number of seconds, so 3725 becomes 01:02:05.
                time = TimeSpan.FromSeconds(MyBase.Status_ETA)
                Status_ETA = time.ToString
            End Get
        End Property

        Public Sub SaveBatchScript(ByVal file As String)
            Dim script As String = ""
            script &= "@ECHO OFF" & vbCrLf
            script &= """" & ExePath & """ " & CommandString & vbCrLf
            script &= "PAUSE"
            ' Like the other wrappers, this overwrites the file and writes it as ASCII.
            My.Computer.FileSystem.WriteAllText(file, script, False, System.Text.Encoding.ASCII)
        End Sub


        Public Sub AddTasks(ByVal encodeAudio As Boolean, ByVal encodeVideo As Boolean, ByVal encodeSubs As Boolean)
        End Sub

    End Class
End Module
