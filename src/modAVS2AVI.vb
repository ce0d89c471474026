' Wraps the avs2avi tool, which encodes an AviSynth script through VFW codecs, as an Encoder
' subclass with "avi" as its only container and "vfw" as its only video codec. Its stdout handler
' separates "PROGRESS" lines from other output. Progress lines become the status line that the
' regexes read, and other output goes to the log. Status_FileSize and Status_ETA reformat the raw
' numbers those regexes extract. SaveCodecConfig runs the tool and waits for it to finish to store
' a codec configuration for a given pass count.
Imports System.Runtime.InteropServices
Imports FFCoder.modClasses
Imports System.Text.RegularExpressions

Public Module modAVS2AVI

    Public Class AVS2AVI
        Inherits Encoder
        Public version As String = ""
        Private ShortName As String

        Public Sub New()
            MyBase.New("avs2avi", "avs2avi.exe")
            Me.Initialize()
        End Sub
        Public Sub New(ByVal EncExePath As String)
            MyBase.New("avs2avi", "avs2avi.exe", EncExePath)
            Me.Initialize()
        End Sub
        Public Sub Initialize()

            m_FullName = "AVS-2-AVI"
            m_IsCritical = False
            m_Description = "Encoding with VFW codecs"
            m_DownloadLink = ""

            'commandline:  avs2avi "input.avs" "output.avi" -w -e -P 1 -c "xvid.dll or config file" -d divx -q 2000 -k 250 -f 8 -b "xvid.dll"
            'progress line structure: PROGRESS frame total fps filesize fps_avg time eta ???
            exp_progress_percent = New Regex("")
            exp_position = New Regex("")
            ' These regexes read fields by position. For "PROGRESS 120 1000 24.5 2048 23.0
            ' 00:00:05 40000" they capture frame 120, fps 24 (integer part only), file size 2048
            ' and ETA 40000.
            exp_frames = New Regex("PROGRESS ([0-9]+) ")
            exp_fps = New Regex("PROGRESS [0-9]+ [0-9]+ ([0-9]+)[.]?[0-9]* ")
            exp_bitrate = New Regex("")
            exp_bitrate_audio = New Regex("")
            exp_bitrate_video = New Regex("")
            exp_file_size = New Regex("PROGRESS [0-9]+ [0-9]+ [0-9.]+ ([0-9]+) ")
            exp_file_size_estimated = New Regex("")
            exp_eta = New Regex("PROGRESS [0-9]+ [0-9]+ [0-9.]+ [0-9]+ [^ ]+ [^ ]+ ([0-9]+)")

            With m_VideoFileFormats
                .Add("avi")
            End With
            'OUTPUT AUDIO format
            With m_AudioFileFormats
            End With
            'AUDIO CODECS
            With m_AudioCodecs
                .Add("disable") '/!\AUTO AUDIO CODEC(auto+output.m4v AND input.avi)
            End With
            'VIDEO CODECS
            With m_VideoCodecs
                .Add("vfw")
            End With

        End Sub

        Public Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            If StdOutLineHandler IsNot Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, AddressOf OutputDataReceived, AddressOf ErrorDataReceived)
            End If
        End Sub

        Public Sub OutputDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Progress lines replace the status line and are kept out of m_Log, so repeated
                ' updates do not flood the log; m_stdoutLine receives every non-empty line either
                ' way.
                If e.Data.Contains("PROGRESS") Then
                    'progress line need to be processed
                    Me.m_stdoutLine = e.Data
                    Me.m_StatusLine = e.Data
                Else
                    Me.m_stdoutLine = e.Data
                    m_Log &= vbCrLf & e.Data
                End If
            End If
        End Sub
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                Me.m_stderrLine = e.Data
                m_Log &= vbCrLf & e.Data
            End If
        End Sub

        Public Overrides ReadOnly Property Status_FileSize() As String
            Get
                ' CLng throws an InvalidCastException when the base value is not numeric text,
                ' such as when no progress line has matched yet.
                Return FormatFileSize(CLng(MyBase.Status_FileSize))
            End Get
        End Property

        Public Overrides ReadOnly Property Status_ETA() As String
            Get
                ' The ETA field is treated as milliseconds and rounded down to whole seconds:
                ' 40000 becomes 40 seconds, shown as "00:00:40".
                Return TimeSpan.FromSeconds(Math.Floor(CDbl(MyBase.Status_ETA) / 1000)).ToString
            End Get
        End Property

        Public Sub SaveBatchScript(ByVal file As String)
            Dim batchlines As String = ""
            batchlines &= "@ECHO OFF" & vbCrLf
            batchlines &= """" & Me.ExePath & """ " & Me.CommandString & vbCrLf
            batchlines &= "PAUSE"
            My.Computer.FileSystem.WriteAllText(file, batchlines, False, System.Text.Encoding.ASCII)
        End Sub
        Public Sub SaveCodecConfig(ByVal Passes As Integer)
            Dim CMDString As String = ""
            Dim ConfigFile As String
            ' The config file is named after the pass count inside folder_presets_codec_vfw, so
            ' Passes = 2 gives "2.conf"; the path is quoted so spaces survive on the command line.
            ConfigFile = " """ & IO.Path.Combine(folder_presets_codec_vfw, Passes.ToString & ".conf") & """"
            CMDString &= "dummy.avs -w -e -P " & Passes.ToString & " -s" & ConfigFile
            Me.Execute(CMDString, False)
            ' Pumps window messages until the process exits, so this call blocks its caller while
            ' the UI stays responsive; it depends on Execute having started Proc.
            Do
                Application.DoEvents()
            Loop Until Proc.HasExited
        End Sub
    End Class

End Module
