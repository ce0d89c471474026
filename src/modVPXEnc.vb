' Wraps the vpxenc command-line encoder as a video-only Encoder. Initialize sets the patterns for
' percent, frames, fps, bitrate and ETA that pick numbers out of the status line.
' ErrorDataReceived decides which stderr lines become that status line. Status_ProgressPercent
' overrides the base reading to extract the percent and flag the indexing phase. The stderr parser
' is installed through Execute, and SaveBatchScript writes the command as a batch file.
Imports System.IO
Imports System.Text.RegularExpressions

Public Module modVPXEnc
    ' ///////////////////////////////////////////////////////////////////////
    Public Class VPXEnc
        Inherits Encoder
        Public version As String = ""
        Private sAudioCodec As String
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub New()
            MyBase.New("vpxenc", "vpxenc.exe")
            Initialize()
        End Sub
        Public Sub New(ByVal EncExePath As String)
            MyBase.New("vpxenc", "vpxenc.exe", EncExePath)
            Initialize()
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub Initialize()
            m_FullName = "VPXEnc"
            m_IsCritical = False
            m_Description = "Encoding VP8 video"
            m_DownloadLink = ""

            ' Initialize Regex objects
            exp_progress_percent = New Regex("\[([0-9]+)[.]?[0-9]*%\]")
            exp_position = New Regex("")
            ' Each capture keeps only the whole-number part. "120/300 frames" gives "120", " 25.3
            ' fps" gives " 25", and "812.7 kb" gives "812". The ETA pattern takes digits, colons
            ' and dots, so "eta 0:01:23" gives "0:01:23".
            exp_frames = New Regex("([ 0-9]+)[/]?[ 0-9]* frames")
            exp_fps = New Regex("([ 0-9]+)[.]?[0-9]* fps")
            exp_bitrate = New Regex("([ 0-9]+)[.]?[0-9]* kb")
            exp_bitrate_audio = New Regex("")
            exp_bitrate_video = New Regex("")
            exp_file_size = New Regex("")
            exp_file_size_estimated = New Regex("")
            exp_eta = New Regex("eta ([0-9:.]+)")

            ' Audio/Video Support
            With m_VideoFileFormats
                ' WebM and IVF are the accepted video containers. The audio codec list holds only
                ' "disable", so no audio is produced.
                .Add("webm")
                .Add("ivf")
            End With
            With m_AudioFileFormats
            End With
            With m_AudioCodecs
                .Add("disable")
            End With
            With m_VideoCodecs
                .Add("vp8")
            End With
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            ' The class's own stderr parser is used only when no stdout handler is given; a
            ' StdErrLineHandler passed without one is not used.
            If StdOutLineHandler Is Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, AddressOf ErrorDataReceived)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            End If
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Lines with "frames" and lines with "indexing input file" both become the status
                ' line, so percent parsing sees either phase. Lines with "frame=" are dropped.
                ' Because the "frames" test runs first, a line holding both words stays as status.
                ' Other lines are logged and kept as the latest stderr line.
                If e.Data.Contains("frames") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("indexing input file") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("frame=") Then
                Else
                    m_stderrLine = e.Data
                    m_Log = m_Log & vbNewLine & e.Data
                End If
            End If
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Dim sProgressPercent As String
        ''' <summary>
        ''' Returns the base-class reading unchanged.
        ''' </summary>
        Public Overrides ReadOnly Property Status_Bitrate() As String
            Get
                Return MyBase.Status_Bitrate
            End Get
        End Property
        ''' <summary>
        ''' An empty progress pattern string short-circuits to "". Otherwise only the first match in
        ''' the status line is used. Replace then reduces that match to group 1: "[37.5%]" becomes
        ''' "37". While the status line contains "indexing", the result is prefixed, as in
        ''' "[Indexing] 37". No match also returns "".
        ''' </summary>
        Public Overrides ReadOnly Property Status_ProgressPercent() As String
            Get
                If exp_progress_percent.ToString <> "" Then
                    ' Get matches from status line progress percent expression
                    exp_matches_progress_percent = exp_progress_percent.Matches(StatusLine)

                    If (exp_matches_progress_percent.Count > 0) Then
                        sProgressPercent = exp_matches_progress_percent(0).ToString

                        sProgressPercent = exp_progress_percent.Replace(sProgressPercent, "$1")

                        If StatusLine.Contains("indexing") Then
                            Return "[Indexing] " & sProgressPercent.Trim
                        Else
                            Return sProgressPercent.Trim
                        End If
                    End If
                End If
                Return ""
            End Get
        End Property
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub SaveBatchScript(ByVal file As String)
            Dim bat As String = ""
            bat &= "@ECHO OFF" & vbNewLine
            ' The executable path is quoted, PAUSE keeps the console open after the run, and the
            ' file is overwritten in ASCII.
            bat &= """" & ExePath & """ " & CommandString & vbNewLine
            bat &= "PAUSE"
            My.Computer.FileSystem.WriteAllText(file, bat, False, System.Text.Encoding.ASCII)
        End Sub
    End Class
    ' ///////////////////////////////////////////////////////////////////////
End Module
