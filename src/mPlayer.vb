' Drives an external media player in two ways. StartMPlayer launches one long-lived slave process
' embedded in a window handle, and later methods steer it by writing text commands to its standard
' input. PlaySingleFileDetached and getInfo start separate one-shot runs instead. Output lines
' come back through OutputDataReceived and ErrorDataReceived, which update the status line, the
' crop line, the log and the IsPaused and IsIdle flags that UnPause, StopPlayback and the replay
' logic read. LoopFile and CurrentFile tie end-of-file handling to PlayFile, so a file keeps
' reloading until StopPlayback sets LoopFile negative.
Imports FFCoder.modMain
Imports FFCoder.modMediaInfo
Imports FFCoder.modClasses
Imports System
Imports System.collections.Generic
Imports System.Diagnostics
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.IO

Public Module modMPlayer
    Class MPlayer : Inherits Encoder

        Public version As String = ""
        Private CannotSeek As Boolean = False
        Private temp As String
        ''' <summary>
        ''' Command-line buffer shared by StartMPlayer, PlaySingleFileDetached and getInfo; each one
        ''' overwrites it before launching.
        ''' </summary>
        Private args As String = ""
        Public MuteOnLoad As Boolean = False
        Public PauseOnLoad As Boolean = False
        ''' <summary>
        ''' Replay control read at each end-of-file line: any value of zero or more reloads
        ''' CurrentFile, and only a negative value, which StopPlayback sets, stops the reload.
        ''' </summary>
        Public LoopFile As Integer = 0
        ''' <summary>
        ''' Remembered by Volume so that PlayFile can send the same level again after every load.
        ''' </summary>
        Public VolumeLevelPercent As Integer = 100
        Public IsMuted As Boolean
        Public IsPaused As Boolean
        Public IsIdle As Boolean
        ''' <summary>
        ''' Set by LoadFile and reused by the end-of-file branch and by RePlayFile.
        ''' </summary>
        Public CurrentFile As String

        Public Sub New()
            MyBase.New("mplayer", "mplayer.exe")
            Me.Initialize()
        End Sub
        Public Sub New(ByVal EncExePath As String)
            MyBase.New("mplayer", "mplayer.exe", EncExePath)
            Me.Initialize()
        End Sub
        Public Sub Initialize()
            Me.m_FullName = "MPlayer"
            Me.m_IsCritical = True
            Me.m_Description = "Preview input file"
            Me.m_DownloadLink = ""

            Me.IsMuted = False
            Me.IsPaused = False
            Me.IsIdle = True
            Me.MuteOnLoad = False
            Me.PauseOnLoad = False

            'Regular Expressions to get the Encoding Progress:
            Me.exp_position_audio = New Regex("A:([ 0-9.-]+) ")
            ' The audio and video patterns each capture the number after their marker up to the
            ' next space; in "A:  12.3 V:  12.5 " the video group is "  12.5".
            Me.exp_position_video = New Regex("V:([ 0-9.-]+) ")

            ' The remaining measures get empty patterns; Status_PositionMillis likewise treats a
            ' position pattern with empty text as absent.
            Me.exp_progress_percent = New Regex("")
            Me.exp_position = New Regex("")
            Me.exp_frames = New Regex("")
            Me.exp_fps = New Regex("")
            Me.exp_bitrate = New Regex("")
            Me.exp_bitrate_audio = New Regex("")
            Me.exp_bitrate_video = New Regex("")
            Me.exp_file_size = New Regex("")
            Me.exp_file_size_estimated = New Regex("")
            Me.exp_eta = New Regex("")
        End Sub
        ''' <summary>
        ''' Any exception raised while checking the path is reported as a missing file rather than
        ''' thrown.
        ''' </summary>
        Public Function FileExists() As Boolean
            Try
                If My.Computer.FileSystem.FileExists(Me.ExePath) Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End Function
        Public Sub OutputDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            ' Branch order matters: a line with an "A:" or "V:" marker is treated as progress
            ' before any other test. It becomes the status line, stays out of the log, and clears
            ' IsPaused and IsIdle because playback is advancing.
            If Not String.IsNullOrEmpty(e.Data) Then
                If (e.Data.Contains("A:") Or e.Data.Contains("V:")) Then
                    'Update the Status line only in Update-in-Place mode
                    Me.m_stdoutLine = e.Data
                    Me.m_StatusLine = e.Data
                    Me.IsPaused = False
                    Me.IsIdle = False
                ElseIf e.Data.Contains("ID_PAUSED") Then
                    Me.IsPaused = True
                ElseIf e.Data.Contains("[CROP]") Then
                    Me.m_stdoutLine = e.Data
                    ' Kept separately so CropDetectLine still returns the latest crop report after
                    ' later status lines replace the stdout line.
                    Me.m_CropDetectLine = e.Data
                    Me.IsPaused = False
                    Me.IsIdle = False
                ElseIf e.Data.Contains("EOF code:") Then
                    Me.IsIdle = True
                    Me.m_stdoutLine = e.Data
                    Me.m_Log += vbCrLf & e.Data
                    ' Trace: with LoopFile 2 the count drops to 1 and the file reloads. PlayFile
                    ' then resets it to 0, and at 0 there is no decrement but 0 >= 0 still
                    ' reloads, so only -1 ends the cycle.
                    If Me.LoopFile > 0 Then
                        Me.LoopFile -= 1
                    End If
                    If Me.LoopFile >= 0 Then
                        Me.PlayFile(Me.CurrentFile)
                    End If
                ElseIf (e.Data.Contains("== PAUSE ==")) Then
                Else
                    ' Pause banner lines fall into the empty branch above and are dropped; every
                    ' other line becomes the stdout line and is appended to the log.
                    Me.m_stdoutLine = e.Data
                    Me.m_Log += vbCrLf & e.Data
                End If
            End If
        End Sub
        Public Sub ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If Not String.IsNullOrEmpty(e.Data) Then
                ' Every non-empty error-stream line is kept as the last stderr line and appended
                ' to the log.
                Me.m_stderrLine = e.Data
                Me.m_Log += vbCrLf & e.Data
            End If
        End Sub

        '*********** Attributes and Properties

        'Attributes
        Protected m_CropDetectLine As String
        Protected exp_position_audio As Regex
        Protected exp_matches_position_audio As MatchCollection
        Protected exp_position_video As Regex
        Protected exp_matches_position_video As MatchCollection
        Private matchValue As String
        Private lineValue As String


        'Properties
        Public ReadOnly Property CropDetectLine As String
            Get
                Return Me.m_CropDetectLine
            End Get
        End Property
        ''' <summary>
        ''' Reads the position from the latest status line, trying the video marker first and the
        ''' audio marker second. Example: in "A:  12.3 V:  12.5 A-V: ..." the video match "V:  12.5
        ''' " becomes "  12.5", is trimmed to "12.5", and 12.5 * 1000 gives 12500. Math.Abs turns
        ''' "-0.040" into 40. The result is 0 when neither marker appears, for example right after
        ''' PlayFile clears the status line.
        ''' </summary>
        Public ReadOnly Property Status_PositionMillis As Long
            Get
                If Me.exp_position_video.ToString <> "" Then
                    Me.exp_matches_position_video = Me.exp_position_video.Matches(Me.StatusLine)
                    If Me.exp_matches_position_video.Count > 0 Then
                        Me.matchValue = Me.exp_matches_position_video(0).ToString
                        ' Running Replace on the matched text alone leaves only the captured
                        ' group.
                        Me.matchValue = Me.exp_position_video.Replace(Me.matchValue, "$1").Trim
                        Return Math.Abs(CLng(CDbl(Me.matchValue) * 1000))
                    End If
                End If
                If Me.exp_position_audio.ToString <> "" Then
                    Me.exp_matches_position_audio = Me.exp_position_audio.Matches(Me.StatusLine)
                    If Me.exp_matches_position_audio.Count > 0 Then
                        Me.matchValue = Me.exp_matches_position_audio(0).ToString
                        Me.matchValue = Me.exp_position_audio.Replace(Me.matchValue, "$1").Trim
                        Return Math.Abs(CLng(CDbl(Me.matchValue) * 1000))
                    End If
                End If
                Return 0
            End Get
        End Property

        '*********** Methods

        'public methods
        Public Sub StartMPlayer(ByVal hWnd As String, _
                                Optional ByVal ExtraOptions As String = "")
            ' -slave makes the player read commands from standard input, -idle keeps it running
            ' with no file so LoadFile can send files later, and -wid embeds its video in the
            ' given window handle.
            Me.args = " -slave -identify -idle -noquiet -osdlevel 0 -colorkey 0x101010 -msglevel all=6 -nofs -nofontconfig"
            Me.args += " -wid " & hWnd
            ' Extra options go after the fixed set and before the video output choice.
            If ExtraOptions <> "" Then Me.args += " " & ExtraOptions.Trim()
            ' Only major OS versions 5 and 6 get an explicit video output driver; any other
            ' version leaves the choice to the player.
            Select Case System.Environment.OSVersion.Version.Major
                Case 5 ' XP
                    Me.args += " -vo directx:noaccel"
                Case 6 ' Vista/W7
                    Me.args += " -vo direct3d"
            End Select

            ' Flags are reset before launch because the new process starts with no file loaded,
            ' unmuted and not paused.
            Me.m_Log = ""
            Me.IsMuted = False
            Me.IsPaused = False
            Me.IsIdle = True
            'Start Mplayer
            Me.Execute(Me.args, False, Nothing, AddressOf Me.OutputDataReceived, AddressOf Me.ErrorDataReceived)
        End Sub
        Public Sub PlaySingleFileDetached(ByVal theFile As String)
            Dim theInputFilePath As String = theFile
            ' The extension test ignores case, so ".AVS" also goes through the wrapper.
            If Path.GetExtension(theFile).ToLower.Equals(".avs") Then
                'if we have an avisynth script:
                theInputFilePath = Path.Combine(modMain.folder_temp, "Preview.avs")
                Dim avsScript As String = ""
                avsScript += "try {" & vbCrLf
                avsScript += "    c = Import(""" & theFile & """)" & vbCrLf
                avsScript += "    Return c" & vbCrLf
                avsScript += "}" & vbCrLf
                avsScript += "catch(err_msg) {" & vbCrLf
                avsScript += "    Return MessageClip(err_msg).ConvertToYV12()" & vbCrLf  'Important, else we get a scrambled image!
                avsScript += "}" & vbCrLf
                My.Computer.FileSystem.WriteAllText(theInputFilePath, avsScript, False, System.Text.Encoding.ASCII)
            End If


            ' There is no -slave here, so the command methods cannot steer this run; the on-screen
            ' display level is 3 instead of the embedded player's 0.
            Me.args = " -identify -noquiet -osdlevel 3 -colorkey 0x101010 -nofs -nofontconfig"
            Me.args += " " & """" & theInputFilePath & """"
            Select Case System.Environment.OSVersion.Version.Major
                Case 5 ' XP
                    Me.args += " -vo directx:noaccel"
                Case 6 ' Vista/W7
                    Me.args += " -vo direct3d"
            End Select

            'Start Mplayer
            Dim mplayer As New Process
            ' This process is started here rather than through Execute, and no reference to it is
            ' kept after the call, so nothing in this class can later stop or command it.
            mplayer.StartInfo.FileName = Me.ExePath
            mplayer.StartInfo.Arguments = Me.args

            ' Stream detection reads the original file, not the wrapper script.
            Dim theInputFile As New MediaFile(theFile, True)
            ' With no video stream the process is shell-launched with a visible window; with
            ' video, no console window is created.
            If theInputFile.Video.Count = 0 Then
                mplayer.StartInfo.CreateNoWindow = False
                mplayer.StartInfo.UseShellExecute = True
            Else
                mplayer.StartInfo.CreateNoWindow = True
                mplayer.StartInfo.UseShellExecute = False
            End If
            mplayer.Start()


        End Sub
        Public Sub QuitMPlayer()
            ' "quit" is written to a running player before its process tree is killed; the pipe
            ' of one that has exited (e.g. after getInfo) is closed.
            If Me.IsRunning Then Me.WriteToStdInput("quit ")
            Call Me.KillProcessTree()
        End Sub
        Public Sub LoadFile(ByVal Source As String)
            ' The log is cleared so it holds only output from the newly loaded file.
            Me.m_Log = ""
            Me.CurrentFile = Source
            ' Backslashes become forward slashes and the path is quoted, so C:\a b\x.mkv is sent
            ' as loadfile "C:/a b/x.mkv".
            Me.WriteToStdInput("loadfile" & " """ & Source.Replace("\", "/") & """" & " ")
            Thread.Sleep(200)  'This fixes the Preview freeze. Stops too-many-key-press in mplayer

        End Sub
        Public Sub PlayFile(ByVal Source As String)
            ' Resetting LoopFile here re-enables replay after StopPlayback set it to -1. Clearing
            ' the lines makes Status_PositionMillis report 0 until new progress arrives.
            Me.LoopFile = 0
            Me.m_stdoutLine = ""
            Me.m_StatusLine = ""

            Me.LoadFile(Source)
            ' FrameStep serves as this class's pause, and UnPause sends the toggle only if the
            ' player has reported a pause.
            If PauseOnLoad Then
                Me.FrameStep()
            Else
                Me.UnPause()
            End If
            ' Volume and mute are sent again after every load so the new file gets the stored
            ' settings.
            Me.Volume(Me.VolumeLevelPercent)
            If Me.MuteOnLoad Then
                Me.MuteAudio()
            Else
                Me.UnMuteAudio()
            End If
        End Sub
        Public Sub RePlayFile()
            ' While replay is enabled, stopping is enough, because the end-of-file line that
            ' follows makes the output handler call PlayFile. After StopPlayback (LoopFile -1) the
            ' file is loaded directly.
            If Me.LoopFile >= 0 Then
                Me.WriteToStdInput("stop ")
            Else
                Me.PlayFile(Me.CurrentFile)
            End If
        End Sub
        Public Sub TogglePause()
            Me.WriteToStdInput("pause ")
        End Sub
        Public Sub Pause()
            Me.FrameStep()
        End Sub
        Public Sub UnPause()
            ' Guarded because "pause" toggles the player's state; sent unguarded it would pause a
            ' file that is playing.
            If Me.IsPaused Then
                Me.WriteToStdInput("pause ")
            End If
        End Sub
        Public Sub FrameStep()
            Me.WriteToStdInput("frame_step ")
        End Sub
        Public Sub FrameStepBackward(ByVal Millis As Long)
            ' Pause first, then seek back by the magnitude of Millis, so the sign of the argument
            ' does not matter; 40 becomes "seek -0.04 0".
            Me.Pause()
            Me.SeekRelative(-1 * Math.Abs(Millis))
        End Sub
        Public Sub FrameStepForward(ByVal Millis As Long)
            ' Same as stepping backward but forward: 40 becomes "seek 0.04 0" whatever its sign.
            Me.Pause()
            Me.SeekRelative(Math.Abs(Millis))
        End Sub
        Public Sub SeekRelative(ByVal Millis As Long)
            ' VB "/" yields a Double, and the format keeps at most three decimals and at least one
            ' integer digit, so -1500 becomes "seek -1.5 0 ". The final number selects the seek
            ' mode: 0 relative, 1 percent, 2 absolute.
            Me.WriteToStdInput("seek " & (Millis / 1000).ToString("################0.###") & " 0 ")
        End Sub
        Public Sub SeekPercent(ByVal Percent As Integer)
            Me.WriteToStdInput("seek " & Percent.ToString & " 1 ")
        End Sub
        Public Sub SeekAbsolute(ByVal Millis As Long)
            Me.WriteToStdInput("seek " & (Millis / 1000).ToString("################0.###") & " 2 ")
            ' A paused player gets one frame step after the seek so the frame at the new position
            ' is shown.
            If Me.IsPaused = True Then Me.FrameStep()
        End Sub
        Public Sub StopPlayback()
            ' Set before stopping so the resulting end-of-file line does not reload the file.
            Me.LoopFile = -1
            Me.WriteToStdInput("stop ")
            ' Returns only after the output handler reports idle; DoEvents keeps the UI pumping
            ' meanwhile.
            Do
                My.Application.DoEvents()
            Loop While Not Me.IsIdle
            ' A fixed zeroed status line, so Status_PositionMillis reads the video value "0.0" and
            ' returns 0 until playback resumes.
            Me.m_StatusLine = "A:   0.0 V:   0.0 A-V: -0.001 ct:  0.025   0/  0 18% 18%  0.7% 5 0  "
        End Sub
        Public Sub ToggleMute()

        End Sub
        Public Sub MuteAudio()
            ' IsMuted records what was sent, not anything the player reports.
            Me.WriteToStdInput("mute 1")
            Me.IsMuted = True
        End Sub
        Public Sub UnMuteAudio()
            Me.WriteToStdInput("mute 0")
            Me.IsMuted = False
        End Sub
        Public Sub Volume(ByVal Percent As Integer)
            ' The trailing 1 sets the level absolutely rather than relatively; the value is stored
            ' for PlayFile to reuse.
            Me.WriteToStdInput("volume " & Percent.ToString() & " 1 ")
            Me.VolumeLevelPercent = Percent
        End Sub
        Public Sub OSDLevel(ByVal Level As Integer)
            Me.WriteToStdInput("osd " & Level.ToString & " ")
        End Sub
        Public Sub SendSlaveCommand(ByVal Command As String)
            Me.WriteToStdInput(Command)
        End Sub
        Public Sub getInfo(ByVal [file] As String,
                           ByRef OnExitHandler As EventHandler)

            'Create the New Process
            Me.args = "-identify -frames 0 -vo null -nofontconfig"
            ' With -identify and -frames 0 the player reports file details and exits without
            ' playing; unlike the other launchers, this switch also covers major version 7.
            Select Case System.Environment.OSVersion.Version.Major
                Case 5 ' XP
                    Me.args += " -vo directx:noaccel"
                Case 6, 7 ' for Vista/W7
                    Me.args += " -vo direct3d"
            End Select

            Me.args += " """ & [file] & """"

            ' Only the exit handler is passed, so the caller reacts when this one-shot run ends.
            Me.Execute(Me.args.Trim, False, OnExitHandler)
        End Sub
    End Class
End Module
