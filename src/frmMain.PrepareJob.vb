' Turns a queued job into runnable work: it checks the source's streams against the selected
' encoder and codecs, writes a Source.txt diagnostic report, picks a free output path, decides
' which streams the output keeps, and fills the job's task list, then writes each task as a
' numbered batch script in the project folder. Checks record problems in the job log and set
' DoNotTranscode, and the job stops at "error" only after every check has run. The remaining
' handlers start watch-folder mode, keep the subtitle configuration button in step with its
' checkbox, and read or write tray-icon registry values for external filters. They also launch
' those filters' configuration dialogs through rundll32.
Imports System.Text
Imports System.ComponentModel
Imports System.Management
Imports System.IO
Imports System.Drawing
Imports VB = Microsoft.VisualBasic

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters: the AVS script must exist before the report reads it, validation must finish
    ''' before any output path or task is created, and tasks must be in TaskList before their
    ''' scripts are written at the end.
    ''' </summary>
    Public Sub PrepareJob(ByVal j As Job)
        Dim OutputDirectory As String
        ' Starts at -1 so the first name collision produces the suffix _0: if Title.mkv exists the
        ' loop tries Title_0.mkv, then Title_1.mkv, and so on.
        Dim MaxLength As Integer = -1

        ' Cleared first so that only the checks in this call can fail the job.
        j.DoNotTranscode = False
        j.UseAVS = UseAVS

        ' Only the first audio track is inspected; more than two channels there forces AVS
        ' processing even when the form-level UseAVS is off.
        If j.SourceFile.Audio.Count > 0 Then
            If j.SourceFile.Audio(0).Channels > 2 Then
                j.UseAVS = True
            End If
        End If

        If j.UseAVS Then
            j.AVSFile_Output = New MediaFile(CreateAVS(j, "_output", False, False), True)
            ' A script that cannot be opened fails the job, but the remaining checks still run so
            ' the log lists every problem.
            If Not j.AVSFile_Output.InfoAvailable Then
                j.JobLog &= "[ERROR] Unable to open temporary AVS script!" & vbCrLf
                j.DoNotTranscode = True
            End If
        End If

        'source extended info
        Dim src_extinfo As String = ""
        ' The report is built in a fixed order: MediaInfo text when available, FFmpeg info, the
        ' source AVS script and its .avsi companion, then the generated script when UseAVS is set.
        If j.SourceFile.MediaInfo_Available Then
            src_extinfo &= PadHeader("Source file info [MediaInfo]") & vbCrLf & vbCrLf
            src_extinfo &= j.SourceFile.MediaInfo_Text & vbCrLf & vbCrLf
        End If
        ' FFmpeg info is fetched here on demand, so the FFmpeg section is written even when no
        ' earlier probe was made.
        If j.SourceFile.FFmpegInfo_Available = False Then
            j.SourceFile.FFmpeg_GetInfo()
        End If
        src_extinfo &= PadHeader("Source file info [FFmpeg]") & vbCrLf & vbCrLf
        src_extinfo &= j.SourceFile.FFmpegInfo_Text & vbCrLf & vbCrLf
        If j.SourceFile.Extension = ".avs" Then
            src_extinfo &= PadHeader("Source file [AVS]") & vbCrLf & vbCrLf
            ' The error warning goes ahead of the script text so it is seen before the script
            ' body.
            If AvsScriptHasErrors(j.SourceFile) Then src_extinfo &= "WARNING: Script has errors!" & vbCrLf & vbCrLf
            If My.Computer.FileSystem.FileExists(j.SourceFile.FullPath) Then src_extinfo &= My.Computer.FileSystem.ReadAllText(j.SourceFile.FullPath) & vbCrLf & vbCrLf
            If My.Computer.FileSystem.FileExists(Path.ChangeExtension(j.SourceFile.FullPath, ".avsi")) Then
                src_extinfo &= vbCrLf & vbCrLf
                src_extinfo &= PadHeader("Source file [AVSI]") & vbCrLf & vbCrLf
                src_extinfo &= My.Computer.FileSystem.ReadAllText(Path.ChangeExtension(j.SourceFile.FullPath, ".avsi")) & vbCrLf & vbCrLf
            End If
        End If
        ' The script read here is whatever j.InputFile points to, not the source file; both the
        ' .avs and the .avsi with the same base name are included when present.
        If j.UseAVS Then
            If My.Computer.FileSystem.FileExists(j.InputFile.FullPath) Then
                src_extinfo &= PadHeader("Avisynth script [AVS]") & vbCrLf & vbCrLf
                src_extinfo &= My.Computer.FileSystem.ReadAllText(j.InputFile.FullPath) & vbCrLf & vbCrLf
            End If
            If My.Computer.FileSystem.FileExists(Path.ChangeExtension(j.InputFile.FullPath, ".avsi")) Then
                src_extinfo &= PadHeader("Avisynth script [AVSI]") & vbCrLf & vbCrLf
                src_extinfo &= My.Computer.FileSystem.ReadAllText(Path.ChangeExtension(j.InputFile.FullPath, ".avsi")) & vbCrLf & vbCrLf
            End If
        End If
        ' Overwrites any earlier Source.txt in the project folder because the append flag is
        ' False.
        My.Computer.FileSystem.WriteAllText(Path.Combine(j.ProjectFolder, "Source.txt"), src_extinfo, False)

        Dim IsAudioOnlyEncoder As Boolean = False
        Dim IsVideoOnlyEncoder As Boolean = False
        ' Encoders not named in either list, such as "auto", "ffmpeg" or "ffmpeg2theora", count as
        ' neither, so neither of the encoder-only checks below applies to them.
        Select Case SelectedEncoder.Name
            Case "mencoder", "x264", "xvid_encraw", "avs2avi"
                IsVideoOnlyEncoder = True
            Case "lame", "faac", "nero_aac", "oggenc", "wavpack", "flac", "mpc", "ape", "ofr", "shorten", "tta", "speex"
                IsAudioOnlyEncoder = True
        End Select

        ' These checks use SourceFile's tracks, while stream selection further down uses
        ' InputFile's.
        If IsTwoPass() And j.SourceFile.Video.Count = 0 Then
            j.JobLog &= "[ERROR] 2-pass video encoding is selected but input file does not contain any video track!" & vbCrLf
            j.DoNotTranscode = True
        End If

        If j.SourceFile.Audio.Count = 0 And SelectedAudioCodec <> "disable" Then
            j.JobLog &= "[ERROR] Audio encoding is selected but input file does not contain any audio track!" & vbCrLf
            j.DoNotTranscode = True
        End If

        If j.SourceFile.Video.Count = 0 And SelectedVideoCodec <> "disable" Then
            j.JobLog &= "[ERROR] Video encoding is selected but input file does not contain any video track!" & vbCrLf
            j.DoNotTranscode = True
        End If

        If IsAudioOnlyEncoder And j.SourceFile.Audio.Count = 0 Then
            j.JobLog &= "[ERROR] Selected encoder supports only audio encoding. Input file does not contain any audio track!" & vbCrLf
            j.DoNotTranscode = True
        End If

        If IsVideoOnlyEncoder And j.SourceFile.Video.Count = 0 Then
            j.JobLog &= "[ERROR] Selected encoder supports only video encoding. Input file does not contain any video track!" & vbCrLf
            j.DoNotTranscode = True
        End If

        If j.SourceFile.InfoAvailable = False Then
            j.JobLog &= "[ERROR] Input file format is not supported!" & vbCrLf
            j.DoNotTranscode = True
        End If

        ' Returning here leaves TaskList untouched and creates no output path or folder.
        If j.DoNotTranscode Then
            j.JobStatus = "error"
            Exit Sub
        End If

        'preparing the exact movie length that we'll process
        If Not j.UseAVS And j.PartialEncoding Then
            ' With a partial range and no AVS, the length is EndPoint minus StartPoint in
            ' milliseconds, otherwise the full input duration; for example 125500 minus 30000
            ' gives 95500 ms.
            j.TotalDuration = CInt(j.EndPoint - j.StartPoint)
        Else
            j.TotalDuration = CInt(j.InputFile.General.DurationMillis)
        End If
        ' Converts milliseconds to whole seconds by truncation: 95500 / 1000 = 95.5, floored to
        ' 95.
        j.TotalDuration = CInt(Math.Floor(j.TotalDuration / 1000))

        'frame count -- will be 0 if not indexed
        If j.InputFile.Video.Count > 0 Then j.FrameCount = j.SourceFile.FrameCount

        'finding an available file path for the output
        OutputDirectory = OutputFolder
        If j.OutputPathSuffix <> "" Then
            ' The suffix's first character is dropped before combining; if a leading backslash
            ' were kept, Path.Combine would treat the suffix as rooted and discard OutputFolder. A
            ' one-character suffix leaves an empty part, so the output stays in OutputFolder.
            OutputDirectory = Path.Combine(OutputFolder, (j.OutputPathSuffix).Remove(0, 1))
        End If
        ' If no container is selected, SelectedItem is Nothing and reading cont.Extension throws.
        Dim cont As FileFormat = cmbContainer.SelectedItem
        j.TargetFile = New MediaFile(Path.Combine(OutputDirectory, j.SourceFile.Title & cont.Extension), False)

        ' Only files are checked, so a directory with the same name does not force a suffix.
        Do While My.Computer.FileSystem.FileExists(j.TargetFile.FullPath)
            MaxLength += 1
            j.TargetFile = New MediaFile(Path.Combine(OutputDirectory, j.SourceFile.Title & "_" & MaxLength.ToString & cont.Extension), False)
        Loop

        ' The folder is created only after a free name is chosen; FileExists simply reports False
        ' while the folder is missing.
        If Not My.Computer.FileSystem.DirectoryExists(j.TargetFile.ParentFolder) Then My.Computer.FileSystem.CreateDirectory(j.TargetFile.ParentFolder)

        'configure streams (audio, video, subtitle) that will be added to the container

        'Audio
        If j.InputFile.Audio.Count > 0 And j.SelectedAudioStream IsNot Nothing _
            Or j.AudioFiles.Count > 0 And j.SelectedAudioFile IsNot Nothing Then
            ' The test above reads as (input audio with a selected stream) Or (external audio
            ' files with a selected file), because And binds tighter than Or; either way, a codec
            ' of "disable" drops audio.
            If SelectedAudioCodec <> "disable" Then
                j.OutputContainsAudio = True
            Else
                j.OutputContainsAudio = False
            End If
        Else
            j.OutputContainsAudio = False
        End If

        'Video
        If j.InputFile.Video.Count > 0 Then
            ' Video is kept whenever the input has any video track and the video codec is not
            ' "disable"; no stream selection is checked.
            If SelectedVideoCodec <> "disable" Then
                j.OutputContainsVideo = True
            Else
                j.OutputContainsVideo = False
            End If
        Else
            j.OutputContainsVideo = False
        End If

        'Subtitles
        If Not j.SubtitleFileSRT Is Nothing Then
            ' Subtitles need both a checked and an enabled checkbox, so a checkbox disabled for
            ' the current format drops them even if it is ticked.
            If chkKeepSubs.Checked And chkKeepSubs.Enabled Then
                j.OutputContainsSubtitles = True
            Else
                j.OutputContainsSubtitles = False
            End If
        Else
            j.OutputContainsSubtitles = False
        End If

        ' Leftover intermediate files from an earlier preparation of this job are deleted before
        ' the references are reset below.
        If j.TargetAudioFile IsNot Nothing Then
            If My.Computer.FileSystem.FileExists(j.TargetAudioFile.FullPath) Then
                'delete temporary audio file that already exists
                My.Computer.FileSystem.DeleteFile(j.TargetAudioFile.FullPath)
            End If
        End If

        If j.TargetVideoFile IsNot Nothing Then
            If My.Computer.FileSystem.FileExists(j.TargetVideoFile.FullPath) Then
                'delete temporary video file that already exists
                My.Computer.FileSystem.DeleteFile(j.TargetVideoFile.FullPath)
            End If
        End If

        j.TargetAudioFile = Nothing
        j.TargetVideoFile = Nothing

        ' Intermediate streams get fixed, extension-less names in the project folder, so a rerun
        ' reuses and first deletes them.
        If j.OutputContainsAudio Then j.TargetAudioFile = New MediaFile(Path.Combine(j.ProjectFolder, "audio"), False)
        If j.OutputContainsVideo Then j.TargetVideoFile = New MediaFile(Path.Combine(j.ProjectFolder, "video"), False)

        ' Each branch appends tasks in execution order; two-pass branches add pass 1 and then pass
        ' 2 with matching log prefixes. An encoder name not listed here adds no task.
        Select Case SelectedEncoder.Name
            Case "auto" 'automatic decision engine
                AutomaticOptions_AddTasks(j)

            Case "ffmpeg"
                If IsTwoPass() Then
                    j.TaskList.Add(New Task("ffmpeg", FFmpegOptions(j, 1), True, "[Pass-1/2] "))
                    j.TaskList.Add(New Task("ffmpeg", FFmpegOptions(j, 2), True, "[Pass-2/2] "))
                Else
                    j.TaskList.Add(New Task("ffmpeg", FFmpegOptions(j, 1), True, ""))
                End If

            Case "ffmpeg2theora"
                FF2Theora_AddTasks(j)

            Case "mencoder"
                If IsTwoPass() Then
                    j.TaskList.Add(New Task("mencoder", MEncOptions(j, Nothing, 1), True, "[Pass-1/2] "))
                    j.TaskList.Add(New Task("mencoder", MEncOptions(j, Nothing, 2), True, "[Pass-2/2] "))
                Else
                    j.TaskList.Add(New Task("mencoder", MEncOptions(j, Nothing, 1), True, ""))
                End If

            Case "x264"
                If IsTwoPass() Then
                    j.TaskList.Add(New Task("x264", X264Options(j, j.TargetFile, 1), True, "[Pass-1/2] "))
                    j.TaskList.Add(New Task("x264", X264Options(j, j.TargetFile, 2), True, "[Pass-2/2] "))
                Else
                    j.TaskList.Add(New Task("x264", X264Options(j, j.TargetFile, 1), True, ""))
                End If

            Case "xvid_encraw"
                If IsTwoPass() Then
                    j.TaskList.Add(New Task("xvid_encraw", getXvidEncRawOptions(j, 1), True, "[Pass-1/2] "))
                    j.TaskList.Add(New Task("xvid_encraw", getXvidEncRawOptions(j, 2), True, "[Pass-2/2] "))
                Else
                    j.TaskList.Add(New Task("xvid_encraw", getXvidEncRawOptions(j, 1), True, ""))
                End If

            Case "lame"
                LAME_AddTasks(j, j.TargetFile)

            Case "faac"
                FAAC_AddTasks(j, j.TargetFile)

            Case "nero_aac"
                NeroAAC_AddTasks(j, j.TargetFile)

            Case "oggenc"
                OggEnc_AddTasks(j, j.TargetFile)

            Case "avs2avi"
                j.TaskList.Add(New Task("avs2avi", AVS2AVIOptions(j, j.TargetFile), True, ""))

            Case "wavpack"
                WavPack_AddTasks(j, j.TargetFile)

            Case "flac"
                ' When the source is not WAV, a decode to temp.wav in the project folder is queued
                ' ahead of the encode, so the encoder runs second.
                Dim WAVFile As MediaFile
                If Not j.IsWAV Then
                    WAVFile = New MediaFile(Path.Combine(j.ProjectFolder, "temp.wav"), False)
                    j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeWAV(j, WAVFile), True, "[Decoding] "))
                End If
                j.TaskList.Add(New Task("flac", FLACOptions(j, j.TargetFile), True, "[Encoding] "))

            Case "mpc"
                j.TaskList.Add(New Task("mpc", MusePackOptions(j, j.TargetFile), True, ""))

            Case "ape"
                Dim WAVFile As MediaFile
                If Not j.IsWAV Then
                    WAVFile = New MediaFile(Path.Combine(j.ProjectFolder, "temp.wav"), False)
                    j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeWAV(j, WAVFile), True, "[Decoding] "))
                End If
                j.TaskList.Add(New Task("ape", APEOptions(j, j.TargetFile), True, "[Encoding] "))

            Case "ofr"
                j.TaskList.Add(New Task("ofr", OFROptions(j, j.TargetFile), True, ""))

            Case "tta"
                Dim WAVFile As MediaFile
                If Not j.IsWAV Then
                    WAVFile = New MediaFile(Path.Combine(j.ProjectFolder, "temp.wav"), False)
                    j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeWAV(j, WAVFile), True, "[Decoding] "))
                End If
                j.TaskList.Add(New Task("tta", TTAOptions(j, j.TargetFile), True, "[Encoding] "))

            Case "shorten"
                Dim WAVFile As MediaFile
                If Not j.IsWAV Then
                    WAVFile = New MediaFile(Path.Combine(j.ProjectFolder, "temp.wav"), False)
                    j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeWAV(j, WAVFile), True, "[Decoding] "))
                End If
                j.TaskList.Add(New Task("shorten", ShortenOptions(j, j.TargetFile), True, "[Encoding] "))

            Case "speex"
                j.TaskList.Add(New Task("speex", SpeexOptions(j, j.TargetFile), True, ""))
        End Select

        'cleanup
        For Each File As String In System.IO.Directory.GetFiles(j.ProjectFolder, "script-*.cmd", IO.SearchOption.TopDirectoryOnly)
            ' Old scripts and their logs are removed first, so a shorter task list leaves no
            ' higher-numbered scripts from an earlier run behind.
            My.Computer.FileSystem.DeleteFile(File)
        Next
        For Each Log As String In IO.Directory.GetFiles(j.ProjectFolder, "script-*-log.txt", IO.SearchOption.TopDirectoryOnly)
            My.Computer.FileSystem.DeleteFile(Log)
        Next
        'End cleanup

        For Each CurrentTask In j.TaskList
            ' Scripts are numbered by zero-based position in TaskList, so the first task becomes
            ' script-0.cmd.
            Dim ProcessingFile As String = Path.Combine(j.ProjectFolder, "script-" & j.TaskList.IndexOf(CurrentTask).ToString & ".cmd")
            ' PAUSE at the end keeps the console open after the task's commands finish.
            Dim ScriptContents As String = "@ECHO OFF" & vbCrLf & CurrentTask.Script & vbCrLf & "PAUSE"
            ' Written in the system's OEM code page, which cmd.exe uses to read batch files. The
            ' thread's culture is fixed to en-US, so the installed culture gives that code page.
            My.Computer.FileSystem.WriteAllText(ProcessingFile, ScriptContents, False, System.Text.Encoding.GetEncoding(System.Globalization.CultureInfo.InstalledUICulture.TextInfo.OEMCodePage))
        Next

    End Sub

    ''' <summary>
    ''' Overwrites the target file, since the append flag is False.
    ''' </summary>
    Public Sub SaveScript(ByVal File As String, ByVal Contents As String)
        ' ASCII encoding: non-ASCII characters become '?'.
        My.Computer.FileSystem.WriteAllText(File, Contents, False, System.Text.Encoding.ASCII)
    End Sub

