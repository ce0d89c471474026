''' <summary>
''' Wraps the FFMS indexing tool as an Encoder and follows the DGIndex wrapper, except that its
''' progress pattern needs a percent sign and its stdout handler sorts lines by content. The
''' constructors pass the tool name and executable to the base class and then call Initialize.
''' Execute runs the tool through the base class with either the caller's handlers or this class's
''' own. Those handlers fill the inherited line, status and log fields.
''' </summary>
Public Module modFFIndex
    Public Class FFIndex
        Inherits Encoder
        Public version As String = ""
        Private releaseURL As String

        Public Sub New()
            MyBase.New("ffmsindex", "ffmsindex.exe")
            Initialize()
        End Sub

        Public Sub New(ByVal EncExePath As String)
            MyBase.New("ffmsindex", "ffmsindex.exe", EncExePath)
            Initialize()
        End Sub

        Public Sub Initialize()
            m_FullName = "FFMSIndex"
            m_IsCritical = False
            m_Description = "Indexing media files"
            m_DownloadLink = ""
            ' The digits must be followed by "%", so a line containing "35%" yields 35, and other
            ' numbers in the line are passed over.
            exp_progress_percent = New Text.RegularExpressions.Regex("([0-9]+)%")
            exp_position = New Text.RegularExpressions.Regex("")
            exp_frames = New Text.RegularExpressions.Regex("")
            exp_fps = New Text.RegularExpressions.Regex("")
            exp_bitrate = New Text.RegularExpressions.Regex("")
            exp_bitrate_audio = New Text.RegularExpressions.Regex("")
            exp_bitrate_video = New Text.RegularExpressions.Regex("")
            exp_file_size = New Text.RegularExpressions.Regex("")
            exp_file_size_estimated = New Text.RegularExpressions.Regex("")
            exp_eta = New Text.RegularExpressions.Regex("")
        End Sub

        Public Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As System.EventHandler = Nothing, Optional ByRef StdOutLineHandler As System.Diagnostics.DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As System.Diagnostics.DataReceivedEventHandler = Nothing)
            ' If the caller supplies a stdout handler, the caller's pair of handlers is used;
            ' otherwise both streams go to this class.
            If StdOutLineHandler IsNot Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
                Exit Sub
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, AddressOf OutputDataReceived, AddressOf ErrorDataReceived)
            End If


        End Sub

        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                m_stderrLine = e.Data
                m_Log += vbCrLf + e.Data
            End If
        End Sub

        Public Sub OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Lines containing "Indexing" drive the status text, a "Writing" line replaces the
                ' status with a fixed word, and any other line goes to the log. A stdout line can
                ' therefore change the status without being logged.
                If e.Data.Contains("Indexing") Then
                    m_stdoutLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("Writing") Then
                    m_StatusLine = "writing"
                Else
                    m_stdoutLine = e.Data
                    m_Log &= vbCrLf & e.Data
                End If
            End If
        End Sub

        Public Sub SaveBatchScript(ByVal file As String)
            Dim script As String = ""
            script &= "@ECHO OFF" & vbCrLf
            script &= """" & ExePath & """ " & CommandString & vbCrLf
            script &= "PAUSE"
            ' The script ends with PAUSE so the console window stays open after the tool exits.
            ' Any existing file is overwritten.
            My.Computer.FileSystem.WriteAllText(file, script, False, System.Text.Encoding.ASCII)
        End Sub

    End Class
End Module
