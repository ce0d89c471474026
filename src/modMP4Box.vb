' Wraps MP4Box as an Encoder for muxing into the MP4 container. Initialize sets the descriptive
' fields and gives only exp_progress_percent a pattern, which reads "(45/100)" as 45. Execute
' installs this class's own stdout and stderr handlers unless the caller gives a stderr handler.
' On stdout, "Writing" lines become the status line, "Importing" lines are discarded, and every
' other line is appended to the log, which stderr lines share. SaveBatchScript writes the quoted
' executable and CommandString to a batch file ending in PAUSE.
Imports System.IO
Imports System.Text.RegularExpressions


Public Module modMP4Box

    Public Class MP4Box
        Inherits Encoder

        Public version As String = ""


        Sub New()
            MyBase.New("mp4box", "mp4box.exe")
            Initialize()
        End Sub
        Sub New(EncExePath As String)
            MyBase.New("mp4box", "mp4box.exe", EncExePath)
            Initialize()
        End Sub
        Public Sub Initialize()
            m_FullName = "MP4Box"
            m_IsCritical = False
            m_Description = "Muxing to MP4 container"
            m_DownloadLink = ""
            '------------------------------------------------------

            'progress/speed status regular expressions
            exp_progress_percent = New Regex("\(([0-9]+)/100\)") '(45/100)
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
            ' Both caller handlers are used only when a stderr handler is given; otherwise both of
            ' this class's handlers replace them.
            If StdErrLineHandler IsNot Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, AddressOf OutputDataReceived, AddressOf ErrorDataReceived)
            End If

        End Sub

        Public Sub OutputDataReceived(sender As Object, e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Checked before "Importing", so a line containing both words is treated as
                ' progress. Importing lines touch neither m_stdoutLine nor the log.
                If e.Data.Contains("Writing") Then
                    m_stdoutLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("Importing") Then
                    'do not log
                Else
                    m_stdoutLine = e.Data
                    m_Log += vbCrLf + e.Data
                End If
            End If
        End Sub

        Public Sub ErrorDataReceived(sender As Object, e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Stderr keeps its own last-line field but shares the log with stdout.
                m_stderrLine = e.Data
                m_Log += vbCrLf + e.Data
            End If
        End Sub

        'Save a batch-file containing the execution commands
        Public Sub SaveBatchScript(file As String)
            Dim fileContents As String = ""

            fileContents += "@ECHO OFF" & vbCrLf

            ' The executable path is quoted so that spaces in it survive; CommandString is written
            ' as it is.
            fileContents += """" & ExePath & """ " & CommandString & vbCrLf

            fileContents += "PAUSE"

            My.Computer.FileSystem.WriteAllText(file, fileContents, False, System.Text.Encoding.ASCII)

        End Sub

    End Class


End Module
