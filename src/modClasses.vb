' Holds the shared types for running external command-line tools and for tracking a job's work. A
' Worker owns one wrapper object per encoder name. Its ExecuteActiveTask picks one of them by the
' task's encoder name, fills a %VBITRATE% placeholder from the target size, starts the process
' through Encoder.Execute, then starts a half-second timer whose handler can poll the encoder's
' Status_ properties. Encoder launches either the executable or a generated cmd script with all
' three standard streams redirected, and it collects output lines into a log under a lock. A MAPI
' wrapper copies recipients and attachments into unmanaged memory for one send call and frees them
' afterwards, while smaller classes hold tasks, filters, files to add and time segments.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices

''' <summary>
''' Types nested in a module are reachable without qualifying them by the module name, so other code
''' can use these classes by their bare names.
''' </summary>
Public Module modClasses

	''' <summary>
	''' Runs one task at a time for its AssignedJob. ActiveTask and ActiveEncoderInstance change
	''' with each run, while the wrapper objects below are created once with the Worker and reused
	''' for every task it runs.
	''' </summary>
	Public Class Worker

		''' <summary>
		''' Read by ExecuteActiveTask for the target audio file, target extension,
		''' OutputContainsAudio and source duration, so it must be set before running any task whose
		''' arguments contain %VBITRATE%.
		''' </summary>
		Public AssignedJob As Job = Nothing
		''' <summary>
		''' Set by ExecuteActiveTask to one of the wrapper fields below. An encoder name that
		''' matches no case leaves whatever the previous task set, or Nothing on the first run.
		''' </summary>
		Public ActiveEncoderInstance As IEncoder
		''' <summary>
		''' Must be set before ExecuteActiveTask. Its Arguments string is rewritten in place when it
		''' holds %VBITRATE%.
		''' </summary>
		Public ActiveTask As Task
		''' <summary>
		''' Each Worker creates its own wrapper objects, so its processes, logs and status lines are
		''' separate from those of other Workers.
		''' </summary>
		Public FFmpegInstance As IEncoder = New modFFmpeg.FFmpeg
		Public MPlayerInstance As IEncoder = New modMPlayer.MPlayer
		Public MEncoderInstance As IEncoder = New modMEncoder.MEncoder
		Public FFmpeg2TheoraInstance As IEncoder = New modFF2Theora.FFmpeg2Theora
		Public X264Instance As IEncoder = New modX264.X264
		Public XvidEncRawInstance As IEncoder = New modXvidEncRaw.XvidEncRaw
		Public LameEncInstance As IEncoder = New modLAME.LAME
		Public FaacEncInstance As IEncoder = New modFAAC.FAAC
		Public NeroAACInstance As IEncoder = New modNeroAAC.NeroAAC
		Public OggEncInstance As IEncoder = New modOggEnc.OggEnc
		Public Avs2AviInstance As IEncoder = New modAVS2AVI.AVS2AVI
		Public WavPackInstance As IEncoder = New modWavPack.WavPack
		Public MKVMergeInstance As IEncoder = New modMKVMerge.MKVMerge
        Public MP4BoxInstance As IEncoder = New modMP4Box.MP4Box
        Public FLACInstance As IEncoder = New modFLAC.FLAC
        Public MPCInstance As IEncoder = New modMusePack.MusePack
        Public APEInstance As IEncoder = New modAPE.APE
        Public OFRInstance As IEncoder = New modOptimFROG.OptimFROG
        Public ShortenInstance As IEncoder = New modShorten.Shorten
        Public TTAInstance As IEncoder = New modTTA.TTA
        Public SpeexInstance As IEncoder = New modSpeex.Speex
        Public WaviInstance As IEncoder = New modWavi.Wavi
		Public FFIndexInstance As IEncoder = New modFFIndex.FFIndex

		''' <summary>
		''' Created stopped; ExecuteActiveTask starts it after launching the process, and nothing in
		''' this class stops it.
		''' </summary>
		Public ProgressTimer As New Timer

		''' <summary>
		''' The caller supplies the tick handler. Storing the Worker in Tag lets one shared handler
		''' find which Worker's encoder to poll on each tick, and the 500 ms interval sets the
		''' polling rate.
		''' </summary>
		Public Sub New(ByVal ProgressTimerHandler As EventHandler)
			ProgressTimer.Tag = Me
			ProgressTimer.Interval = 500
			AddHandler ProgressTimer.Tick, ProgressTimerHandler
		End Sub

		''' <summary>
		''' Chooses the wrapper by encoder name, substitutes a computed video bitrate when asked,
		''' starts the process, and then starts the progress timer.
		''' </summary>
		Public Sub ExecuteActiveTask(ByRef OnExitHandler As EventHandler)

			' Names are compared against the lowercase literals below; each case maps one name to
			' one wrapper field.
			Select Case ActiveTask.EncoderName
			Case "ffmpeg"
				ActiveEncoderInstance = FFmpegInstance
			Case "mplayer"
				ActiveEncoderInstance = MPlayerInstance
			Case "mencoder"
				ActiveEncoderInstance = MEncoderInstance
			Case "ffmpeg2theora"
				ActiveEncoderInstance = FFmpeg2TheoraInstance
			Case "x264"
				ActiveEncoderInstance = X264Instance
			Case "xvid_encraw"
				ActiveEncoderInstance = XvidEncRawInstance
			Case "lame"
				ActiveEncoderInstance = LameEncInstance
			Case "faac"
				ActiveEncoderInstance = FaacEncInstance
			Case "nero_aac"
				ActiveEncoderInstance = NeroAACInstance
			Case "oggenc"
				ActiveEncoderInstance = OggEncInstance
			Case "avs2avi"
				ActiveEncoderInstance = Avs2AviInstance
			Case "wavi"
				ActiveEncoderInstance = WaviInstance
			Case "wavpack"
				ActiveEncoderInstance = WavPackInstance
			Case "mkvmerge"
				ActiveEncoderInstance = MKVMergeInstance
            Case "mp4box"
                ActiveEncoderInstance = MP4BoxInstance
            Case "flac"
				ActiveEncoderInstance = FLACInstance
            Case "mpc"
				ActiveEncoderInstance = MPCInstance
			Case "ape"
				ActiveEncoderInstance = APEInstance
			Case "ofr"
				ActiveEncoderInstance = OFRInstance
			Case "shorten"
				ActiveEncoderInstance = ShortenInstance
			Case "tta"
				ActiveEncoderInstance = TTAInstance
			Case "speex"
				ActiveEncoderInstance = SpeexInstance
			Case "ffindex"
				ActiveEncoderInstance = FFIndexInstance
			End Select

			' Only arguments containing the placeholder get a computed bitrate; all other tasks
			' pass their arguments to the encoder unchanged.
			If ActiveTask.Arguments.Contains("%VBITRATE%") Then
                ' Stays 0 when the job has no target audio file or it is not on disk yet, so the
                ' whole target size, less overhead, goes to video.
                Dim ExpectedAudioSize As Long = 0
				If Not AssignedJob.TargetAudioFile Is Nothing AndAlso My.Computer.FileSystem.FileExists(AssignedJob.TargetAudioFile.FullPath) Then
					ExpectedAudioSize = AssignedJob.TargetAudioFile.FileSize
				End If
				Dim ExpectedRequiredStorage As Long = 0
				' Percentage of the target size reserved for container overhead. Extensions other
				' than .mkv and .avi reserve nothing. Example: TargetSize 100 for an .mkv with
				' audio reserves ceil(104857600 * 0.22 / 100) = ceil(230686.72) = 230687 bytes.
				Dim AVDeviation As Double = 0
				Select Case AssignedJob.TargetFile.Extension
					Case ".mkv"
						If AssignedJob.OutputContainsAudio Then
							AVDeviation = 0.22
						Else
							AVDeviation = 0.1
						End If
					Case ".avi"
						If AssignedJob.OutputContainsAudio Then
							AVDeviation = 0.64
						Else
							AVDeviation = 1.5
						End If
				End Select

				' Dividing by 100 turns AVDeviation into a fraction, and Math.Ceiling rounds the
				' reserve up to a whole byte.
				ExpectedRequiredStorage = Math.Ceiling((frmMain.TargetSize * 1024 * 1024) * (AVDeviation / 100))
				' TargetSize is taken in mebibytes. The audio file's size and the expected container
				' overhead are subtracted and the rest goes to video. Example without overhead:
				' TargetSize 100 with a 10 MiB audio file gives
				' 104857600 - 10485760 = 94371840 bytes for video.
				Dim ExpectedVideoSize As Long = (frmMain.TargetSize * 1024 * 1024) - ExpectedAudioSize - ExpectedRequiredStorage
				' Bytes times 8, divided by the duration in seconds, gives bits per second.
				' Example: 94371840 bytes over a 600000 ms source is 754974720 / 600 = 1258291.2,
				' which Floor makes 1258291.
				Dim ExpectedVideoBitrate As Long = Math.Floor(((ExpectedVideoSize * 8) / (AssignedJob.SourceFile.General.DurationMillis / 1000)))
				' This one encoder name gets the value in bits per second. Every other encoder
				' gets whole kbit/s, so 1258291 becomes 1258.
				If ActiveTask.EncoderName = "ffmpeg" Then
					ActiveTask.Arguments = ActiveTask.Arguments.Replace("%VBITRATE%", ExpectedVideoBitrate.ToString)
				Else
					ActiveTask.Arguments = ActiveTask.Arguments.Replace("%VBITRATE%", Math.Floor(ExpectedVideoBitrate / 1000).ToString)
				End If
			End If

			ActiveEncoderInstance.Execute(ActiveTask.Arguments, ActiveTask.ScriptMode, OnExitHandler)
			' The timer starts only after this pause, so its first tick comes at least 700 ms
			' after Execute returns.
			Threading.Thread.Sleep(200)
			ProgressTimer.Start()
		End Sub

	End Class

	''' <summary>
	''' Pairs display text with a stored value. ToString returns Text, so list controls that show
	''' items through ToString display Text while code reads Value.
	''' </summary>
	Public Class ListItem

		Private m_Text As String
		Private m_Value As String
		Public Property Text() As String
			Get
				Return m_Text
			End Get
			Set(ByVal value As String)
				m_Text = value
			End Set
		End Property
		Public Property Value() As String
			Get
				Return m_Value
			End Get
			Set(ByVal value As String)
				m_Value = value
			End Set
		End Property

		''' <summary>
		''' The first argument becomes Text and the second becomes Value.
		''' </summary>
		Public Sub New(ByVal name As String, ByVal value As String)
			Me.Text = name
			Me.Value = value
		End Sub

		Public Overrides Function ToString() As String
			Return Me.Text
		End Function

	End Class

	''' <summary>
	''' Base for the tool wrappers. Derived classes can set the protected fields (names, format and
	''' codec lists, exp_ patterns) that this class reads. This class handles starting the process,
	''' capturing output, parsing status, and suspending, resuming and killing through the process
	''' manager.
	''' </summary>
	Public MustInherit Class Encoder
		Implements IEncoder

		Protected m_Name As String = ""
		Protected m_FullName As String = ""
		Protected m_IsCritical As Boolean = False
		Protected m_DownloadLink As String = ""
		Protected m_Description As String = ""
		''' <summary>
		''' Set only by the constructors and read by ExeName, the missing-file message and the
		''' process manager calls, which act on this name.
		''' </summary>
		Private m_ExeName As String = ""
		Private m_ExePath As String = ""
		Private m_ParentFolder As String = ""
		Protected m_AudioFileFormats, m_VideoFileFormats As List(Of String)
		Protected m_AudioCodecs, m_VideoCodecs As List(Of String)
		''' <summary>
		''' Replaced by a new Process on each Execute, after the previous one is disposed.
		''' IsRunning, Priority, ProcID and the tree controls all act on whichever object is
		''' current.
		''' </summary>
		Public Proc As Process
		Private m_CommandString As String = ""
		Private m_ScriptMode As Boolean = False
		Protected m_stderrLine As String = ""
		Protected m_stdoutLine As String = ""
		''' <summary>
		''' Execute resets this to empty and the Status_ getters parse it; this class writes nothing
		''' else to it.
		''' </summary>
		Protected m_StatusLine As String = ""
		''' <summary>
		''' Grows by one CRLF-prefixed entry per nonempty output line and per input line; Log trims
		''' the leading break.
		''' </summary>
		Protected m_Log As String = ""
		''' <summary>
		''' Lock taken by ReceiveLine around every line handler. It is private, so only this class
		''' can take it.
		''' </summary>
		Private ReadOnly m_LogLock As New Object
		''' <summary>
		''' Nothing until the first Execute; WriteToStdInput checks for that.
		''' </summary>
		Protected m_stdin As StreamWriter
		''' <summary>
		''' Kept so RemoveOnExitHandler can detach the same delegate that Execute attached.
		''' </summary>
		Protected m_OnExitHandler As EventHandler

		''' <summary>
		''' Each getter uses its pattern's first capture group as the value; a pattern whose
		''' ToString is empty switches the matching Status_ getter off.
		''' </summary>
		Protected exp_position, exp_progress_percent, exp_fps, exp_frames As Regex
		Protected exp_file_size, exp_file_size_estimated, exp_bitrate, exp_bitrate_audio, exp_bitrate_video As Regex
		Protected exp_eta As Regex
		''' <summary>
		''' Hold the result of the most recent call to the matching getter; they are overwritten on
		''' every read.
		''' </summary>
		Protected exp_matches_position, exp_matches_progress_percent, exp_matches_fps, exp_matches_frames As MatchCollection
		Protected exp_matches_file_size, exp_matches_file_size_estimated, exp_matches_bitrate, exp_matches_bitrate_audio, exp_matches_bitrate_video As MatchCollection
		Protected exp_matches_eta As MatchCollection
		''' <summary>
		''' Shared scratch string that every Status_ getter writes before returning.
		''' </summary>
		Private m_StatusValue As String

#Region "Properties"
		Public ReadOnly Property Name() As String Implements IEncoder.Name
			Get
				Return m_Name
			End Get
		End Property
		Public ReadOnly Property FullName() As String Implements IEncoder.FullName
			Get
				Return m_FullName
			End Get
		End Property
		Public ReadOnly Property IsCritical() As Boolean Implements IEncoder.IsCritical
			Get
				Return m_IsCritical
			End Get
		End Property
		Public ReadOnly Property DownloadLink() As String Implements IEncoder.DownloadLink
			Get
				Return m_DownloadLink
			End Get
		End Property
		Public ReadOnly Property Description() As String Implements IEncoder.Description
			Get
				Return m_Description
			End Get
		End Property
		Public ReadOnly Property ExeName() As String Implements IEncoder.ExeName
			Get
				Return m_ExeName
			End Get
		End Property
		Public Property ExePath() As String Implements IEncoder.ExePath
			Get
				Return m_ExePath
			End Get
			Set(ByVal value As String)
				m_ExePath = value
			End Set
		End Property
		''' <summary>
		''' Empty when no path is known. Execute then passes it as the working directory, and an
		''' empty working directory makes the process start in the current directory.
		''' </summary>
		Public ReadOnly Property ParentFolder() As String Implements IEncoder.ParentFolder
			Get
				If Not m_ExePath = "" Then
					Return IO.Path.GetDirectoryName(m_ExePath)
				Else
					Return ""
				End If
			End Get
		End Property
		Public ReadOnly Property AudioFileFormats() As List(Of String) Implements IEncoder.AudioFileFormats
			Get
				Return m_AudioFileFormats
			End Get
		End Property
		Public ReadOnly Property VideoFileFormats() As List(Of String) Implements IEncoder.VideoFileFormats
			Get
				Return m_VideoFileFormats
			End Get
		End Property
		Public ReadOnly Property AudioCodecs() As List(Of String) Implements IEncoder.AudioCodecs
			Get
				Return m_AudioCodecs
			End Get
		End Property
		Public ReadOnly Property VideoCodecs() As List(Of String) Implements IEncoder.VideoCodecs
			Get
				Return m_VideoCodecs
			End Get
		End Property
		''' <summary>
		''' Checks the disk on every call, so a path counts only while the file still exists.
		''' </summary>
		Public ReadOnly Property IsAvailable() As Boolean Implements IEncoder.IsAvailable
			Get
				If m_ExePath = "" Then
					Return False
				ElseIf My.Computer.FileSystem.FileExists(m_ExePath) Then
					Return True
				End If
				Return False
			End Get
		End Property
		''' <summary>
		''' HasExited throws when the Process was never started, for example the fresh object
		''' created in InitializeEncoder, and the catch turns that into False.
		''' </summary>
		Public ReadOnly Property IsRunning() As Boolean Implements IEncoder.IsRunning
			Get
				Try
					If Proc.HasExited Then
						Return False
					Else
						Return True
					End If
				Catch ex As Exception
					Return False
				End Try
			End Get
		End Property
		''' <summary>
		''' Reads and writes the live process's priority class, so it needs a started process that
		''' has not exited.
		''' </summary>
		Public Property Priority() As ProcessPriorityClass Implements IEncoder.Priority
			Get
				Return Proc.PriorityClass
			End Get
			Set(ByVal value As ProcessPriorityClass)
				Proc.PriorityClass = value
			End Set
		End Property
		Public ReadOnly Property CommandString() As String Implements IEncoder.CommandString
			Get
				Return m_CommandString
			End Get
		End Property
		Public ReadOnly Property ScriptMode() As Boolean Implements IEncoder.ScriptMode
			Get
				Return m_ScriptMode
			End Get
		End Property
		Public ReadOnly Property stderrLine() As String Implements IEncoder.stderrLine
			Get
				Return m_stderrLine
			End Get
		End Property
		Public ReadOnly Property stdoutLine() As String Implements IEncoder.stdoutLine
			Get
				Return m_stdoutLine
			End Get
		End Property
		Public ReadOnly Property StatusLine() As String Implements IEncoder.StatusLine
			Get
				Return m_StatusLine
			End Get
		End Property
		Public ReadOnly Property Log() As String Implements IEncoder.Log
			Get
				Return m_Log.Trim
			End Get
		End Property
		Public ReadOnly Property ProcID() As Integer Implements IEncoder.ProcID
			Get
				Return Proc.Id
			End Get
		End Property
		''' <summary>
		''' Takes the first match in StatusLine and runs the pattern's Replace on that match text
		''' with $1, which leaves just the first group when the pattern spans the whole match.
		''' Example: pattern (\d+)% on "pos 42% done" matches "42%", and Replace turns it into "42".
		''' The result is empty when the pattern is off or nothing matches.
		''' </summary>
		Public Overridable ReadOnly Property Status_ProgressPercent() As String Implements IEncoder.Status_ProgressPercent
			Get
				If Not exp_progress_percent.ToString = "" Then
					exp_matches_progress_percent = exp_progress_percent.Matches(StatusLine)
					If exp_matches_progress_percent.Count > 0 Then
						m_StatusValue = exp_matches_progress_percent(0).ToString
						m_StatusValue = exp_progress_percent.Replace(m_StatusValue, "$1")
						Return m_StatusValue.Trim
					End If
				End If
				Return ""
			End Get
		End Property
		''' <summary>
		''' Same match-then-Replace steps as Status_ProgressPercent, using the position pattern.
		''' </summary>
		Public Overridable ReadOnly Property Status_Position() As String Implements IEncoder.Status_Position
			Get
				If Not exp_position.ToString = "" Then
					exp_matches_position = exp_position.Matches(StatusLine)
					If exp_matches_position.Count > 0 Then
						m_StatusValue = exp_matches_position(0).ToString
						m_StatusValue = exp_position.Replace(m_StatusValue, "$1")
                        Return m_StatusValue.Trim
					End If
				End If
                Return ""
			End Get
        End Property
		''' <summary>
		''' Same steps as Status_ProgressPercent, using the frame-rate pattern.
		''' </summary>
		Public Overridable ReadOnly Property Status_Framerate() As String Implements IEncoder.Status_Framerate
			Get
				If Not exp_fps.ToString = "" Then
					exp_matches_fps = exp_fps.Matches(StatusLine)
					If exp_matches_fps.Count > 0 Then
						m_StatusValue = exp_matches_fps(0).ToString
						m_StatusValue = exp_fps.Replace(m_StatusValue, "$1")
						Return m_StatusValue.Trim
					End If
				End If
                Return ""
            End Get
        End Property
        ''' <summary>
        ''' Same steps as Status_ProgressPercent, using the frames pattern.
        ''' </summary>
        Public Overridable ReadOnly Property Status_FramesEncoded() As String Implements IEncoder.Status_FramesEncoded
            Get
                If Not exp_frames.ToString = "" Then
                    exp_matches_frames = exp_frames.Matches(StatusLine)
                    If exp_matches_frames.Count > 0 Then
                        m_StatusValue = exp_matches_frames(0).ToString
                        m_StatusValue = exp_frames.Replace(m_StatusValue, "$1").Trim
                        Return m_StatusValue.Trim
                    End If
                End If
                Return ""
			End Get
        End Property
        ''' <summary>
        ''' Unlike the getters above, this one falls back to "0" instead of an empty string when the
        ''' pattern is off or does not match.
        ''' </summary>
        Public Overridable ReadOnly Property Status_FileSize() As String Implements IEncoder.Status_FileSize
            Get
                If Not exp_file_size.ToString = "" Then
                    exp_matches_file_size = exp_file_size.Matches(StatusLine)
                    If exp_matches_file_size.Count > 0 Then
                        m_StatusValue = exp_matches_file_size(0).ToString
                        m_StatusValue = exp_file_size.Replace(m_StatusValue, "$1")
                        Return m_StatusValue.Trim
                    End If
                End If
				Return "0"
			End Get
        End Property
        ''' <summary>
        ''' Same steps as Status_ProgressPercent, using the estimated-size pattern; falls back to
        ''' empty.
        ''' </summary>
        Public Overridable ReadOnly Property Status_FileSizeEstimated() As String Implements IEncoder.Status_FileSizeEstimated
            Get
                If Not exp_file_size_estimated.ToString = "" Then
                    exp_matches_file_size_estimated = exp_file_size_estimated.Matches(StatusLine)
                    If exp_matches_file_size_estimated.Count > 0 Then
                        m_StatusValue = exp_matches_file_size_estimated(0).ToString
                        m_StatusValue = exp_file_size_estimated.Replace(m_StatusValue, "$1")
                        Return m_StatusValue.Trim
                    End If
                End If
				Return ""
			End Get
        End Property
        ''' <summary>
        ''' Same steps as Status_ProgressPercent, using the overall bitrate pattern.
        ''' </summary>
        Public Overridable ReadOnly Property Status_Bitrate() As String Implements IEncoder.Status_Bitrate
            Get
                If Not exp_bitrate.ToString = "" Then
                    exp_matches_bitrate = exp_bitrate.Matches(StatusLine)
                    If exp_matches_bitrate.Count > 0 Then
                        m_StatusValue = exp_matches_bitrate(0).ToString
                        m_StatusValue = exp_bitrate.Replace(m_StatusValue, "$1")
                        Return m_StatusValue.Trim
                    End If
                End If
				Return ""
			End Get
        End Property
		''' <summary>
		''' Same steps as Status_ProgressPercent, using the audio bitrate pattern.
		''' </summary>
		Public Overridable ReadOnly Property Status_Bitrate_Audio() As String Implements IEncoder.Status_Bitrate_Audio
			Get
                If Not exp_bitrate_audio.ToString = "" Then
                    exp_matches_bitrate_audio = exp_bitrate_audio.Matches(StatusLine)
                    If exp_matches_bitrate_audio.Count > 0 Then
                        m_StatusValue = exp_matches_bitrate_audio(0).ToString
                        m_StatusValue = exp_bitrate_audio.Replace(m_StatusValue, "$1")
                        Return m_StatusValue.Trim
                    End If
                End If
                Return ""
			End Get
		End Property
		''' <summary>
		''' Same steps as Status_ProgressPercent, using the video bitrate pattern.
		''' </summary>
		Public Overridable ReadOnly Property Status_Bitrate_Video() As String Implements IEncoder.Status_Bitrate_Video
			Get
                If Not exp_bitrate_video.ToString = "" Then
                    exp_matches_bitrate_video = exp_bitrate_video.Matches(StatusLine)
                    If exp_matches_bitrate_video.Count > 0 Then
                        m_StatusValue = exp_matches_bitrate_video(0).ToString
                        m_StatusValue = exp_bitrate_video.Replace(m_StatusValue, "$1")
                        Return m_StatusValue.Trim
                    End If
                End If
                Return ""
			End Get
		End Property
		''' <summary>
		''' Like Status_FileSize, this falls back to "0" rather than empty.
		''' </summary>
		Public Overridable ReadOnly Property Status_ETA() As String Implements IEncoder.Status_ETA
			Get
                If Not exp_eta.ToString = "" Then
                    exp_matches_eta = exp_eta.Matches(StatusLine)
                    If exp_matches_eta.Count > 0 Then
                        m_StatusValue = exp_matches_eta(0).ToString
                        m_StatusValue = exp_eta.Replace(m_StatusValue, "$1").Trim
                        Return m_StatusValue.Trim
                    End If
                End If
				Return "0"
			End Get
		End Property
#End Region

#Region "State Control / Execution"

		''' <summary>
		''' Searches folder_app and all its subfolders for the executable name. When several files
		''' match, the last one returned wins; with none, ExePath stays empty and IsAvailable is
		''' False.
		''' </summary>
		Public Sub New(ByVal EncName As String, ByVal EncExeName As String)
			m_Name = EncName
			m_ExeName = EncExeName

			For Each path As String In My.Computer.FileSystem.GetFiles(folder_app, FileIO.SearchOption.SearchAllSubDirectories, m_ExeName)
				m_ExePath = path
			Next

			Me.InitializeEncoder()
		End Sub
		''' <summary>
		''' Uses the given path as it is, without searching.
		''' </summary>
		Public Sub New(ByVal EncName As String, ByVal EncExeName As String, ByVal EncExePath As String)
			m_Name = EncName
			m_ExeName = EncExeName
			m_ExePath = EncExePath

			Me.InitializeEncoder()
		End Sub
		''' <summary>
		''' Creates an unstarted Process and empty format and codec lists, so these are not Nothing
		''' right after construction.
		''' </summary>
		Public Sub InitializeEncoder()

			Proc = New Process

			m_AudioFileFormats = New List(Of String)
			m_VideoFileFormats = New List(Of String)
			m_AudioCodecs = New List(Of String)
			m_VideoCodecs = New List(Of String)
		End Sub
		''' <summary>
		''' Resets the state for this run, builds a fresh Process, wires the exit and line handlers,
		''' starts the process and begins asynchronous reads. In script mode the text is saved as a
		''' .cmd file and run through cmd /c; otherwise it is passed as arguments to ExePath.
		''' </summary>
		Public Overridable Sub Execute(ByVal CommandlineString_OR_ScriptFile As String, ByVal ScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing) Implements IEncoder.Execute

			If Me.IsAvailable = False Then
                MsgBox(Me.ExeName & " is missing!", MsgBoxStyle.Critical, "File missing!")
				Exit Sub
			End If

			' SaveScript writes GetCMDScript's output, which is built from CommandString and
			' ScriptMode, so both must be set before the script is saved below.
			m_CommandString = CommandlineString_OR_ScriptFile.Trim
			m_ScriptMode = ScriptMode
			m_stderrLine = ""
			m_stdoutLine = ""
			m_StatusLine = ""
			m_Log = ""

			' A new Process starts with no handlers attached, so each run attaches its exit and
			' line handlers to it exactly once.
			If Proc IsNot Nothing Then Proc.Dispose()
			Proc = New Process

			If ScriptMode = True Then
				' The quotes keep a script path that contains spaces as a single argument to /c.
				Proc.StartInfo.Arguments = "/c """ & SaveScript(CommandlineString_OR_ScriptFile) & """"
				Proc.StartInfo.FileName = "cmd"
			Else
				Proc.StartInfo.Arguments = CommandlineString_OR_ScriptFile
				Proc.StartInfo.FileName = Me.ExePath
			End If
			' The executable's folder is the working directory in both modes, so relative paths in
			' arguments or scripts resolve there.
			Proc.StartInfo.WorkingDirectory = Me.ParentFolder
			' UseShellExecute must be False for stream redirection and CreateNoWindow to take
			' effect.
			Proc.StartInfo.UseShellExecute = False
			Proc.StartInfo.CreateNoWindow = True
			Proc.StartInfo.RedirectStandardInput = True
			Proc.StartInfo.RedirectStandardError = True
			Proc.StartInfo.RedirectStandardOutput = True
			' Required for the Exited event to be raised.
			Proc.EnableRaisingEvents = True

			If Not OnExitHandler Is Nothing Then
                AddHandler Proc.Exited, OnExitHandler
                m_OnExitHandler = OnExitHandler
			End If
			' A caller-supplied handler replaces the default one for that stream, so with it,
			' stderrLine, stdoutLine and the log are not filled by this class for that stream.
			Dim ErrLineHandler As DataReceivedEventHandler = StdErrLineHandler
			Dim OutLineHandler As DataReceivedEventHandler = StdOutLineHandler
			If ErrLineHandler Is Nothing Then ErrLineHandler = AddressOf Proc_ErrorDataReceived
			If OutLineHandler Is Nothing Then OutLineHandler = AddressOf Proc_OutputDataReceived
			' The two streams are read on separate threads. Their handlers run under one lock, so
			' two lines are never appended to the log at the same time.
			AddHandler Proc.ErrorDataReceived, Sub(sender, e) ReceiveLine(ErrLineHandler, sender, e)
			AddHandler Proc.OutputDataReceived, Sub(sender, e) ReceiveLine(OutLineHandler, sender, e)

			' Both reads begin right after Start. The handlers were attached earlier, so the first
			' lines raised have a receiver.
			Proc.Start()
			Proc.BeginErrorReadLine()
			Proc.BeginOutputReadLine()

			' AutoFlush sends each WriteToStdInput line to the tool at once instead of holding it
			' in the writer's buffer.
			m_stdin = Proc.StandardInput
			m_stdin.AutoFlush = True

			Threading.Thread.Sleep(100)

		End Sub
		''' <summary>
		''' Sends one line to the running tool and logs it with an [INPUT] tag; it does nothing
		''' before the first Execute.
		''' </summary>
		Public Sub WriteToStdInput(ByVal Value As String) Implements IEncoder.WriteToStdInput
			If Not m_stdin Is Nothing Then
				m_stdin.WriteLine(Value)
				m_Log &= vbCrLf & "[INPUT]" & Value
			End If
		End Sub
		''' <summary>
		''' Detaches the delegate Execute attached from the current Proc, so a later exit of that
		''' process no longer reaches the caller's handler.
		''' </summary>
		Public Sub RemoveOnExitHandler() Implements IEncoder.RemoveOnExitHandler
            RemoveHandler Proc.Exited, m_OnExitHandler
        End Sub
		''' <summary>
		''' Wraps the default handler or a caller's handler so that the stderr and stdout callbacks
		''' run one at a time.
		''' </summary>
		Private Sub ReceiveLine(ByVal Handler As DataReceivedEventHandler, ByVal sender As Object, ByVal e As DataReceivedEventArgs)
			SyncLock m_LogLock
				Handler(sender, e)
			End SyncLock
		End Sub
		''' <summary>
		''' Null Data marks the end of the stream and empty lines are skipped; the last nonempty
		''' line is kept for polling and added to the log.
		''' </summary>
		Public Sub Proc_ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
			If String.IsNullOrEmpty(e.Data) = False Then
				m_stderrLine = e.Data
				m_Log &= vbCrLf & e.Data
			End If
		End Sub
		''' <summary>
		''' Same as the stderr handler, for standard output.
		''' </summary>
		Public Sub Proc_OutputDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
			If String.IsNullOrEmpty(e.Data) = False Then
				m_stdoutLine = e.Data
				m_Log &= vbCrLf & e.Data
			End If
		End Sub

#End Region

#Region "Process Control"
		Public Function GetCMDScript(ByVal Pause As Boolean) As String Implements IEncoder.GetCMDScript
			Dim cmd As String = ""

			cmd &= "@ECHO OFF" & vbCrLf
			If Me.ScriptMode Then
				cmd &= Me.CommandString & vbCrLf
			Else
				cmd &= """" & Me.ExePath & """ " & Me.CommandString.Trim & vbCrLf
			End If
            If Pause Then
                cmd &= "PAUSE"
            End If

			Return cmd
		End Function
		''' <summary>
		''' Names the file after a timestamp in folder_temp, writes GetCMDScript(False) to it (built
		''' from CommandString and ScriptMode), and returns the full path for cmd /c.
		''' </summary>
		Public Function SaveScript(ByVal ScriptText As String) As String
            ' The script is written in the system's OEM code page, which cmd.exe uses to read it,
            ' so a path with characters outside ASCII stays the same.
            Dim scriptPath = IO.Path.Combine(folder_temp, getTimeStampString(Now, False, True, True, True) & ".cmd")
			' The append flag False replaces any existing file of the same name.
			My.Computer.FileSystem.WriteAllText(scriptPath, Me.GetCMDScript(False), False, System.Text.Encoding.GetEncoding(System.Globalization.CultureInfo.InstalledUICulture.TextInfo.OEMCodePage))
			Return scriptPath
		End Function
		''' <summary>
		''' The process manager ends the tool's processes, as it suspends and resumes them, while
		''' they still hang below Proc; then Proc itself ends (in script mode the command
		''' interpreter, whose pipe partners die with the tool). Errors, such as the process exiting
		''' between the check and Kill, are ignored.
		''' </summary>
		Public Sub KillProcessTree() Implements IEncoder.KillProcessTree
			Try
				If Proc IsNot Nothing AndAlso Proc.HasExited = False Then
					ProcManagerTool.KillProcess(Me.ExeName)
					Proc.Kill()
				End If
			Catch ex As Exception
			End Try
		End Sub
		''' <summary>
		''' Does nothing once the process has exited. The process manager acts by executable name,
		''' not by the Proc object.
		''' </summary>
		Public Sub SuspendProcessTree() Implements IEncoder.SuspendProcessTree
			If IsRunning Then ProcManagerTool.SuspendProcess(Me.ExeName)
		End Sub
		''' <summary>
		''' Same check as SuspendProcessTree, then resumes by executable name.
		''' </summary>
		Public Sub ResumeProcessTree() Implements IEncoder.ResumeProcessTree
			If IsRunning Then ProcManagerTool.ResumeProcess(Me.ExeName)
		End Sub
#End Region

	End Class

	''' <summary>
	''' Runs a helper executable found under folder_bin. It can hide the window and can block until
	''' the tool exits.
	''' </summary>
	Public Class CommandLineTool
		Implements ICommandLineTool

		Public m_Name As String = ""
		Protected m_FullName As String = ""
		Protected m_IsCritical As Boolean = False
		Protected m_DownloadLink As String = ""
		Protected m_Description As String = ""
		Public m_ExeName As String = ""
		Public m_ExePath As String = ""
		Private Proc As Process

		Public Sub New(ByVal Name As String, ByVal ExeName As String)
			m_Name = Name
			m_ExeName = ExeName
			' Keeps the first match of the search, where Encoder keeps the last; the search runs a
			' second time to read that entry.
			If My.Computer.FileSystem.GetFiles(folder_bin, FileIO.SearchOption.SearchAllSubDirectories, m_ExeName).Count > 0 Then
				Me.m_ExePath = My.Computer.FileSystem.GetFiles(folder_bin, FileIO.SearchOption.SearchAllSubDirectories, m_ExeName)(0)
			End If
		End Sub

		''' <summary>
		''' Starts the tool in its own folder. When WaitForExit is set, it returns only after the
		''' process has exited.
		''' </summary>
		Public Sub Execute(ByVal Commandline As String, Optional ByVal Hide As Boolean = True, Optional ByVal WaitForExit As Boolean = True) Implements ICommandLineTool.Execute

			If Me.IsAvailable = False Then
				MsgBox("File missing: " & Me.ExeName, MsgBoxStyle.Critical)
				Exit Sub
			End If

			If Proc IsNot Nothing Then Proc.Dispose()
			Proc = New Process
			Proc.StartInfo.Arguments = Commandline
			Proc.StartInfo.FileName = m_ExePath
			Proc.StartInfo.WorkingDirectory = Me.ParentFolder
			' When Hide is False the start info keeps its defaults for UseShellExecute and
			' CreateNoWindow.
			If Hide Then
				Proc.StartInfo.UseShellExecute = False
				Proc.StartInfo.CreateNoWindow = True
			End If
			Proc.Start()

			' Each pass handles pending window messages, so the form keeps repainting and reacting
			' while the caller waits; HasExited is checked again after every pass.
			If WaitForExit AndAlso Proc.HasExited = False Then
				Do
					Application.DoEvents()
				Loop While Proc.HasExited = False
			End If

		End Sub

#Region "Properties"
		Public ReadOnly Property IsAvailable() As Boolean Implements ICommandLineTool.IsAvailable
			Get
				If m_ExePath = "" Then
					Return False
				ElseIf My.Computer.FileSystem.FileExists(m_ExePath) Then
					Return True
				End If
				Return False
			End Get
		End Property
		Public ReadOnly Property Name() As String Implements ICommandLineTool.Name
			Get
				Return Me.m_Name
			End Get
		End Property
		Public ReadOnly Property FullName() As String Implements ICommandLineTool.FullName
			Get
				Return m_FullName
			End Get
		End Property
		Public ReadOnly Property IsCritical() As Boolean Implements ICommandLineTool.IsCritical
			Get
				Return m_IsCritical
			End Get
		End Property
		Public ReadOnly Property DownloadLink() As String Implements ICommandLineTool.DownloadLink
			Get
				Return m_DownloadLink
			End Get
		End Property
		Public ReadOnly Property Description() As String Implements ICommandLineTool.Description
			Get
				Return m_Description
			End Get
		End Property
		Public ReadOnly Property ExeName() As String Implements ICommandLineTool.ExeName
			Get
				Return m_ExeName
			End Get
		End Property
		Public Property ExePath() As String Implements ICommandLineTool.ExePath
			Get
				Return m_ExePath
			End Get
			Set(ByVal value As String)
				m_ExePath = value
			End Set
		End Property
		''' <summary>
		''' Derived from ExePath on each read, with no check for an empty path.
		''' </summary>
		Public ReadOnly Property ParentFolder() As String Implements ICommandLineTool.ParentFolder
			Get
				Return IO.Path.GetDirectoryName(m_ExePath)
			End Get
		End Property
#End Region

	End Class

	''' <summary>
	''' Describes one tool run. Worker.ExecuteActiveTask may rewrite Arguments, while Script keeps
	''' the text as it was first given.
	''' </summary>
	Public Class Task
		Public EncoderName As String
		Public Arguments As String
		Public ScriptMode As Boolean
		''' <summary>
		''' Done starts False, and Successful is left at its default of False.
		''' </summary>
		Public Done As Boolean
		Public Successful As Boolean
		Public Description As String
		Public Script As String
		Public EncoderLog As String

		Public Sub New(ByVal EncName As String, ByVal Args As String, ByVal CMDScriptMode As Boolean, ByVal Desc As String)
			Me.EncoderName = EncName
			Me.ScriptMode = CMDScriptMode
			Me.Arguments = Args
			Me.Script = Args
			Me.Done = False
			Me.Description = Desc
			Me.EncoderLog = ""
		End Sub
    End Class

#Region "Avisynth"
    ''' <summary>
    ''' ListOrder starts at -1 and Enabled at False.
    ''' </summary>
    Public Class AvisynthFilter
        Public Name As String
        Public Script As String
        Public Enabled As Boolean
        Public ListOrder As Integer

        Public Sub New(ByVal name As String, ByVal scriptText As String)
            Me.Name = name
            Me.Script = scriptText
            Me.Enabled = False
            Me.ListOrder = -1
        End Sub
        Public Overrides Function ToString() As String
            Return Me.Name
        End Function
        ''' <summary>
        ''' Copies Name, Script and Enabled; the copy's ListOrder stays at -1.
        ''' </summary>
        Public Function CreateCopy() As AvisynthFilter
            Dim newFilter As New AvisynthFilter(Me.Name, Me.Script)
            newFilter.Enabled = Me.Enabled
            Return newFilter
        End Function
    End Class
#End Region

	Public Class AVFilter

		Public FilterName As String = ""
		Public DisplayName As String = ""
		Public Description As String = ""
		''' <summary>
		''' Each entry becomes one colon-separated field in GetConfigString.
		''' </summary>
		Public ParamList As New List(Of String)

		Public Overrides Function ToString() As String
			Return DisplayName
		End Function
		''' <summary>
		''' Joins the trimmed parameters with colons and removes the leading colon. Example: " a ",
		''' "", "b" build ":a::b", which becomes "a::b". Blank parameters alone, such as "" and "",
		''' build "::", which becomes ":" and is then reduced to empty. An empty list returns empty.
		''' </summary>
		Public Function GetConfigString() As String
			Dim str As String = ""
			For Each param As String In ParamList
				str &= ":" & param.Trim
			Next
			If Not str.Trim = "" Then
				str = str.Trim.Remove(0, 1).Trim
			End If
			If str.Replace(":", "").Trim = "" Then
				str = ""
			End If
			Return str.Trim
		End Function
		''' <summary>
		''' Example: FilterName scale with parameters 640 and 480 gives scale=640:480; with no
		''' usable parameters, only the name is returned.
		''' </summary>
		Public Function GetMencFilterString() As String
			If Not Me.GetConfigString = "" Then
				Return FilterName & "=" & Me.GetConfigString
			Else
				Return FilterName
			End If
		End Function
	End Class

	''' <summary>
	''' Holds one file path with the root folder it was found under, plus an optional owning job and
	''' list row.
	''' </summary>
	Public Class FileToAdd
		Public SourceFile As String
		Public DirectoryRoot As String
		Public ParentJob As Job
		Public ParentListViewItem As ListViewItem
        Public Sub New(ByVal file As String, ByVal root As String, Optional ByRef parentJob As Job = Nothing, Optional ByRef parentListItem As ListViewItem = Nothing)
			Me.SourceFile = file
			Me.DirectoryRoot = root
			Me.ParentJob = parentJob
			Me.ParentListViewItem = parentListItem
		End Sub
	End Class

#Region "MAPI Classes"

	''' <summary>
	''' Collects recipients and attachments, then a single send copies them into unmanaged memory,
	''' calls MAPISendMail and clears them. The lists are emptied after every send, whatever the
	''' result, so each message must be built again.
	''' </summary>
	Public Class MAPI
		''' <summary>
		''' Entry n carries [n], so GetLastError can index the array directly with codes 0 to 26.
		''' </summary>
		Private ReadOnly errors() As String = {"OK [0]", "User abort [1]", _
			"General MAPI failure [2]", "MAPI login failure [3]", "Disk full [4]", _
			"Insufficient memory [5]", "Access denied [6]", "-unknown- [7]", _
			"Too many sessions [8]", "Too many files were specified [9]", _
			 "Too many recipients were specified [10]", _
			 "A specified attachment was not found [11]", _
			 "Attachment open failure [12]", "Attachment write failure [13]", _
			 "Unknown recipient [14]", "Bad recipient type [15]", "No messages [16]", _
			 "Invalid message [17]", "Text too large [18]", "Invalid session [19]", _
			 "Type not supported [20]", "A recipient was specified ambiguously [21]", _
			"Message in use [22]", "Network failure [23]", "Invalid edit fields [24]", _
			"Invalid recipients [25]", "Not supported [26]"}

		''' <summary>
		''' ANSI marshaling matches the string fields of the three layout classes below. Because
		''' MapiMessage is a class, passing it ByVal hands the native call a pointer to the laid-out
		''' structure.
		''' </summary>
		<DllImport("MAPI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> _
		Private Shared Function MAPISendMail(ByVal sess As IntPtr, ByVal hwnd As IntPtr, ByVal message As MapiMessage, ByVal flg As Integer, ByVal rsv As Integer) As Integer
		End Function

		Private m_recipients As List(Of MapiRecipDesc)
		Private m_attachments As List(Of String)
		Private m_lastError As Integer

		Private Const MAPI_LOGON_UI As Integer = &H1
		Private Const MAPI_DIALOG As Integer = &H8
		''' <summary>
		''' GetAttachments attaches nothing at all when more than 20 files are listed.
		''' </summary>
		Private Const maxAttachments As Integer = 20

		Public Sub New()
			m_recipients = New List(Of MapiRecipDesc)()
			m_attachments = New List(Of String)()
			m_lastError = 0
		End Sub

		Public Enum howTo
			MAPI_ORIG = 0
			MAPI_TO = 1
			MAPI_CC = 2
			MAPI_BCC = 3
		End Enum

		''' <summary>
		''' Stores the text only as the recipient's name, leaves address empty, and always returns
		''' True.
		''' </summary>
		Private Function AddRecipient(ByVal email As String, ByVal howTo As howTo) As Boolean
			Dim recipient As New MapiRecipDesc()

			recipient.recipClass = howTo
			recipient.name = email
			m_recipients.Add(recipient)
			Return True
		End Function

		Public Function AddRecipientTo(ByVal email As String) As Boolean
			Return AddRecipient(email, howTo.MAPI_TO)
		End Function

		Public Function AddRecipientCC(ByVal email As String) As Boolean
			Return AddRecipient(email, howTo.MAPI_CC)
		End Function

		Public Function AddRecipientBCC(ByVal email As String) As Boolean
			Return AddRecipient(email, howTo.MAPI_BCC)
		End Function

		Public Sub AddAttachment(ByVal strAttachmentFileName As String)
			m_attachments.Add(strAttachmentFileName)
		End Sub

		''' <summary>
		''' Includes the dialog flag with the logon flag for a send through a dialog box.
		''' </summary>
		Public Function SendMailPopup(ByVal strSubject As String, ByVal strBody As String) As Integer
			' Send a MAPI e-mail, display dialog box
			Return SendMail(strSubject, strBody, MAPI_LOGON_UI Or MAPI_DIALOG)
		End Function

		Public Function SendMailDirect(ByVal strSubject As String, ByVal strBody As String) As Integer
			' Send a MAPI e-mail, no dialog box
			Return SendMail(strSubject, strBody, MAPI_LOGON_UI)
		End Function

		''' <summary>
		''' The counts are passed ByRef, so each builder sets a message count alongside the pointer
		''' it returns.
		''' </summary>
		Private Function SendMail(ByVal strSubject As String, ByVal strBody As String, ByVal how As Integer) As Integer
			Dim msg As New MapiMessage()
			msg.subject = strSubject
			msg.noteText = strBody
			msg.recips = GetRecipients(msg.recipCount)
			msg.files = GetAttachments(msg.fileCount)

			' Passes zero for the session and window handles; how carries the flags chosen by the
			' public wrappers.
			m_lastError = MAPISendMail(New IntPtr(0), New IntPtr(0), msg, how, 0)

			' Codes 0 and 1 (OK and User abort in the errors table) show no message box.
			If m_lastError > 1 Then
				MessageBox.Show("MAPISendMail failed! " & GetLastError(), "MAPISendMail")
			End If

			' The code is copied before Cleanup because Cleanup resets m_lastError to 0.
			Dim result As Integer = m_lastError
			Cleanup(msg)

			Return result
		End Function

		''' <summary>
		''' Lays the recipients out back to back in one AllocHGlobal block, size bytes apart;
		''' Cleanup walks the same stride to free them. With no recipients, it returns IntPtr.Zero
		''' and a count of 0.
		''' </summary>
		Private Function GetRecipients(ByRef recipCount As Integer) As IntPtr
			recipCount = 0
			If m_recipients.Count = 0 Then
				Return IntPtr.Zero
			End If

			Dim size As Integer = Marshal.SizeOf(GetType(MapiRecipDesc))
			Dim bufferPtr As IntPtr = Marshal.AllocHGlobal(m_recipients.Count * size)

			Dim ptr As Long = bufferPtr.ToInt64()
			For Each mapiDesc As MapiRecipDesc In m_recipients
				' False because the block is fresh from AllocHGlobal, so there is no earlier
				' structure to destroy at that slot.
				Marshal.StructureToPtr(mapiDesc, CType(ptr, Global.System.IntPtr), False)
				ptr += size
			Next

			recipCount = m_recipients.Count
			Return bufferPtr
		End Function

		Private Function GetAttachments(ByRef fileCount As Integer) As IntPtr
			fileCount = 0
			If m_attachments Is Nothing Then
				Return IntPtr.Zero
			End If

			If (m_attachments.Count <= 0) Or (m_attachments.Count > maxAttachments) Then
				Return IntPtr.Zero
			End If

			Dim size As Integer = Marshal.SizeOf(GetType(MapiFileDesc))
			Dim bufferPtr As IntPtr = Marshal.AllocHGlobal(m_attachments.Count * size)

			' One descriptor object is reused for every slot. StructureToPtr copies its current
			' fields, with newly marshaled strings, into each slot, so changing it for the next
			' file leaves earlier slots as they were.
			Dim fileDesc As New MapiFileDesc()
			fileDesc.position = -1
			Dim ptr As Long = bufferPtr.ToInt64()

			For Each strAttachment As String In m_attachments
				fileDesc.name = Path.GetFileName(strAttachment)
				fileDesc.path = strAttachment
				Marshal.StructureToPtr(fileDesc, CType(ptr, Global.System.IntPtr), False)
				ptr += size
			Next

			fileCount = m_attachments.Count
			Return bufferPtr
		End Function

		''' <summary>
		''' DestroyStructure frees the ANSI strings that StructureToPtr allocated for each element
		''' before each block is freed; the counts stored in msg give the number of elements to
		''' walk.
		''' </summary>
		Private Sub Cleanup(ByRef msg As MapiMessage)
			Dim size As Integer = Marshal.SizeOf(GetType(MapiRecipDesc))
			Dim ptr As Long = 0

			If msg.recips <> IntPtr.Zero Then
				ptr = msg.recips.ToInt64()
				For i As Integer = 0 To msg.recipCount - 1
					Marshal.DestroyStructure(CType(ptr, Global.System.IntPtr), GetType(MapiRecipDesc))
					ptr += size
				Next
				Marshal.FreeHGlobal(msg.recips)
			End If

			If msg.files <> IntPtr.Zero Then
				size = Marshal.SizeOf(GetType(MapiFileDesc))

				ptr = msg.files.ToInt64()
				For i As Integer = 0 To msg.fileCount - 1
					Marshal.DestroyStructure(CType(ptr, Global.System.IntPtr), GetType(MapiFileDesc))
					ptr += size
				Next
				Marshal.FreeHGlobal(msg.files)
			End If

			' Clearing here means the next message starts with no recipients or attachments.
			m_recipients.Clear()
			m_attachments.Clear()
			m_lastError = 0
		End Sub

		''' <summary>
		''' Example: 11 gives "A specified attachment was not found [11]"; 30 gives "MAPI error
		''' [30]".
		''' </summary>
		Public Function GetLastError() As String
			If m_lastError <= 26 Then
				Return errors(m_lastError)
			End If
			Return ("MAPI error [" & m_lastError.ToString() & "]")
		End Function
	End Class

	''' <summary>
	''' Sequential layout maps these fields in declared order onto the native message structure, so
	''' their order and types must stay as they are.
	''' </summary>
	<StructLayout(LayoutKind.Sequential)> _
	Public Class MapiMessage
		Public reserved As Integer
		Public subject As String
		Public noteText As String
		Public messageType As String
		Public dateReceived As String
		Public conversationID As String
		Public flags As Integer
		Public originator As IntPtr
		Public recipCount As Integer
		Public recips As IntPtr
		Public fileCount As Integer
		Public files As IntPtr
	End Class

	''' <summary>
	''' Same rule as MapiMessage: field order fixes the native layout of each attachment slot.
	''' </summary>
	<StructLayout(LayoutKind.Sequential)> _
	Public Class MapiFileDesc
		Public reserved As Integer
		Public flags As Integer
		Public position As Integer
		Public path As String
		Public name As String
		Public type As IntPtr
	End Class

	''' <summary>
	''' Same rule for each recipient slot that GetRecipients writes.
	''' </summary>
	<StructLayout(LayoutKind.Sequential)> _
	Public Class MapiRecipDesc
		Public reserved As Integer
		Public recipClass As Integer
		Public name As String
		Public address As String
		Public eIDSize As Integer
		Public enTryID As IntPtr
	End Class

#End Region

	''' <summary>
	''' Sets the protected DoubleBuffered property, which a FlowLayoutPanel does not expose
	''' publicly, so the panel paints through an off-screen buffer.
	''' </summary>
	Public Class DoubleBufferedPanel
		Inherits FlowLayoutPanel
		Sub New()
			DoubleBuffered = True
		End Sub
		Protected Overrides Sub Dispose(ByVal disposing As Boolean)
			MyBase.Dispose(disposing)
		End Sub
	End Class

	''' <summary>
	''' The constructor stores both values as given, without ordering or checking them.
	''' </summary>
	Public Structure TimeSegment

		Public StartPoint As Long
		Public EndPoint As Long

		Public Sub New(ByVal startPos As Long, ByVal endPos As Long)
			Me.StartPoint = startPos
			Me.EndPoint = endPos
		End Sub

	End Structure

	''' <summary>
	''' Contract that CommandLineTool implements for helper executables.
	''' </summary>
	Public Interface ICommandLineTool

        ReadOnly Property Name As String
        ReadOnly Property FullName As String
        ReadOnly Property IsCritical As Boolean
        ReadOnly Property IsAvailable As Boolean 'Is provided File available?
        ReadOnly Property DownloadLink() As String
        ReadOnly Property Description() As String
        ReadOnly Property ExeName() As String
        Property ExePath() As String
        ReadOnly Property ParentFolder() As String

        Sub Execute(ByVal Commandline As String, Optional ByVal Hide As Boolean = True, Optional ByVal WaitForExit As Boolean = True)

    End Interface

	''' <summary>
	''' Contract through which Worker reaches each encoder wrapper; Encoder implements all of it,
	''' and derived classes inherit that implementation.
	''' </summary>
	Public Interface IEncoder

        ReadOnly Property Name() As String
        ReadOnly Property FullName() As String
        ReadOnly Property IsCritical() As Boolean
        ReadOnly Property DownloadLink() As String
        ReadOnly Property Description() As String
        ReadOnly Property ExeName() As String
        Property ExePath() As String
        ReadOnly Property ParentFolder() As String
        ReadOnly Property IsAvailable() As Boolean 'Is the encoder's executable available
        ReadOnly Property IsRunning() As Boolean
        Property Priority() As ProcessPriorityClass
        ReadOnly Property AudioFileFormats() As List(Of String)
        ReadOnly Property VideoFileFormats() As List(Of String)
        ReadOnly Property AudioCodecs() As List(Of String)
        ReadOnly Property VideoCodecs() As List(Of String)
        ReadOnly Property CommandString() As String
        ReadOnly Property ScriptMode() As Boolean
        ReadOnly Property stderrLine() As String
        ReadOnly Property stdoutLine() As String
        ReadOnly Property StatusLine() As String
        ReadOnly Property Log() As String
        ReadOnly Property ProcID() As Integer
        ReadOnly Property Status_ProgressPercent() As String
        ReadOnly Property Status_Position() As String
        ReadOnly Property Status_Framerate() As String
        ReadOnly Property Status_FramesEncoded() As String
        ReadOnly Property Status_FileSize() As String
        ReadOnly Property Status_FileSizeEstimated() As String
        ReadOnly Property Status_Bitrate() As String
        ReadOnly Property Status_Bitrate_Audio() As String
        ReadOnly Property Status_Bitrate_Video() As String
        ReadOnly Property Status_ETA() As String

        ''' <summary>
        ''' Starts the Encoder
        ''' </summary>
        ''' <param name="Commandline">String|The Encoders commandline arguments</param>
        ''' <param name="ScriptMode">Boolean|Sets the mode how the encoder is started. If ScriptMode is true, then Commandline arg will be saved to a CMD file and then executed.</param>
        ''' <param name="OnExitHandler">EventHandler|ByRef|An EventHandler to the handling form/object</param>
        ''' <param name="StdErrLineHandler">DataReceivedEventHandler|ByRef|An EventHandler to the handling form/object</param>
        Sub Execute(ByVal Commandline As String, ByVal ScriptMode As Boolean, Optional ByRef OnExitHandler As EventHandler = Nothing, Optional ByRef StdOutLineHandler As DataReceivedEventHandler = Nothing, Optional ByRef StdErrLineHandler As DataReceivedEventHandler = Nothing)

        ''' <summary>
        ''' Sends one line to the running process's standard input.
        ''' </summary>
        Sub WriteToStdInput(ByVal Value As String)
        Function GetCMDScript(ByVal Pause As Boolean) As String
        Sub RemoveOnExitHandler()
        Sub KillProcessTree()
        Sub SuspendProcessTree()
        Sub ResumeProcessTree()

    End Interface

End Module
