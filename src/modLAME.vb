' Wraps the LAME MP3 command-line encoder as an Encoder subclass. Both constructors hand the base
' the "lame" name and "lame.exe" executable, then call Initialize to set identity text, the
' percent regex and the supported MP3 format and codec lists. Execute runs the process through
' this class's own output handlers unless the caller supplies a stderr handler. Those handlers
' split progress lines into the status line and append other lines to the log. SaveBatchScript
' writes a batch file that runs the executable with the current command string.
Imports System.Text.RegularExpressions
Imports FFCoder.modClasses

Public Module modLAME

    Public Class LAME
        Inherits Encoder

        Public version As String = ""
        Private t_ExpPercent As String
        Private t_ExpOutputTime As String




        Public Sub New()
            MyBase.New("lame", "lame.exe")
            Initialize()
        End Sub

        ''' <summary>
        ''' EncExePath goes to the base constructor as well, so the executable can be located
        ''' somewhere other than the default.
        ''' </summary>
        Public Sub New(ByVal EncExePath As String)
            MyBase.New("lame", "lame.exe", EncExePath)
            Initialize()
        End Sub

        Public Sub Initialize()
            '####################
            '### Identity
            '####################
            m_FullName = "LAME MP3"
            m_IsCritical = False
            m_Description = "Encoding MP3 audio"
            m_DownloadLink = ""


            '####################
            '### RegEx
            '####################
            exp_progress_percent = New Regex("([ 0-9]+)%")

            exp_position = New _
             Regex("")
            exp_frames = New _
                Regex("")
            exp_fps = New _
                Regex("")
            exp_bitrate = New _
                Regex("")
            exp_bitrate_audio = New _
                Regex("")
            exp_bitrate_video = New _
                Regex("")
            exp_file_size = New _
                Regex("")
            exp_file_size_estimated = New _
                Regex("")
            exp_eta = New _
                Regex("")

            '####################
            '### Audio/Video
            '####################
            With Me.m_VideoFileFormats
            End With
            With Me.m_AudioFileFormats
                .Add("mp3")
            End With
            With Me.m_AudioCodecs
                .Add("libmp3lame")
            End With
            With Me.m_VideoCodecs
                .Add("disable")
            End With

        End Sub

        Public Overrides Sub Execute(ByVal Commandline As String, _
                                     ByVal CMDScriptMode As Boolean, _
                                     Optional ByRef OnExitHandler As System.EventHandler = Nothing, _
                                     Optional ByRef StdOutLineHandler As System.Diagnostics.DataReceivedEventHandler = Nothing, _
                                     Optional ByRef StdErrLineHandler As System.Diagnostics.DataReceivedEventHandler = Nothing)
            ' Only StdErrLineHandler is tested, so a StdOutLineHandler passed on its own is
            ' replaced by this class's OutputDataReceived.
            If StdErrLineHandler Is Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, AddressOf OutputDataReceived, AddressOf ErrorDataReceived)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            End If

        End Sub

        ''' <summary>
        ''' A stderr line such as " 45%" matches the percent pattern "([ 0-9]+)%", so it updates
        ''' m_stderrLine and m_StatusLine but is not appended to m_Log.
        ''' </summary>
        Public Overloads Sub ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Lines containing "time=" or a percent value only update the status line and are
                ' kept out of the log, so repeated progress lines do not grow it.
                If e.Data.Contains("time=") OrElse exp_progress_percent.IsMatch(e.Data) Then
                    Me.m_stderrLine = e.Data
                    Me.m_StatusLine = e.Data
                Else
                    Me.m_stderrLine = e.Data
                    Me.m_Log &= ControlChars.NewLine & e.Data
                End If
            End If
        End Sub

        Public Overloads Sub OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Lines containing a pipe character are neither stored in m_stdoutLine nor logged;
                ' all other non-empty lines are kept and logged.
                If e.Data.Contains("|") Then
                Else
                    Me.m_stdoutLine = e.Data
                    Me.m_Log &= ControlChars.NewLine & e.Data
                End If
            End If
        End Sub

        Public Overloads Sub SaveBatchScript(ByVal file As String)
            Dim b As String = ""
            b &= "@ECHO OFF" & ControlChars.NewLine
            ' The executable path is wrapped in quotes so a path containing spaces stays one
            ' argument, for example "C:\My Tools\lame.exe" followed by the command string.
            b &= """" & ExePath & """ " & CommandString & ControlChars.NewLine
            b &= "PAUSE"
            ' Passing False overwrites any existing file, and ASCII encoding turns non-ASCII
            ' characters in the path or command into question marks.
            My.Computer.FileSystem.WriteAllText(file, b, False, System.Text.Encoding.ASCII)
        End Sub

    End Class


End Module
