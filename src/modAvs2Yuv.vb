' Wraps avs2yuv as an Encoder subclass. It sets no name or description, and its progress regexes
' and format and codec lists get no entries. Execute leaves stdout to the caller and watches only
' stderr. There, status lines are split from text worth logging, and SaveBatchScript saves the
' command as a batch file.
Imports System.Runtime.InteropServices
Imports FFCoder.modClasses
Imports System.Text.RegularExpressions

Public Module modAvs2Yuv

    Public Class Avs2Yuv
        Inherits Encoder
        Public version As String = ""
        Private ShortName As String

        Public Sub New()
            MyBase.New("avs2yuv", "avs2yuv.exe")
            Me.Initialize()
        End Sub
        Public Sub New(ByVal EncExePath As String)
            MyBase.New("avs2yuv", "avs2yuv.exe", EncExePath)
            Me.Initialize()
        End Sub
        Public Sub Initialize()
            exp_progress_percent = New Regex("")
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
            'OUTPUT AUDIO format
            With m_AudioFileFormats
            End With
            'AUDIO CODECS
            With m_AudioCodecs
            End With
            'VIDEO CODECS
            With m_VideoCodecs
            End With
        End Sub

        Public Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            If StdOutLineHandler IsNot Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            Else
                ' Without a caller stdout handler, Nothing is passed for stdout and only stderr is
                ' routed to this class's handler.
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, AddressOf ErrorDataReceived)
            End If
        End Sub

        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Lines containing "time=" become the status line. Lines with "done..." or "SBR
                ' not implemented" are dropped. Everything else is logged and stored in
                ' m_stdoutLine rather than m_stderrLine.
                If e.Data.Contains("time=") Then
                    Me.m_stderrLine = e.Data
                    Me.m_StatusLine = e.Data
                ElseIf e.Data.Contains("done...") Then
                ElseIf e.Data.Contains("SBR not implemented") Then
                Else
                    Me.m_stdoutLine = e.Data
                    m_Log &= vbCrLf & e.Data
                End If
            End If
        End Sub
        Public Sub SaveBatchScript(ByVal file As String)
            Dim batchlines As String = ""
            batchlines &= "@ECHO OFF" & vbCrLf
            batchlines &= """" & Me.ExePath & """ " & Me.CommandString & vbCrLf
            batchlines &= "PAUSE"
            ' Overwrites the target file and writes it as ASCII, so non-ASCII characters in the
            ' path or command become question marks.
            My.Computer.FileSystem.WriteAllText(file, batchlines, False, System.Text.Encoding.ASCII)
        End Sub

    End Class

End Module
