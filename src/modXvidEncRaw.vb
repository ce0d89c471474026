' Adapts the xvid_encraw encoder to the shared Encoder base, reading progress from stdout rather
' than stderr. Initialize sets only a frames pattern and leaves the other patterns empty. When no
' stdout handler is given, Execute installs OutputDataReceived, which keeps lines containing
' "key=" as the status line and logs every other line. Status_Bitrate and SaveBatchScript then
' work from that status line and the current command.
Imports System.Text.RegularExpressions

Public Module modXvidEncRaw
    Public Class XvidEncRaw
        Inherits Encoder

        Public version As String = ""

        Public Sub New()
            MyBase.New("xvid_encraw", "xvid_encraw.exe")
            Initialize()
        End Sub

        Public Sub New(ByVal EncExePath As String)
            MyBase.New("xvid_encraw", "xvid_encraw.exe", EncExePath)
            Initialize()
        End Sub

        Public Sub Initialize()
            m_FullName = "Xvid_EncRaw"
            m_IsCritical = False
            m_Description = "Encoding XVID video"
            m_DownloadLink = ""

            ' These empty patterns mark values this parser does not extract.
            exp_progress_percent = New Regex("")
            exp_position = New Regex("")
            ' For a status line such as "125: key=1", group 1 captures "125" with any leading
            ' spaces.
            exp_frames = New Regex("([ 0-9]+):")
            exp_fps = New Regex("")
            exp_bitrate = New Regex("")
            exp_bitrate_audio = New Regex("")
            exp_bitrate_video = New Regex("")
            exp_file_size = New Regex("")
            exp_file_size_estimated = New Regex("")
            exp_eta = New Regex("")

            With m_VideoFileFormats
                ' The supported video containers are avi and mkv. No audio formats are listed, and
                ' audio is only "disable".
                .Add("avi")
                .Add("mkv")
            End With

            With m_AudioFileFormats
            End With

            With m_AudioCodecs
                .Add("disable")
            End With

            With m_VideoCodecs
                .Add("libxvid")
            End With

        End Sub

        Public Overloads Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            If StdOutLineHandler Is Nothing Then
                ' Unlike x264, the caller's stderr handler is passed through unchanged here.
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, New DataReceivedEventHandler(AddressOf OutputDataReceived), StdErrLineHandler)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            End If
        End Sub

        Public Sub OutputDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then

                ' Only lines containing "key=" update the status line. Everything else is appended
                ' to the log.
                If e.Data.Contains("key=") Then
                    m_stdoutLine = e.Data
                    m_StatusLine = e.Data
                Else
                    m_stdoutLine = e.Data
                    m_Log &= vbNewLine & e.Data
                End If

            End If
        End Sub

        Public Overrides ReadOnly Property Status_Bitrate() As String
            Get
                ' A unit suffix is always appended, so an empty base value comes back as " k".
                Return MyBase.Status_Bitrate & " k"
            End Get
        End Property


        ''' <summary>
        ''' The batch file uses the same three-line layout as the x264 version, overwritten and
        ''' written in ASCII.
        ''' </summary>
        Public Sub SaveBatchScript(ByVal file As String)
            Dim script As String = ""
            script &= "@ECHO OFF" & vbCrLf
            script &= """" & ExePath & """ " & CommandString & vbCrLf
            script &= "PAUSE"
            My.Computer.FileSystem.WriteAllText(file, script, False, System.Text.Encoding.ASCII)
        End Sub
    End Class
End Module