#Region "Settings"
    Private Sub miDependencies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDependencies.Click
        ' Opens modally, so the main form waits until the dialog closes.
        frmExternalTools.ShowDialog()
    End Sub
#End Region

    Private Sub miStartMDW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miStartMDW.Click
        ' Watch mode starts only when the options form lists at least one watch folder; otherwise
        ' the user is offered the watch-folder tab instead.
        If frmOptions.lvWatchFolders.Items.Count > 0 Then
            DirectoryWatchMode = True
            StartEncode()
        Else
            If MsgBox("Watch folders are not configured" & vbCrLf & " Do you want to configure it now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                frmOptions.OpenTab("tabMDW")
            End If
        End If
    End Sub

    Private Sub chkKeepSubs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKeepSubs.CheckedChanged
        ' With automatic encoding into mkv, the subtitle settings button stays disabled whatever
        ' the checkbox state is.
        If SelectedEncoder.Name = "auto" And SelectedFileFormat = "mkv" Then
            cmdSubConfig.Enabled = False
        Else
            cmdSubConfig.Enabled = chkKeepSubs.Checked And chkKeepSubs.Enabled
        End If
    End Sub


    'FFDShow related controls
    Public Sub GetFFShowTrayIconState()
        ' The menu check is updated only when both keys exist; if either key is missing, the item
        ' keeps its previous state.
        Dim ffdshow As Microsoft.Win32.RegistryKey = Nothing
        Dim ffdshow_a As Microsoft.Win32.RegistryKey = Nothing

        ffdshow = My.Computer.Registry.CurrentUser.OpenSubKey("Software\GNU\ffdshow")
        ffdshow_a = My.Computer.Registry.CurrentUser.OpenSubKey("Software\GNU\ffdshow_audio")

        If Not ffdshow Is Nothing And Not ffdshow_a Is Nothing Then
            ' GetValue returns an Object compared late-bound with "0", so a stored number 0
            ' matches, while a missing value compares as an empty string and leaves the item
            ' unchecked.
            If ffdshow.GetValue("trayIcon") = "0" And ffdshow_a.GetValue("trayIcon") = "0" Then
                miFFDShowHideIcons.Checked = True
            Else
                miFFDShowHideIcons.Checked = False
            End If
        End If
        ' Each key is closed on its own, so one that was opened is released even when the other is
        ' missing.
        If Not ffdshow Is Nothing Then ffdshow.Close()
        If Not ffdshow_a Is Nothing Then ffdshow_a.Close()
    End Sub

    Public Sub GetHaaliTrayIconState()
        Dim ffdshow As Microsoft.Win32.RegistryKey = Nothing

        ffdshow = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Haali\Matroska Splitter")
        If Not ffdshow Is Nothing Then
            ' A missing "ui.trayicon" value compares as not equal, so the item ends up unchecked;
            ' with no key at all, the item is left unchanged.
            If ffdshow.GetValue("ui.trayicon") = "0" Then
                miHaaliHideIcons.Checked = True
            Else
                miHaaliHideIcons.Checked = False
            End If
            ffdshow.Close()
        End If
    End Sub

    Public Sub OpenHaaliSplitterConfig()
        If axHaali <> "" Then
            ' The DLL path is quoted and followed by a comma and the entry point, the argument
            ' form rundll32 expects; the working directory is the DLL's own folder. An empty path
            ' does nothing.
            RunProcess("C:\Windows\System32\rundll32.exe", """" & axHaali & """,Configure", System.IO.Path.GetDirectoryName(axHaali))
        End If
    End Sub

    Public Sub OpenFFDShowVideoDecoderConfig()
        If axFFDShow <> "" Then
            RunProcess("C:\Windows\System32\rundll32.exe", """" & axFFDShow & """,configure", System.IO.Path.GetDirectoryName(axFFDShow))
        End If
    End Sub

    Public Sub OpenFFDShowAudioDecoderConfig()
        If axFFDShow <> "" Then
            ' Same DLL as the video dialog, with a different entry point, so one stored path
            ' serves both menu items.
            RunProcess("C:\Windows\System32\rundll32.exe", """" & axFFDShow & """,configureAudio", System.IO.Path.GetDirectoryName(axFFDShow))
        End If
    End Sub

    Private Sub miFFDShowAudioDecoderConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFFDShowAudioDecoderConfig.Click
        OpenFFDShowAudioDecoderConfig()
    End Sub

    Private Sub miFFDShowVideoDecoderConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFFDShowVideoDecoderConfig.Click
        OpenFFDShowVideoDecoderConfig()
    End Sub

    Private Sub miHaaliConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miHaaliConfig.Click
        OpenHaaliSplitterConfig()
    End Sub

    ''' <summary>
    ''' Writes 0 (hidden) or 1 (shown) to each key opened for writing, going by the item's Checked
    ''' state when the handler runs, and skips any key that is missing.
    ''' </summary>
    Private Sub miFFDShowHideIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFFDShowHideIcons.Click
        Dim ffdshow As Microsoft.Win32.RegistryKey = Nothing
        Dim ffdshow_a As Microsoft.Win32.RegistryKey = Nothing
        Dim data As String = ""

        'ffdshow
        ffdshow = My.Computer.Registry.CurrentUser.OpenSubKey("Software\GNU\ffdshow", True)
        If Not ffdshow Is Nothing Then
            If miFFDShowHideIcons.Checked Then
                ffdshow.SetValue("trayIcon", 0, Microsoft.Win32.RegistryValueKind.DWord)
            Else
                ffdshow.SetValue("trayIcon", 1, Microsoft.Win32.RegistryValueKind.DWord)
            End If
            ffdshow.Close()
        End If

        'ffdshow audio
        ffdshow_a = My.Computer.Registry.CurrentUser.OpenSubKey("Software\GNU\ffdshow_audio", True)
        If Not ffdshow_a Is Nothing Then
            If miFFDShowHideIcons.Checked Then
                ffdshow_a.SetValue("trayIcon", 0, Microsoft.Win32.RegistryValueKind.DWord)
            Else
                ffdshow_a.SetValue("trayIcon", 1, Microsoft.Win32.RegistryValueKind.DWord)
            End If
            ffdshow_a.Close()
        End If

        ' Re-reading the registry makes the menu reflect what was actually stored; if one key was
        ' missing, the re-read leaves the check unchanged.
        GetFFShowTrayIconState()
    End Sub

    Private Sub miHaaliHideIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miHaaliHideIcons.Click
        Dim ffdshow As Microsoft.Win32.RegistryKey = Nothing
        Dim data As String = ""

        ffdshow = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Haali\Matroska Splitter", True)
        If Not ffdshow Is Nothing Then
            If miHaaliHideIcons.Checked Then
                ' Same scheme as the other handler: 0 hides the icon and 1 shows it, and nothing
                ' is written if the key is missing.
                ffdshow.SetValue("ui.trayicon", 0, Microsoft.Win32.RegistryValueKind.DWord)
            Else
                ffdshow.SetValue("ui.trayicon", 1, Microsoft.Win32.RegistryValueKind.DWord)
            End If
            ffdshow.Close()
        End If

        ' Syncs the menu check with the value just written.
        GetHaaliTrayIconState()
    End Sub

    Private Sub miSubFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSubFix.Click
        Dim fPath As String = Path.Combine(folder_app, "SubFix.exe")
        ' Does nothing, and shows no message, when the executable is missing from the application
        ' folder.
        If My.Computer.FileSystem.FileExists(fPath) Then
            Process.Start(fPath)
        End If
    End Sub

    Private Sub miWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miWizard.Click
        ' Shown modally, like the external-tools dialog.
        frmWizard.ShowDialog()
    End Sub
End Class
