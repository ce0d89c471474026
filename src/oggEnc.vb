' Wraps an Ogg Vorbis encoder whose progress arrives on the error stream. Initialize sets a
' percent pattern and registers the oga and ogg formats with the libvorbis codec. By default
' Execute attaches only the error-stream handler, which stores lines containing a percent sign as
' the status line. SaveBatchScript writes the exe path and CommandString into a batch file.
Imports FFCoder.modMain
Imports FFCoder.modMediaInfo
Imports FFCoder.modClasses
Imports System
Imports System.collections.Generic
Imports System.Diagnostics
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO

Public Module modOggEnc
    Class OggEnc : Inherits Encoder

    	Public version As String = ""
        Private matchValue As String
        Private lineValue As String
        Private min As Integer
        Private sec As Integer

        '*********** Contructor
        Public Sub New()
            MyBase.New("oggenc", "oggenc2.exe")
            Me.Initialize()
        End Sub
        Public Sub New(ByVal EncExePath As String) 'maybe we already know where the exe is located?
            MyBase.New("oggenc", "oggenc2.exe", EncExePath)
            Me.Initialize()
        End Sub
        Public Sub Initialize()
            Me.m_FullName = "OggEnc"
            Me.m_IsCritical = False
            Me.m_Description = "Encoding OGG vorbis audio"
            Me.m_DownloadLink = ""

            'Regular Expressions to get the Encoding Progress:
            Me.exp_progress_percent = New Regex("\[([ 0-9]+).[0-9]%\]")
            Me.exp_position = New Regex("")
            Me.exp_frames = New Regex("")
            Me.exp_fps = New Regex("")
            Me.exp_bitrate = New Regex("")
            Me.exp_bitrate_audio = New Regex("")
            Me.exp_bitrate_video = New Regex("")
            Me.exp_file_size = New Regex("")
            Me.exp_file_size_estimated = New Regex("")
            Me.exp_eta = New Regex("")

            'File Formats, Codecs, Hardware Acceleration
            Me.m_AudioFileFormats.Add("oga")
            Me.m_AudioFileFormats.Add("ogg")
            Me.m_AudioCodecs.Add("libvorbis")
            Me.m_VideoCodecs.Add("disable")
        End Sub
        Public Overrides Sub Execute(ByVal Commandline As String, _
                            ByVal CMDScriptMode As Boolean, _
                            Optional ByRef OnExitHandler As EventHandler = Nothing, _
                            Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, _
                            Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            If Not StdOutLineHandler Is Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            Else
                ' Without caller handlers, only stderr is handled by this class: the stdout
                ' argument passed on is the caller's Nothing.
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, AddressOf Me.ErrorDataReceived)
            End If
        End Sub
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Progress lines are logged as well as set as the status, so the log grows with
                ' every percent update; other lines are only logged.
                If e.Data.Contains("%") Then
                    Me.m_stderrLine = e.Data
                    Me.m_StatusLine = e.Data
                    Me.m_Log += vbCrLf & e.Data
                Else
                    Me.m_stderrLine = e.Data
                    Me.m_Log += vbCrLf & e.Data
                End If
            End If
        End Sub
        Public Sub SaveBatchScript(ByVal [file] As String)
            Dim cmd As String = ""
            cmd += "@ECHO OFF" & vbCrLf
            cmd += """" & Me.ExePath & """ " & Me.CommandString & vbCrLf
            cmd += "PAUSE"
            ' The file is overwritten as ASCII, and PAUSE holds the window open after the encoder
            ' finishes.
            My.Computer.FileSystem.WriteAllText([file], cmd, False, System.Text.Encoding.ASCII)
        End Sub
        
        
    End Class
End Module
