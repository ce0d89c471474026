' Wraps mkvmerge as an Encoder for muxing into the MKV container. Initialize sets the tool's
' descriptive fields and gives only exp_progress_percent a pattern, which takes the number from
' lines such as "Progress: 45%". Execute installs this class's stdout and stderr handlers when the
' caller supplies no stderr handler. Progress lines then become the status line, and every other
' non-empty line from either stream is appended to the shared log. SaveBatchScript writes the
' quoted executable path and CommandString to a batch file that pauses at the end.
Imports System.IO
Imports System.Text.RegularExpressions


Public Module modMKVMerge

    Public Class MKVMerge
        Inherits Encoder

        Public version As String = ""


        Sub New()
            MyBase.New("mkvmerge", "mkvmerge.exe")
            Initialize()
        End Sub
        Sub New(EncExePath As String)
            MyBase.New("mkvmerge", "mkvmerge.exe", EncExePath)
            Initialize()
        End Sub
        Public Sub Initialize()
            m_FullName = "MKVMerge"
            m_IsCritical = False
            m_Description = "Muxing to MKV container"
            m_DownloadLink = ""
            '------------------------------------------------------

            'progress/speed status regular expressions
            exp_progress_percent = New Regex("Progress: ([0-9]+)%") 'Progress: 45%
            exp_position = New Regex("")
            exp_frames = New Regex("")
            exp_fps = New Regex("")
            exp_bitrate = New Regex("")
            exp_bitrate_audio = New Regex("")
            exp_bitrate_video = New Regex("")
            exp_file_size = New Regex("")
            exp_file_size_estimated = New Regex("")
            exp_eta = New Regex("")

        End Sub

        Public Overrides Sub Execute(Commandline As String, CMDScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            ' The choice depends on the stderr handler: if one is given, both caller values are
            ' passed as they are; otherwise both of this class's handlers are used.
            If StdErrLineHandler IsNot Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, AddressOf OutputDataReceived, AddressOf ErrorDataReceived)
            End If

        End Sub

        Public Sub OutputDataReceived(sender As Object, e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Progress lines only replace the status line and stay out of the log.
                If e.Data.Contains("Progress:") Then
                    m_stdoutLine = e.Data
                    m_StatusLine = e.Data
                Else
                    m_stdoutLine = e.Data
                    m_Log += vbCrLf + e.Data
                End If
            End If
        End Sub

        Public Sub ErrorDataReceived(sender As Object, e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Stderr lines go to their own last-line field but are appended to the same log as
                ' stdout lines.
                m_stderrLine = e.Data
                m_Log += vbCrLf + e.Data
            End If
        End Sub

        'Save a batch-file containing the execution commands
        Public Sub SaveBatchScript(file As String)
            Dim fileContents As String = ""

            fileContents += "@ECHO OFF" & vbCrLf

            ' Same layout as the MEncoder script: echo off, the quoted executable with
            ' CommandString, then PAUSE.
            fileContents += """" & ExePath & """ " & CommandString & vbCrLf

            fileContents += "PAUSE"

            My.Computer.FileSystem.WriteAllText(file, fileContents, False, System.Text.Encoding.ASCII)

        End Sub

    End Class


End Module
