Imports System
Imports System.Runtime.InteropServices
Imports System.Xml.XPath
Imports System.Text
Imports System.IO
Imports System.Text.RegularExpressions

Public Module modIVFEnc

    ''' <summary>
    ''' Wraps ivfenc.exe, producing webm output with libvpx video and libvorbis audio.
    ''' </summary>
    Public Class IVFEnc
        Inherits Encoder

        ''' <summary>
        ''' Public and starting empty, so callers reading it get "" until something assigns a value.
        ''' </summary>
        Public version As String = ""

        ''' <summary>
        ''' Shadows hides the base member of the same name, so values stored here are invisible to
        ''' base-class code that reads its own field.
        ''' </summary>
        Private Shadows m_Status_ProgressPercent As String
        Private Shadows m_stdoutLine As String

        ''' <summary>
        ''' Both constructors run Initialize after the base constructor, so the patterns and codec
        ''' lists are set whichever path is used.
        ''' </summary>
        Public Sub New()
            MyBase.New("ivfenc", "ivfenc.exe")

            Call Initialize()
        End Sub

        Public Sub New(ByVal EncExePath As String)
            MyBase.New("ivfenc", "ivfenc.exe", EncExePath)

            Call Initialize()
        End Sub

        ''' <summary>
        ''' Each call repeats the Add calls below, so calling it again after construction adds the
        ''' same entries a second time.
        ''' </summary>
        Public Sub Initialize()
            ' An empty pattern is how Status_ProgressPercent knows no percentage can be read, so
            ' it falls back to "0".
            exp_progress_percent = New Regex("")
            exp_position = New Regex("")
            ' Sample captures: " - 120/500" gives 120, "25.3 fps" gives 25, and "eta 00:01:23"
            ' gives 00:01:23.
            exp_frames = New Regex(" - ([ 0-9]+)[/]?[ 0-9]*")
            exp_fps = New Regex("([ 0-9]+)[.]?[0-9]* fps")
            ' As with fps, only the whole part is captured, and the leading space class can pull
            ' in spaces, so " 850.2 kb" gives " 850".
            exp_bitrate = New Regex("([ 0-9]+)[.]?[0-9]* kb")
            exp_bitrate_audio = New Regex("")
            exp_bitrate_video = New Regex("")
            exp_file_size = New Regex("")
            exp_file_size_estimated = New Regex("")
            exp_eta = New Regex("eta ([0-9:.]+)")

            With m_VideoFileFormats
                .Add("webm")
            End With

            ' No audio-only file format is added; Vorbis audio is offered only as a codec.
            With m_AudioFileFormats
            End With

            With m_AudioCodecs
                .Add("libvorbis")
            End With

            With m_VideoCodecs
                .Add("libvpx")
            End With
        End Sub

        Public Overloads Overrides Sub Execute( _
                                    ByVal Commandline As String, _
                                    ByVal CMDScriptMode As Boolean, _
                                    Optional ByRef OnExitHandler As EventHandler = Nothing, _
                                    Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, _
                                    Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            ' Only StdOutLineHandler is checked. When it is Nothing, the built-in stderr handler
            ' replaces any StdErrLineHandler passed.
            If StdOutLineHandler Is Nothing Then
                ' Passing ErrorDataReceived routes the encoder's stderr, where its progress text
                ' appears, through the parsing below.
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, AddressOf ErrorDataReceived)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            End If

        End Sub

        ''' <summary>
        ''' Each stderr line lands in at most one branch, checked in order, so a line holding both
        ''' "Pass" and "frame=" becomes the status line.
        ''' </summary>
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' "Pass" and "indexing input file" lines become StatusLine. "frame=" lines are
                ' discarded, and all other lines are logged.
                If e.Data.Contains("Pass") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("indexing input file") Then
                    m_stderrLine = e.Data
                    m_StatusLine = e.Data
                ElseIf e.Data.Contains("frame=") Then
                Else
                    m_stderrLine = e.Data
                    ' Every logged line is prefixed with vbNewLine, so the log grows by one line
                    ' per unmatched stderr line.
                    m_Log = m_Log & vbNewLine & e.Data
                End If
            End If
        End Sub

        Public Overrides ReadOnly Property Status_Bitrate() As String
            Get
                ' " k" is appended even when the base value is empty, giving " k".
                Return MyBase.Status_Bitrate & " k"
            End Get
        End Property

        Public Overrides ReadOnly Property Status_ProgressPercent() As String
            Get
                ' With an empty pattern no percentage is read and the property returns "0". During
                ' indexing the value gets the prefix "[Indexing] ".
                If exp_progress_percent.ToString <> "" Then
                    ' Matches Instance
                    exp_matches_progress_percent = exp_progress_percent.Matches(StatusLine)

                    ' Only the first match is used, and Replace on that text with "$1" leaves just
                    ' capture group 1, which is then trimmed.
                    If exp_matches_progress_percent.Count > 0 Then
                        ' Get Result
                        m_Status_ProgressPercent = exp_matches_progress_percent(0).ToString

                        ' Replace stuff with nothing
                        m_Status_ProgressPercent = exp_progress_percent.Replace(m_Status_ProgressPercent, "$1")

                        ' "indexing" catches the lines that ErrorDataReceived stores for "indexing
                        ' input file".
                        If StatusLine.Contains("indexing") Then
                            Return "[Indexing] " & m_Status_ProgressPercent.Trim
                        Else
                            Return m_Status_ProgressPercent.Trim
                        End If
                    End If
                End If
                ' Also reached when the pattern finds no match in StatusLine.
                Return "0"
            End Get
        End Property

        Public Sub SaveBatchScript(ByVal file As String)
            Dim strScript As String = ""
            strScript &= "@ECHO OFF" & vbNewLine
            ' The executable path is quoted with Chr(34) so a path containing spaces stays one
            ' argument; CommandString follows unquoted.
            strScript &= Chr(34) & ExePath & Chr(34) & " " & CommandString & vbNewLine
            ' PAUSE keeps the console window open after the encoder finishes so its output can be
            ' read.
            strScript &= "PAUSE"
            ' ASCII encoding turns non-ASCII path characters into "?". An existing file is
            ' overwritten.
            My.Computer.FileSystem.WriteAllText(file, strScript, False, System.Text.Encoding.ASCII)
        End Sub

    End Class

End Module
