' Wraps the wavi tool, described here as encoding audio from AVS files, as an Encoder. Initialize,
' called by both constructors, sets the name, description and a percent pattern, and leaves all
' four format and codec lists empty. Execute routes stderr to ErrorDataReceived when no handlers
' are given. The parser keeps "done" lines as status and logs the rest. SaveBatchScript writes the
' command as a batch file.
Imports System.IO
Imports System.Text.RegularExpressions

Public Module modWavi
    ' ///////////////////////////////////////////////////////////////////////
    Public Class Wavi
        Inherits Encoder
        Public version As String = ""
        Private sAudioCodec As String
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub New()
            MyBase.New("wavi", "wavi.exe")
            Initialize()
        End Sub
        Public Sub New(ByVal EncExePath As String)
            MyBase.New("wavi", "wavi.exe", EncExePath)
            Initialize()
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub Initialize()
            m_FullName = "WAVI"
            m_IsCritical = False
            m_Description = "Encoding audio from AVS files"
            m_DownloadLink = ""

            ' Initialize Regex objects
            exp_progress_percent = New Regex("([ 0-9]+) %")
            ' The percent pattern needs a space before the sign: "75 %" gives "75", while "75%"
            ' does not match. The remaining patterns are empty and supply no value.
            exp_position = New Regex("")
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
            ' All four lists stay empty, so this wrapper declares no containers or codecs of its
            ' own.
            With m_AudioFileFormats
            End With
            With m_AudioCodecs
            End With
            With m_VideoCodecs
            End With
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            ' Without a stdout handler, stderr goes to this class's parser and any
            ' StdErrLineHandler passed in is unused; with one, both caller handlers are forwarded.
            If StdOutLineHandler Is Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, AddressOf ErrorDataReceived)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            End If
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Empty lines and the end-of-stream null are skipped. Lines containing "done"
                ' replace the status line. Lines with "Error: Could not read audio data from" or
                ' "Processed" are discarded. Everything else is stored and logged. "done" is
                ' tested first, so a line that also holds "Processed" still becomes status.
                If e.Data.Contains("done") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("Error: Could not read audio data from") Then
                ElseIf e.Data.Contains("Processed") Then
                Else
                    m_stderrLine = e.Data
                    m_Log = m_Log & vbNewLine & e.Data
                End If
            End If
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub SaveBatchScript(ByVal file As String)
            Dim bat As String = ""
            bat &= "@ECHO OFF" & vbNewLine
            ' The quoted executable path keeps spaces intact, PAUSE leaves the console open, and
            ' the file is overwritten in ASCII.
            bat &= """" & ExePath & """ " & CommandString & vbNewLine
            bat &= "PAUSE"
            My.Computer.FileSystem.WriteAllText(file, bat, False, System.Text.Encoding.ASCII)
        End Sub
    End Class
    ' ///////////////////////////////////////////////////////////////////////
End Module
