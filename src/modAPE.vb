' Wraps the command-line APE audio encoder as an Encoder subclass. It sets the encoder's name, the
' regexes that read progress from its output, and the one format and codec it offers. Execute
' either passes on the caller's handlers or attaches this class's own, which only append output to
' m_Log. SaveBatchScript writes the current command as a runnable batch file. Both constructors
' call Initialize after the base constructor, and it fills the inherited fields.
Imports System.Runtime.InteropServices
Imports FFCoder.modClasses
Imports System.Text.RegularExpressions

Public Module modAPE

    Public Class APE
        Inherits Encoder
        Public version As String = ""
        Private ShortName As String

        Public Sub New()
            MyBase.New("ape", "mac.exe")
            Me.Initialize()
        End Sub
        Public Sub New(ByVal EncExePath As String)
            MyBase.New("ape", "mac.exe", EncExePath)
            Me.Initialize()
        End Sub
        Public Sub Initialize()

            m_FullName = "Monkey's Audio"
            m_IsCritical = False
            m_Description = "Encoding APE audio"
            m_DownloadLink = ""

            'commandline:; mac input.wav output.ape -c5000
            exp_progress_percent = New Regex("")
            ' For a line such as "Progress: 45.3%" the group captures " 45", the integer part with
            ' its leading space; the fraction is matched but not captured.
            exp_position = New Regex("Progress:([ 0-9]+)[.]?[0-9]*%")
            exp_frames = New Regex("")
            exp_fps = New Regex("")
            exp_bitrate = New Regex("")
            exp_bitrate_audio = New Regex("")
            exp_bitrate_video = New Regex("")
            exp_file_size = New Regex("")
            exp_file_size_estimated = New Regex("")
            exp_eta = New Regex(".+\([0-9]+[.]?[0-9]* seconds remaining")

            With m_VideoFileFormats
            End With
            'OUTPUT AUDIO format
            With m_AudioFileFormats
                .Add("ape") '/!\AUTO AUDIO FORMAT(auto+output.ape)
            End With
            With m_AudioCodecs
                .Add("ape") '/!\AUTO AUDIO CODEC(auto+output.ape)
            End With
            With m_VideoCodecs
                .Add("disable")
            End With
        End Sub

        ''' <summary>
        ''' When the caller supplies a stdout handler, both of the caller's handlers are used as
        ''' given, even if its stderr handler is Nothing; otherwise this class's own log handlers
        ''' take both streams.
        ''' </summary>
        Public Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            If StdOutLineHandler IsNot Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, AddressOf OutputDataReceived, AddressOf ErrorDataReceived)
            End If
        End Sub


        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Each line is prefixed "E:" here or "O:" below so the combined log shows which
                ' stream it came from; empty lines are skipped.
                m_Log &= vbCrLf & "E:" & e.Data
            End If
        End Sub
        Public Sub OutputDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                m_Log &= vbCrLf & "O:" & e.Data
            End If
        End Sub

        Public Sub SaveBatchScript(ByVal file As String)
            Dim batchlines As String = ""
            batchlines &= "@ECHO OFF" & vbCrLf
            batchlines &= """" & Me.ExePath & """ " & Me.CommandString & vbCrLf
            batchlines &= "PAUSE"
            ' Overwrites any existing file; ASCII encoding turns non-ASCII characters in the exe
            ' path or command into question marks.
            My.Computer.FileSystem.WriteAllText(file, batchlines, False, System.Text.Encoding.ASCII)
        End Sub

    End Class

End Module
