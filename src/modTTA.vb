' Wraps the ttaenc encoder as an audio-only Encoder. The constructors pass the tool name and
' executable to the base and then call Initialize, which sets the position pattern and format
' lists. Execute installs this class's stderr parser when the caller gives no handlers. The parser
' splits lines between the status line and the log, and SaveBatchScript writes the command to a
' batch file.
Imports System.IO
Imports System.Text.RegularExpressions

Public Module modTTA
    ' ///////////////////////////////////////////////////////////////////////
    Public Class TTA
        Inherits Encoder
        Public version As String = ""
        Private sAudioCodec As String
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub New()
            MyBase.New("tta", "ttaenc.exe")
            Initialize()
        End Sub
        Public Sub New(ByVal EncExePath As String)
            MyBase.New("tta", "ttaenc.exe", EncExePath)
            Initialize()
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub Initialize()
            ' Initialize Regex objects
            exp_progress_percent = New Regex("")
            ' Group 1 of the position pattern takes the whole-number part only: "time=125.4" gives
            ' "125". The empty patterns match zero characters of any input, so they supply no
            ' statistic.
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
                .Add("tta")
            End With
            With m_AudioCodecs
                .Add("tta")
            End With
            With m_VideoCodecs
                ' Listing only "disable" as a video codec marks the tool as audio-only.
                .Add("disable")
            End With
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            ' The built-in stderr parser is wired in only when StdOutLineHandler is Nothing; any
            ' StdErrLineHandler given alongside it is then dropped.
            If StdOutLineHandler Is Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, AddressOf ErrorDataReceived)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            End If
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            ' Skips null and empty lines, the null being the end of the stream. A "time=" line
            ' becomes the status line; "done..." and "SBR not implemented" lines are dropped;
            ' anything else is stored and logged. Because "time=" is tested first, a line that
            ' also holds "done..." still counts as status.
            If Not String.IsNullOrEmpty(e.Data) Then
                If e.Data.Contains("time=") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("done...") Then
                ElseIf e.Data.Contains("SBR not implemented") Then
                Else
                    m_stdoutLine = e.Data
                    m_Log = m_Log & vbNewLine & e.Data
                End If
            End If
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub SaveBatchScript(ByVal file As String)
            Dim bat As String = ""
            bat &= "@ECHO OFF" & vbNewLine
            ' The quoted executable path keeps spaces intact. PAUSE holds the console open, and
            ' each save overwrites the file in ASCII.
            bat &= """" & ExePath & """ " & CommandString & vbNewLine
            bat &= "PAUSE"
            My.Computer.FileSystem.WriteAllText(file, bat, False, System.Text.Encoding.ASCII)
        End Sub
    End Class

End Module
