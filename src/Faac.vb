''' <summary>
''' Wraps the FAAC audio encoder as an Encoder. Initialize sets its display text, leaves every
''' progress pattern empty and registers the audio formats and codec name it accepts. Execute starts
''' the encoder through the base class with either the caller's handlers or its own. The stderr
''' handler turns lines containing "time=" into status text, drops SBR warnings and logs everything
''' else. The stdout handler logs each line unless it contains "|".
''' </summary>
Public Module modFAAC
    Public Class FAAC
        Inherits Encoder
        Public version As String = ""
        Private releaseURL As String

        Public Sub New()
            MyBase.New("faac", "faac.exe")
            Initialize()
        End Sub

        Public Sub New(ByVal EncExePath As String)
            MyBase.New("faac", "faac.exe", EncExePath)
            Initialize()
        End Sub

        Public Sub Initialize()
            m_FullName = "FAAC"
            m_IsCritical = False
            m_Description = "Encoding MP4/AAC audio"
            m_DownloadLink = ""
            exp_progress_percent = New Text.RegularExpressions.Regex("")
            exp_position = New Text.RegularExpressions.Regex("")
            exp_frames = New Text.RegularExpressions.Regex("")
            exp_fps = New Text.RegularExpressions.Regex("")
            exp_bitrate = New Text.RegularExpressions.Regex("")
            exp_bitrate_audio = New Text.RegularExpressions.Regex("")
            exp_bitrate_video = New Text.RegularExpressions.Regex("")
            exp_file_size = New Text.RegularExpressions.Regex("")
            exp_file_size_estimated = New Text.RegularExpressions.Regex("")
            exp_eta = New Text.RegularExpressions.Regex("")
            With m_AudioFileFormats
                .Add("aac")
                .Add("mp4")
                .Add("mp4a")
            End With
            With m_AudioCodecs
                .Add("libfaac")
            End With
            ' The only video codec entry is "disable"; no video codec name is registered.
            With m_VideoCodecs
                .Add("disable")
            End With
        End Sub

        Public Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As System.EventHandler = Nothing, Optional ByRef StdOutLineHandler As System.Diagnostics.DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As System.Diagnostics.DataReceivedEventHandler = Nothing)
            If StdOutLineHandler IsNot Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
                Exit Sub
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, AddressOf OutputDataReceived, AddressOf ErrorDataReceived)
            End If
        End Sub

        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Lines containing "time=" become status text but are not logged, so the log holds
                ' only non-progress messages. Lines containing "SBR not implemented" fall into an
                ' empty branch and are dropped without touching any field.
                If e.Data.Contains("time=") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("SBR not implemented") Then
                Else
                    m_stderrLine = e.Data
                    m_Log += vbCrLf + e.Data
                End If
            End If
        End Sub

        Public Sub OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Any stdout line containing "|" is discarded before it reaches the current-line
                ' field or the log.
                If e.Data.Contains("|") Then
                    Exit Sub
                End If
                m_stdoutLine = e.Data
                m_Log &= vbCrLf & e.Data
            End If
        End Sub

        Public Sub SaveBatchScript(ByVal file As String)
            Dim script As String = ""
            script &= "@ECHO OFF" & vbCrLf
            ' Produces a line such as "x.exe" -o a.aac a.wav, between "@ECHO OFF" and "PAUSE". The
            ' arguments are copied from CommandString unchanged.
            script &= """" & ExePath & """ " & CommandString & vbCrLf
            script &= "PAUSE"
            My.Computer.FileSystem.WriteAllText(file, script, False, System.Text.Encoding.ASCII)
        End Sub

    End Class
End Module
