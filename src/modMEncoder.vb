' Wraps the MEncoder command-line tool as an Encoder. The constructors fill in the tool's name,
' the regexes for its progress output and the container and codec names it accepts. Callers build
' command lines through EncodeFile or the two split methods, and all of them run through Execute.
' Execute sends standard output to OutputDataReceived unless the caller gives its own handler, and
' that method keeps progress lines as the status line and appends every other line to the log.
' GetFormatOption turns the target's extension into container switches, and RunVFW2MEnc starts a
' separate helper with a codec and config file and waits for it to finish.
Imports System.IO
Imports System.Text.RegularExpressions

Public Module modMEncoder

    Public Class MEncoder
        Inherits Encoder

        Public version As String = ""


        ''' <summary>
        ''' Initialize runs after the base constructor so that ParentFolder, a base-class property,
        ''' is available for the subfont.ttf search.
        ''' </summary>
        Sub New()
            MyBase.New("mencoder", "mencoder.exe")
            Initialize()
        End Sub
        Sub New(EncExePath As String)
            MyBase.New("mencoder", "mencoder.exe", EncExePath)
            Initialize()
        End Sub
        Public Sub Initialize()
            m_FullName = "MEncoder"
            m_IsCritical = False
            m_Description = "Encoding XVID video"
            m_DownloadLink = ""
            '------------------------------------------------------

            If ParentFolder <> "" Then
                ' Searches every subfolder under ParentFolder. If several subfont.ttf files exist,
                ' the first one returned is kept, and if none is found SubFont stays empty; when
                ' ParentFolder is empty, no search is made and m_SubFont keeps its initial value.
                If My.Computer.FileSystem.GetFiles(ParentFolder, FileIO.SearchOption.SearchAllSubDirectories, "subfont.ttf").Count > 0 Then
                    m_SubFont = My.Computer.FileSystem.GetFiles(ParentFolder, FileIO.SearchOption.SearchAllSubDirectories, "subfont.ttf")(0)
                Else
                    m_SubFont = ""
                End If

            End If

            '------------------------------------------------------
            'progress/speed status regular expressions
            exp_progress_percent = New Regex("\(([ 0-9]+)[.]?[0-9]*%\)") '(45%)
            ' Each capture group holds only the whole-number part, plus any leading spaces: "Pos:
            ' 123.51s" yields " 123", and the line above reads "(45.7%)" as "45".
            exp_position = New Regex("Pos:([ 0-9]+)[.]?[0-9]*") 'Pos: 123.51s (768)
            exp_frames = New Regex("([ 0-9]+)f ") '768f 
            exp_fps = New Regex("([ 0-9]+)[.]?[0-9]*fps") '99.12fps
            ' exp_bitrate keeps both numbers as one group, so "[128:320]" yields "128:320"; the
            ' next two patterns take "128" and "320" separately.
            exp_bitrate = New Regex("\[([ 0-9]+:[ 0-9]+)\]") '[128:320]
            exp_bitrate_audio = New Regex("\[([ 0-9]+)[.]?[0-9]*:") '[128:
            exp_bitrate_video = New Regex(":([ 0-9]+)[.]?[0-9]*\]") ':320]
            exp_file_size = New Regex("")
            ' Captures the number before "mb", for example "700" from "700.4mb".
            ' Status_FileSizeEstimated adds the unit back.
            exp_file_size_estimated = New Regex("([ 0-9]+)[.]?[0-9]*mb")
            ' Captures the number before "min", for example "12" from "12.5min". Status_ETA adds
            ' the unit back.
            exp_eta = New Regex("([ 0-9]+)[.]?[0-9]*min")


            'tool/codec capabilities
            With m_VideoFileFormats
                .Add("3g2")
                .Add("3gp")
                .Add("asf")
                .Add("avi")
                .Add("avm2")
                .Add("dv")
                .Add("ffm")
                .Add("flv")
                .Add("mkv")
                .Add("mov")
                .Add("mp4")
                .Add("mpeg")
                .Add("mpegts")
                .Add("nut")
                .Add("psp")
                .Add("ipod")
                .Add("rawaudio")
                .Add("rawvideo")
                .Add("rm")
                .Add("swf")
                .Add("wmv")
            End With

            ' No audio-only container formats are registered for this tool.
            With m_AudioFileFormats
            End With

            With m_AudioCodecs
                .Add("disable")
                .Add("copy")
                .Add("libfaac")
                .Add("ac3")
                .Add("alac")
                .Add("flac")
                .Add("g726")
                .Add("mp2")
                .Add("libmp3lame")
                .Add("pcm")
                .Add("sonic")
                .Add("sonicls")
                .Add("wmav1")
                .Add("wmav2")
            End With

            With m_VideoCodecs
                .Add("copy")
                .Add("asv1")
                .Add("asv2")
                .Add("dvvideo")
                .Add("ffv1")
                .Add("ffvhuff")
                .Add("flashsv")
                .Add("flv")
                .Add("huffyuv")
                .Add("jpegls")
                .Add("h261")
                .Add("h263")
                .Add("h263p")
                .Add("libx264")
                .Add("mjpeg")
                .Add("mpeg1video")
                .Add("mpeg2video")
                .Add("mpeg4")
                .Add("msmpeg4v2")
                .Add("msmpeg4")
                .Add("qtrle")
                .Add("rv10")
                .Add("rv20")
                .Add("svq1")
                .Add("snow")
                .Add("rawvideo")
                .Add("wmv1")
                .Add("wmv2")
                .Add("libxvid")
            End With

        End Sub

        ''' <summary>
        ''' A caller-supplied stdout handler replaces OutputDataReceived entirely, so m_StatusLine
        ''' and m_Log are then not updated by this class. The stderr handler is passed through
        ''' unchanged in both branches.
        ''' </summary>
        Public Overrides Sub Execute(Commandline As String, CMDScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)
            If StdOutLineHandler IsNot Nothing Then
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, StdOutLineHandler, StdErrLineHandler)
            Else
                MyBase.Execute(Commandline, CMDScriptMode, OnExitHandler, AddressOf OutputDataReceived, StdErrLineHandler)
            End If
            
        End Sub

        Public Sub OutputDataReceived(sender As Object, e As DataReceivedEventArgs)
            ' Null or empty lines are dropped; Process reports null Data when the output stream
            ' closes.
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Lines containing "Pos:" are MEncoder's repeating progress lines. They only
                ' replace the status line and stay out of the log, so the log does not grow with
                ' every update.
                If e.Data.Contains("Pos:") Then
                    m_stdoutLine = e.Data
                    m_StatusLine = e.Data
                Else
                    m_stdoutLine = e.Data
                    m_Log += vbCrLf + e.Data
                End If
            End If
        End Sub

#Region "Properties"
        ''' <summary>
        ''' Executable that RunVFW2MEnc launches. ExePath_VFW2Menc and ParentFolder_VFW2Menc both
        ''' read it.
        ''' </summary>
        Dim m_VFW2MEncTool As String = ""
        Dim m_folderVFW2MEncTool As String = ""
        Dim m_folderCodecs As String = ""
        Dim m_folderConfig As String = ""
        ReadOnly Property ExePath_VFW2Menc() As String
            Get
                Return m_VFW2MEncTool
            End Get
        End Property
        ReadOnly Property ParentFolder_VFW2Menc() As String
            Get
                Return IO.Path.GetDirectoryName(m_VFW2MEncTool)
            End Get
        End Property
        ''' <summary>
        ''' Recomputed from ParentFolder on every read. RunVFW2MEnc joins a codec file name onto it,
        ''' and ConfigFolder below works the same way with "config".
        ''' </summary>
        ReadOnly Property CodecsFolder() As String
            Get
                Return IO.Path.Combine(ParentFolder, "codecs")
            End Get
        End Property
        ReadOnly Property ConfigFolder() As String
            Get
                Return IO.Path.Combine(ParentFolder, "config")
            End Get
        End Property

        Dim m_SubFont As String = ""
        ReadOnly Property SubFont() As String
            Get
                Return m_SubFont
            End Get
        End Property

        ''' <summary>
        ''' Appends the unit that exp_file_size_estimated leaves out of its capture, so a base value
        ''' of "700" reads "700 MB".
        ''' </summary>
        Overrides ReadOnly Property Status_FileSizeEstimated As String
            Get
                Return MyBase.Status_FileSizeEstimated & " MB"
            End Get
        End Property
        ''' <summary>
        ''' Returns the same text as Status_FileSizeEstimated, unit included.
        ''' </summary>
        Overrides ReadOnly Property Status_FileSize As String
            Get
                Return Status_FileSizeEstimated
            End Get
        End Property
        ''' <summary>
        ''' Appends the unit that exp_eta leaves out of its capture, so "12" reads "12 min".
        ''' </summary>
        Overrides ReadOnly Property Status_ETA As String
            Get
                Return MyBase.Status_ETA & " min"
            End Get
        End Property
#End Region

        'Save a batch-file containing the execution commands
        Public Sub SaveBatchScript(file As String)
            Dim fileContents As String = ""

            fileContents += "@ECHO OFF" & vbCrLf

            ' The script has three lines: echo off, the quoted executable path followed by
            ' CommandString, and PAUSE, which keeps the console window open so the output can be
            ' read.
            fileContents += """" & ExePath & """ " & CommandString & vbCrLf

            fileContents += "PAUSE"

            ' Passing False overwrites any existing file instead of appending to it.
            My.Computer.FileSystem.WriteAllText(file, fileContents, False, System.Text.Encoding.ASCII)

        End Sub

        Sub RunVFW2MEnc(codecFileName As String, configFileName As String)
            Dim myCmd As New Process
            ' The codec and config paths are both absolute, under the mencoder folder.
            myCmd.StartInfo.Arguments = "-d """ & Path.Combine(CodecsFolder, codecFileName) & """ -s """ & Path.Combine(ConfigFolder, configFileName) & """"

            myCmd.StartInfo.FileName = m_VFW2MEncTool

            'force cmd window to run hidden
            myCmd.StartInfo.UseShellExecute = False
            ' CreateNoWindow only takes effect when UseShellExecute is False, so both settings are
            ' needed to keep the console hidden.
            myCmd.StartInfo.CreateNoWindow = True

            'run process
            myCmd.Start()

            'wait until the vfw2menc process has exited, like encoder.execute OnExitHandler event
            Do
                ' Pumps UI messages while polling, which keeps the form responsive. The method
                ' returns only after the helper has exited.
                Application.DoEvents()
            Loop Until myCmd.HasExited
            ' Releases the process handle once the exit has been observed.
            myCmd.Dispose()
        End Sub

        Public Sub EncodeFile(Source As String, SourceOptions As String, Target As String, TargetOptions As String, Optional ByRef StatusLabel As Label = Nothing)
            Dim cl As String = ""
            ' Order is source options, quoted source, target options, then -o with the quoted
            ' target. For example, "-ss 10", a.avi, "-of avi" and b.avi give -ss 10 "a.avi" -of
            ' avi -o "b.avi". Trimming removes the leading space that GetFormatOption's strings
            ' carry.
            cl = SourceOptions.Trim & " """ & Source & """ " & TargetOptions.Trim & " -o """ & Target & """"
            ' No handlers are passed, so Execute installs OutputDataReceived to collect progress
            ' and log lines.
            Execute(cl.Trim, False)
        End Sub
        Public Sub SplitFileByTime(Source As String, Target As String, StartPositionMillis As Long, EndPositionMillis As Long, Optional ByRef StatusLabel As Label = Nothing)
            ' Both streams are copied rather than re-encoded, so the part is cut without quality
            ' loss, while the container still follows the target's extension.
            Dim Options As String = GetFormatOption(Target) & " -ovc copy -oac copy"
            ' -endpos takes a duration here, not an end position: a start of 10000 ms and an end
            ' of 25000 ms give -ss from 10000 and -endpos from 15000.
            Dim commands As String = " -ss " & getStringFromMillis(StartPositionMillis, True) & " -endpos " & getStringFromMillis(EndPositionMillis - StartPositionMillis, True)
            EncodeFile(Source, commands, Target, Options, StatusLabel)
        End Sub

        Public Sub SplitFileBySize(Source As String, Target As String, StartPos As Long, EndPos As Long, Optional ByRef StatusLabel As Label = Nothing)
            Dim Options As String = GetFormatOption(Target) & " -ovc copy -oac copy"
            ' Byte-based variant: StartPos 1000 and EndPos 5000 give "-sb 1000 -endpos 4000b",
            ' where the b suffix makes the length a byte count.
            Dim commands As String = " -sb " & StartPos.ToString & " -endpos " & (EndPos - StartPos).ToString & "b"
            EncodeFile(Source, commands, Target, Options, StatusLabel)
        End Sub

        Public Function GetFormatOption(file As String) As String
            'add default options
            Dim options As String = ""

            'add options for the container format
            Select Case IO.Path.GetExtension(file).ToLowerInvariant()
                ' The extension is lowercased first, so "clip.MKV" matches ".mkv". Every option
                ' string starts with a space so it can be concatenated directly.
                Case ".asf", ".wmv"
                    options += " -of lavf -lavfopts format=asf"
                Case ".avi"
                    options += " -of avi"
                Case ".flv"
                    options += " -of lavf -lavfopts format=flv"
                Case ".mkv"
                    options += " -of lavf -lavfopts format=matroska"
                ' Only ".mpg" selects the MPEG muxer; ".mpeg" is not listed and falls through to
                ' Case Else.
                Case ".mpg"
                    options += " -of mpeg"
                Case ".mp4"
                    options += " -of lavf -lavfopts format=mp4"
                Case ".mov"
                    options += " -of lavf -lavfopts format=mov"
                Case ".rm"
                    options += " -of lavf -lavfopts format=rm"
                Case ".swf"
                    options += " -of lavf -lavfopts format=swf"
                ' Unknown extensions and files with no extension get the AVI muxer.
                Case Else
                    options += " -of avi"
            End Select

            Return options

        End Function

    End Class

End Module
