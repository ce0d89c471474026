' Wraps the WavPack command-line encoder as an audio-only Encoder. Unlike the other wrappers, its
' Execute installs two parsers when the caller gives no stdout handler. OutputDataReceived logs
' stdout, and ErrorDataReceived picks status lines out of stderr. Both write into the shared line
' and log fields of the base class. Initialize, run from both constructors, sets the percent and
' position patterns and the format lists.
Imports System.IO
Imports System.Text.RegularExpressions

Public Module modWavPack
    ' ///////////////////////////////////////////////////////////////////////
    Public Class WavPack
        Inherits Encoder
        Public version As String = ""
        Private sAudioCodec As String
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub New()
            MyBase.New("wavpack", "wavpack.exe")
            Initialize()
        End Sub
        Public Sub New(ByVal EncExePath As String)
            MyBase.New("wavpack", "wavpack.exe", EncExePath)
            Initialize()
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub Initialize()
            m_FullName = "WavPack"
            m_IsCritical = False
            m_Description = "Encoding WV audio"
            m_DownloadLink = ""

            ' Initialize Regex objects
            exp_progress_percent = New Regex("([ 0-9]+)%")
            ' The percent pattern " 55%" captures " 55", and the position pattern "time= 12.3"
            ' captures " 12". The remaining patterns are empty and capture nothing.
            exp_position = New Regex("time=([ 0-9]+)[.]?[0-9]*")
            exp_frames = New Regex("")
            exp_fps = New Regex("")
            exp_bitrate = New Regex("")
            exp_bitrate_audio = New Regex("")
            exp_bitrate_video = New Regex("")
            exp_file_size = New Regex("")
            exp_file_size_estimated = New Regex("")
            exp_eta = New Regex("")

            ' Audio/Video Support
            With m_VideoFileFormats
            End With
            With m_AudioFileFormats
                .Add("wv")
            End With
            With m_AudioCodecs
                .Add("wv")
            End With
            With m_VideoCodecs
                ' Only "disable" is listed as a video codec, so the tool is treated as audio-only.
                .Add("disable")
            End With
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            If StdOutLineHandler Is Nothing Then
                ' Both streams are parsed here, and the caller's StdErrLineHandler is ignored.
                ' When a stdout handler is supplied, both caller handlers are passed through as
                ' given.
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, AddressOf OutputDataReceived, AddressOf ErrorDataReceived)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            End If
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            ' Null marks end of stream and is skipped with empty lines. "time=" lines set the
            ' status line, "done..." and "SBR not implemented" lines are discarded, and other
            ' lines are logged. The "time=" test comes first, so it decides mixed lines.
            If Not String.IsNullOrEmpty(e.Data) Then
                If e.Data.Contains("time=") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("done...") Then
                ElseIf e.Data.Contains("SBR not implemented") Then
                Else
                    m_stderrLine = e.Data
                    m_Log = m_Log & vbNewLine & e.Data
                End If
            End If
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub OutputDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            ' Every non-empty stdout line becomes the latest stdout line and is appended to the
            ' same log that stderr feeds, so the two streams interleave in arrival order.
            If Not String.IsNullOrEmpty(e.Data) Then
                m_stdoutLine = e.Data
                m_Log = m_Log & vbNewLine & e.Data
            End If
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub SaveBatchScript(ByVal file As String)
            Dim bat As String = ""
            bat &= "@ECHO OFF" & vbNewLine
            ' The executable path is quoted for spaces, and PAUSE keeps the window open. The file
            ' is rewritten in ASCII on every save.
            bat &= """" & ExePath & """ " & CommandString & vbNewLine
            bat &= "PAUSE"
            My.Computer.FileSystem.WriteAllText(file, bat, False, System.Text.Encoding.ASCII)
        End Sub
    End Class
    ' ///////////////////////////////////////////////////////////////////////
End Module
