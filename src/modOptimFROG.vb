' Wraps the OptimFROG command-line encoder as an audio-only Encoder. Both constructors call
' Initialize right after the base constructor, so the base-class name, progress pattern and format
' lists are filled before any run. Execute starts the tool and, unless the caller brings its own
' handlers, routes stderr through ErrorDataReceived. That parser sorts each line into the shared
' status, line and log fields held by the base class. SaveBatchScript writes the same command out
' as a standalone batch file.
Imports System.IO
Imports System.Text.RegularExpressions

Public Module modOptimFROG
    ' ///////////////////////////////////////////////////////////////////////
    Public Class OptimFROG
        Inherits Encoder
        Public version As String = ""
        Private sAudioCodec As String
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub New()
            ' The first argument is the short tool name and the second the default executable file
            ' name; the overload below also passes an explicit executable path.
            MyBase.New("ofr", "ofr.exe")
            Initialize()
        End Sub
        Public Sub New(ByVal EncExePath As String)
            MyBase.New("ofr", "ofr.exe", EncExePath)
            Initialize()
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub Initialize()
            m_FullName = "OptimFROG"
            m_IsCritical = False
            m_Description = "Encoding OFR audio"
            m_DownloadLink = ""

            ' Initialize Regex objects
            exp_progress_percent = New Regex("([ 0-9]+)% complete")
            ' Only the progress pattern captures anything: on " 42% complete" group 1 holds " 42".
            ' The other patterns are empty, and an empty pattern matches the empty string at the
            ' start of any input, so it yields no value.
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
            With m_AudioFileFormats
                .Add("ofr")
            End With
            With m_AudioCodecs
                .Add("ofr")
            End With
            With m_VideoCodecs
                ' A video codec list holding only "disable" marks the tool as audio-only.
                .Add("disable")
            End With
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Overrides Sub Execute(ByVal Commandline As String, ByVal CMDScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            ' The class's own stderr parser is installed only when no stdout handler is given, and
            ' in that case any StdErrLineHandler passed in is not used. A caller who wants a
            ' custom stderr handler must supply a stdout handler as well.
            If StdOutLineHandler Is Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, AddressOf ErrorDataReceived)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            End If
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            ' A null Data marks the end of the stream and is skipped along with blank lines. Lines
            ' containing "% complete" replace the status line; every other line becomes the latest
            ' plain line and is appended to the log.
            If Not String.IsNullOrEmpty(e.Data) Then
                If e.Data.Contains("% complete") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                Else
                    m_stdoutLine = e.Data
                    m_Log = m_Log & vbNewLine & e.Data
                End If
            End If
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub SaveBatchScript(ByVal file As String)
            Dim bat As String = ""
            bat &= "@ECHO OFF" & vbNewLine
            ' The executable path is quoted so that paths with spaces survive. PAUSE keeps the
            ' console open after the run, and the file is overwritten in ASCII each time.
            bat &= """" & ExePath & """ " & CommandString & vbNewLine
            bat &= "PAUSE"
            My.Computer.FileSystem.WriteAllText(file, bat, False, System.Text.Encoding.ASCII)
        End Sub
    End Class

End Module
