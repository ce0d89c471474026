' Wraps an AAC encoder that writes MP4 audio. Initialize sets the position pattern and registers
' the mp4 and mp4a formats. Execute attaches this class's handlers unless the caller passes a
' stdout handler, and both handlers treat lines containing "Processed" as progress.
' SaveBatchScript writes the exe path and CommandString into a batch file that pauses at the end.
Imports FFCoder.modMain
Imports FFCoder.modMediaInfo
Imports FFCoder.modClasses
Imports System
Imports System.collections.Generic
Imports System.Diagnostics
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO

Public Module modNeroAAC
    Class NeroAAC : Inherits Encoder

        Public version As String = ""
        Private lineValue As String

        '*********** Contructor
        Public Sub New()
            MyBase.New("nero_aac", "neroAacEnc.exe")
            Me.Initialize()
        End Sub
        Public Sub New(ByVal EncExePath As String) 'maybe we already know where the exe is located?
            MyBase.New("nero_aac", "neroAacEnc.exe", EncExePath)
            Me.Initialize()
        End Sub
        Public Sub Initialize()
            Me.m_FullName = "Nero AAC"
            Me.m_IsCritical = False
            Me.m_Description = "Encoding MP4/AAC audio"
            Me.m_DownloadLink = ""

            'Regular Expressions to get the Encoding Progress:
            Me.exp_progress_percent = New Regex("")
            ' Captures the integer in front of " seconds", so " 42 seconds" yields "42"; a line
            ' without that word gives no position.
            Me.exp_position = New Regex(" ([0-9]+) seconds")
            Me.exp_frames = New Regex("")
            Me.exp_fps = New Regex("")
            Me.exp_bitrate = New Regex("")
            Me.exp_bitrate_audio = New Regex("")
            Me.exp_bitrate_video = New Regex("")
            Me.exp_file_size = New Regex("")
            Me.exp_file_size_estimated = New Regex("")
            Me.exp_eta = New Regex("")

            'File Formats, Codecs, Hardware Acceleration
            Me.m_AudioFileFormats.Add("mp4")
            Me.m_AudioFileFormats.Add("mp4a")
            Me.m_AudioCodecs.Add("nero_aac")
            ' "disable" is added as the video codec entry, since this tool handles audio formats
            ' only.
            Me.m_VideoCodecs.Add("disable")
        End Sub
        Public Overrides Sub Execute(ByVal Commandline As String, _
                                     ByVal CMDScriptMode As Boolean, _
                                     Optional ByRef OnExitHandler As EventHandler = Nothing, _
                                     Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, _
                                     Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            ' Only the stdout handler decides: a caller's handlers are passed on unchanged, and
            ' otherwise both of this class's handlers are attached.
            If Not StdOutLineHandler Is Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, AddressOf Me.OutputDataReceived, AddressOf Me.ErrorDataReceived)
            End If
        End Sub
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' On the error stream a progress line updates the status and is also logged, so
                ' every non-empty stderr line ends up in the log.
                If e.Data.Contains("Processed") Then ' Processed 1234 miliseconds (10% realtime)
                    Me.m_stderrLine = e.Data
                    Me.m_StatusLine = e.Data
                    Me.m_Log += vbCrLf & e.Data
                Else
                    Me.m_stderrLine = e.Data
                    Me.m_Log += vbCrLf & e.Data
                End If
            End If
        End Sub
        Public Sub OutputDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' On the output stream, progress lines only replace the status line; all other
                ' lines are logged.
                If e.Data.Contains("Processed") Then 'Update the Status line only in Update-in-Place mode
                    Me.m_stdoutLine = e.Data
                    Me.m_StatusLine = e.Data
                Else
                    Me.m_stdoutLine = e.Data
                    Me.m_Log += vbCrLf & e.Data
                End If
            End If
        End Sub
        Public Sub SaveBatchScript(ByVal [file] As String)
            Dim cmd As String = ""
            cmd += "@ECHO OFF" & vbCrLf
            cmd += """" & Me.ExePath & """ " & Me.CommandString & vbCrLf
            ' The file is overwritten as ASCII, and PAUSE keeps the window open after the run.
            cmd += "PAUSE"
            My.Computer.FileSystem.WriteAllText([file], cmd, False, System.Text.Encoding.ASCII)
        End Sub
        
    End Class
End Module
