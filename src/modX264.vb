' Wraps the x264 command-line encoder on the shared Encoder base. Each constructor passes the tool
' name and executable up, then Initialize fills in the description, the supported formats and
' codecs, and the regular expressions used to parse progress text. Execute attaches
' ErrorDataReceived as the stderr reader when the caller gives no stdout handler. That reader
' sorts each line into the status line or the log. Status_ProgressPercent reads the stored status
' line with those patterns, and SaveBatchScript writes the current command to a batch file.
Imports System.Text.RegularExpressions

Public Module modX264
    Public Class X264
        Inherits Encoder

        Public version As String = ""

        Public Sub New()
            MyBase.New("x264", "x264.exe")
            ' Initialize runs only after the base constructor has stored the tool name and
            ' executable.
            Initialize()
        End Sub

        Public Sub New(ByVal EncExePath As String)
            MyBase.New("x264", "x264.exe", EncExePath)
            Initialize()
        End Sub

        Public Sub Initialize()
            m_FullName = "x264"
            m_IsCritical = False
            m_Description = "Encoding H264 video"
            m_DownloadLink = ""


            ' For "[45.3%]", group 1 is "45"; the decimal part is matched but dropped.
            exp_progress_percent = New Regex("\[([0-9]+)[.]?[0-9]*%\]")
            ' An empty pattern matches anywhere, so readers must test for it, as
            ' Status_ProgressPercent does through ToString.
            exp_position = New Regex("")
            ' For "120/500 frames", group 1 is "120" plus any leading spaces, which callers must
            ' trim.
            exp_frames = New Regex("([ 0-9]+)[/]?[ 0-9]* frames")

            ' For "12.50 fps", only the whole part "12" is captured.
            exp_fps = New Regex("([ 0-9]+)[.]?[0-9]* fps")
            exp_bitrate = New Regex("([ 0-9]+)[.]?[0-9]* kb")
            exp_bitrate_audio = New Regex("")
            exp_bitrate_video = New Regex("")
            exp_file_size = New Regex("")
            exp_file_size_estimated = New Regex("")
            ' For "eta 0:01:23", group 1 is "0:01:23".
            exp_eta = New Regex("eta ([0-9:.]+)")


            With m_VideoFileFormats
                .Add("mkv")
                .Add("mp4")
            End With

            With m_AudioFileFormats
            End With

            With m_AudioCodecs
                .Add("disable")
            End With

            With m_VideoCodecs
                .Add("libx264")
            End With

        End Sub

        Public Overloads Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            If StdOutLineHandler Is Nothing Then
                ' In this branch the caller's stderr handler is replaced by ErrorDataReceived and
                ' never used.
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, New DataReceivedEventHandler(AddressOf ErrorDataReceived))
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            End If
        End Sub

        ''' <summary>
        ''' The order of tests matters: a line holding both "frames" and "frame=" becomes status.
        ''' Lines with "frame=" but not "frames" are dropped entirely.
        ''' </summary>
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                If e.Data.Contains("frames") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("indexing input file") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("frame=") Then
                Else
                    m_stderrLine = e.Data
                    ' Every other line is kept in the log, one per new line.
                    m_Log &= vbNewLine & e.Data
                End If

            End If
        End Sub

        Public Overrides ReadOnly Property Status_Bitrate() As String
            Get
                Return MyBase.Status_Bitrate
            End Get
        End Property

        Private exp_progress_percent_string As String
        Public Overrides ReadOnly Property Status_ProgressPercent() As String
            Get
                If exp_progress_percent.ToString <> "" Then
                    exp_matches_progress_percent = exp_progress_percent.Matches(StatusLine)
                    If exp_matches_progress_percent.Count > 0 Then
                        exp_progress_percent_string = exp_matches_progress_percent.Item(0).ToString
                        ' Replace runs on the matched text alone, so "[45.3%]" collapses to just
                        ' "45".
                        exp_progress_percent_string = exp_progress_percent.Replace(exp_progress_percent_string, "$1")
                        ' An indexing line such as "indexing input file [30.0%]" yields
                        ' "[Indexing] 30". A line with no match yields "".
                        If StatusLine.Contains("indexing") Then
                            Return "[Indexing] " & exp_progress_percent_string.Trim()
                        Else
                            Return exp_progress_percent_string.Trim()
                        End If
                    End If
                End If
                Return ""
            End Get
        End Property

        Public Sub SaveBatchScript(ByVal file As String)
            Dim script As String = ""
            script &= "@ECHO OFF" & vbCrLf
            script &= """" & ExePath & """ " & CommandString & vbCrLf
            script &= "PAUSE"
            My.Computer.FileSystem.WriteAllText(file, script, False, System.Text.Encoding.ASCII)
        End Sub
    End Class
End Module
