' Drives the flac command-line encoder through the Encoder base, with lists that allow only FLAC
' audio output and the "disable" video choice. Initialize sets a single progress pattern for
' flac's percentage output. Execute routes both output streams to this class's handlers unless a
' stdout handler is supplied. Stderr lines that report completion become the status line, and all
' other stderr and stdout lines are appended to the log.
Imports System
Imports System.Runtime.InteropServices
Imports System.Xml.XPath
Imports System.Text
Imports System.IO
Imports System.Text.RegularExpressions

Public Module modFLAC

    Public Class FLAC
        Inherits Encoder

        Public version As String = ""
        Private strCmd As String

        Public Sub New()
            MyBase.New("flac", "flac.exe")
            Call Initialize()
        End Sub

        Public Sub New(ByVal EncExePath As String)
            MyBase.New("flac", "flac.exe", EncExePath)
            Call Initialize()
        End Sub

        Public Sub Initialize()
            m_FullName = "FLAC"
            m_IsCritical = False
            m_Description = "Encoding FLAC audio"
            m_DownloadLink = ""

            ' Captures the percentage, e.g. "37% complete," yields "37"; every other statistic has
            ' an empty pattern.
            exp_progress_percent = New Regex("([0-9]+)% complete,")
            exp_position = New Regex("")
            exp_frames = New Regex("")
            exp_fps = New Regex("")
            exp_bitrate = New Regex("")
            exp_bitrate_audio = New Regex("")
            exp_bitrate_video = New Regex("")
            exp_file_size = New Regex("")
            exp_file_size_estimated = New Regex("")
            exp_eta = New Regex("")

            With m_VideoFileFormats
            End With

            With m_AudioFileFormats
                .Add("flac")
            End With

            With m_AudioCodecs
                .Add("flac")
            End With

            With m_VideoCodecs
                .Add("disable")
            End With
        End Sub

        ''' <summary>
        ''' Both of this class's own handlers are installed only when no stdout handler is given,
        ''' and any stderr handler passed is then ignored. When a stdout handler is given, the
        ''' caller's handlers are used as passed, so a Nothing stderr handler stays Nothing.
        ''' </summary>
        Public Overloads Overrides Sub Execute( _
                                ByVal Commandline As String, _
                                ByVal CMDScriptMode As Boolean, _
                                Optional ByRef OnExitHandler As EventHandler = Nothing, _
                                Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, _
                                Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)

            If StdOutLineHandler Is Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, AddressOf OutputDataReceived, AddressOf ErrorDataReceived)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            End If
        End Sub

        ''' <summary>
        ''' flac reports progress on stderr, so lines containing "complete," update the status
        ''' without entering the log.
        ''' </summary>
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                If e.Data.Contains("complete,") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                Else
                    m_stderrLine = e.Data
                    m_Log = m_Log & vbNewLine & e.Data
                End If
            End If
        End Sub

        ''' <summary>
        ''' Logs every non-empty stdout line and keeps the latest one in m_stdoutLine.
        ''' </summary>
        Public Sub OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                m_stdoutLine = e.Data
                m_Log = m_Log & vbNewLine & e.Data
            End If
        End Sub

        Public Sub SaveBatchScript(ByVal file As String)
            Dim strScript As String = ""
            strScript &= "@ECHO OFF" & vbNewLine
            strScript &= Chr(34) & ExePath & Chr(34) & " " & CommandString & vbNewLine
            strScript &= "PAUSE"
            My.Computer.FileSystem.WriteAllText(file, strScript, False, System.Text.Encoding.ASCII)
        End Sub

    End Class

End Module
