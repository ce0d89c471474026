' Handles the main form's file-tool menus: extracting one audio or video stream to a new file,
' rebuilding the source into another container, and playback. It also builds an Avisynth script
' from the job's regions, crop and checked filters. Each dump or rebuild handler follows the same
' steps. It asks for a target in dlgSaveFile, points SelectedJob.TargetFile at it, sets
' TotalDuration in whole seconds, clears TaskList, queues command-line tasks and passes the job to
' frmSimpleProgress.RunTasks. Registry checks decide whether Avisynth, ffdshow and the Haali
' splitter are present, enable their menu items and cache the filter DLL paths, and the install
' helpers rerun those checks after a silent install.
Imports System.IO
Imports System.Threading
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents miFFDShowAudioDecoderConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFFDShowVideoDecoderConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFFDShowHideIcons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miHaaliConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miHaaliHideIcons As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Set by CheckIfFFShowIsInstalled from the registered COM server's default value; unlike
    ''' axHaali it is not reset when that check fails.
    ''' </summary>
    Private axFFDShow As String
    ''' <summary>
    ''' DLL path set by CheckIfHaaliIsInstalled and reset to an empty string whenever that check
    ''' fails.
    ''' </summary>
    Private axHaali As String

#Region "Menu Events"

#Region "Dump Audio/Video"

    ''' <summary>
    ''' Handler for a per-stream menu item whose Tag holds the audio stream's MediaInfo record; the
    ''' filter index picked in the dialog, not the typed extension, decides which tool and mode
    ''' write the stream.
    ''' </summary>
    Private Sub SaveAudioStream(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim StreamInfo As MediaInfo_Stream_Audio = CType(tsmi.Tag, MediaInfo_Stream_Audio)

        dlgSaveFile.Filter = "Matroska File (Copy stream) (*.mka)|*.mka"
        dlgSaveFile.Filter &= "|AC3 File (Copy stream) (*.ac3)|*.ac3"
        dlgSaveFile.Filter &= "|MP2 File (Copy stream) (*.mp2)|*.mp2"
        dlgSaveFile.Filter &= "|MP3 File (Copy stream) (*.mp3)|*.mp3"
        dlgSaveFile.Filter &= "|MP4 File (Copy stream) (*.mp4)|*.mp4"
        dlgSaveFile.Filter &= "|OGG File (Copy stream) (*.ogg)|*.ogg"
        dlgSaveFile.Filter &= "|WMA File (Copy stream) (*.wma)|*.wma"
        dlgSaveFile.Filter &= "|MP3 File (Re-encode) (*.mp3)|*.mp3"
        dlgSaveFile.Filter &= "|MP4 File (Re-encode) (*.mp4)|*.mp4"
        dlgSaveFile.Filter &= "|OGG File (Re-encode) (*.ogg)|*.ogg"
        dlgSaveFile.Filter &= "|WAV File (*.wav)|*.wav"
        ' Preselects the copy entry matching the stream's format (FilterIndex is 1-based), e.g.
        ' FormatID "AAC" selects 5, the MP4 copy entry; any format not listed falls to 8, MP3
        ' re-encode.
        Select Case SelectedJob.SourceFile.AllStreams(StreamInfo.StreamIndex).FormatID
            Case "AC3"
                dlgSaveFile.FilterIndex = 2
            Case "MP2"
                dlgSaveFile.FilterIndex = 3
            Case "MP3"
                dlgSaveFile.FilterIndex = 4
            Case "AAC"
                dlgSaveFile.FilterIndex = 5
            Case "VORBIS"
                dlgSaveFile.FilterIndex = 6
            Case "WMA"
                dlgSaveFile.FilterIndex = 7
            Case Else
                dlgSaveFile.FilterIndex = 8

        End Select
        dlgSaveFile.DefaultExt = ""
        dlgSaveFile.FileName = SelectedJob.SourceFile.Title
        dlgSaveFile.InitialDirectory = OutputFolder
        If dlgSaveFile.ShowDialog() = DialogResult.OK Then
            ' Define vars
            Dim sArguments As String = "" ' Filter options
            Dim sApp As String = "" 'Filter app
            Dim Opts As String = "" 'build up FF options, and add to filter options later

            ' The MPlayer stream selector is only built when the source holds more than one audio
            ' stream.
            If SelectedJob.SourceFile.Audio.Count > 1 Then
                Opts &= " -aid " & StreamInfo.MPlayerID
            End If

            ' TargetFile must point at the chosen file before the helpers below run, since they
            ' receive the whole job.
            SelectedJob.TargetFile = New MediaFile(dlgSaveFile.FileName, False)

            ' DurationMillis / 1000 is rounded by CInt to whole seconds, e.g. 90600 ms gives 91,
            ' with exact halves going to the even number.
            SelectedJob.TotalDuration = CInt(SelectedJob.SourceFile.General.DurationMillis / 1000)
            SelectedJob.TaskList.Clear()

            ' Indices follow the filter string order above: 1 Matroska copy, 2 to 7 raw copy to
            ' the named format, 8 to 10 re-encode, 11 WAV.
            Select Case dlgSaveFile.FilterIndex
                Case 1 ' mka
                    ' ffmpeg first opens an output with no streams (-an -vn), then -newaudio with
                    ' -map 0:N adds source stream N to it, copied unchanged.
                    sArguments = "-i """ & SelectedJob.SourceFile.FullPath & """ -f matroska -an -vn -y """ & dlgSaveFile.FileName & """ -acodec copy -newaudio -map 0:" & StreamInfo.StreamIndex.ToString
                    SelectedJob.TaskList.Add(New Task("ffmpeg", sArguments, False, ""))
                Case 2, 3, 4, 5, 6, 7 ' them formats
                    ' The last argument is True for the copy entries and False for WAV at index
                    ' 11; the stream index is passed as a string.
                    FFmpegOptions_DumpAudioStream(SelectedJob, dlgSaveFile.FileName, StreamInfo.StreamIndex.ToString, True)
                Case 8 ' mp3 reencode
                    LAME_DumpAudio(SelectedJob, dlgSaveFile.FileName, StreamInfo.StreamIndex.ToString)
                Case 9 ' mp4 reencode
                    NeroAAC_DumpAudio(SelectedJob, dlgSaveFile.FileName, StreamInfo.StreamIndex.ToString)
                Case 10 ' ogg reencode
                    OggEnc_DumpAudio(SelectedJob, dlgSaveFile.FileName, StreamInfo.StreamIndex.ToString)
                Case 11 ' wav
                    FFmpegOptions_DumpAudioStream(SelectedJob, dlgSaveFile.FileName, StreamInfo.StreamIndex.ToString, False)
            End Select
            frmSimpleProgress.RunTasks(SelectedJob, "dump_audio", False)
        End If

    End Sub

    ''' <summary>
    ''' Video counterpart of SaveAudioStream: the menu item's Tag carries the video stream record,
    ''' and Matroska stream copy (index 3) is the preselected choice.
    ''' </summary>
    Private Sub SaveVideoStream(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim StreamInfo As MediaInfo_Stream_Video = CType(tsmi.Tag, MediaInfo_Stream_Video)

        dlgSaveFile.Filter = "AVI (huffyuv)|*.avi"
        dlgSaveFile.Filter &= "|AVI (stream copy)|*.avi"
        dlgSaveFile.Filter &= "|Matroska (stream copy)|*.mkv"
        dlgSaveFile.FilterIndex = 3
        dlgSaveFile.DefaultExt = "" ' need to leave this blank.  matroska gui wont work otherwise
        dlgSaveFile.FileName = SelectedJob.SourceFile.Title
        dlgSaveFile.InitialDirectory = OutputFolder

        If dlgSaveFile.ShowDialog() = DialogResult.OK Then
            Dim sArguments As String = "" ' Filter options
            Dim sApp As String = "" 'Filter app
            Dim sTitle As String
            Dim Opts As String = "" 'build up FF options, and add to filter options later

            ' As with audio, the selector is only added when the source has several video streams;
            ' here Opts feeds the mencoder command.
            If SelectedJob.SourceFile.Video.Count > 1 Then
                Opts &= " -vid " & StreamInfo.MPlayerID
            End If

            SelectedJob.TargetFile = New MediaFile(dlgSaveFile.FileName, False)
            SelectedJob.TotalDuration = CInt(SelectedJob.SourceFile.General.DurationMillis / 1000)
            SelectedJob.TaskList.Clear()

            ' The title shows the target name as FormatFileName formats it with a length argument
            ' of 30.
            sTitle = "Saving '" & FormatFileName(dlgSaveFile.FileName, False, False, True, 30, True) & "'"

            Select Case dlgSaveFile.FilterIndex
                Case 1 'huffyuv
                    sApp = "ffmpeg"
                    ' Re-encodes only stream N to lossless HuffYUV in AVI, using the same
                    ' empty-output plus -newvideo and -map pattern as the audio Matroska case.
                    sArguments = "-i """ & SelectedJob.SourceFile.FullPath & """ -f avi -an -vn -y """ & dlgSaveFile.FileName & """ -vcodec huffyuv -newvideo -map 0:" & StreamInfo.StreamIndex.ToString
                    SelectedJob.TaskList.Add(New Task(sApp, sArguments, False, sTitle))
                Case 2 ' mencoder stream copy
                    sApp = "mencoder"
                    ' mencoder drops sound with -nosound and copies video with -ovc copy; Opts
                    ' comes between the source path and the output options.
                    sArguments = "-nosound """ & SelectedJob.SourceFile.FullPath & """" & Opts & " -of avi -ovc copy -o """ & dlgSaveFile.FileName & """"
                    SelectedJob.TaskList.Add(New Task(sApp, sArguments, False, sTitle))
                Case 3 ' mkvmerge stream copy
                    ' The name was just chosen in the save dialog, so any file already there is
                    ' removed before mkvmerge writes to it.
                    If My.Computer.FileSystem.FileExists(dlgSaveFile.FileName) Then My.Computer.FileSystem.DeleteFile(dlgSaveFile.FileName)
                    sArguments = ""
                    sArguments &= " --output """ & dlgSaveFile.FileName & """"
                    sArguments &= " --no-audio"
                    ' mkvmerge numbers the tracks of a file from 0 in their order, as StreamIndex does.
                    sArguments &= " --video-tracks " & StreamInfo.StreamIndex.ToString
                    ' The source path goes last, after the options that apply to it.
                    sArguments &= " """ & SelectedJob.SourceFile.FullPath & """"
                    SelectedJob.TaskList.Add(New Task("mkvmerge", sArguments, False, sTitle))
            End Select
            frmSimpleProgress.RunTasks(SelectedJob, "dump_video", False)
        End If

    End Sub

#End Region

#Region "Rebuild"

    ''' <summary>
    ''' Rebuild copies audio and video unchanged into the container chosen in the dialog, defaulting
    ''' to Matroska (index 4) and the source title plus "_rebuilt".
    ''' </summary>
    Private Sub miRepair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miRepair.Click
        dlgSaveFile.InitialDirectory = OutputFolder
        dlgSaveFile.Filter = ""
        dlgSaveFile.Filter &= "ASF (*.asf)|*.asf"
        dlgSaveFile.Filter &= "|AVI (*.avi)|*.avi"
        dlgSaveFile.Filter &= "|Flash (*.flv)|*.flv"
        dlgSaveFile.Filter &= "|Matroska (*.mkv)|*.mkv"
        dlgSaveFile.Filter &= "|MPEG (*.mpg)|*.mpg"
        dlgSaveFile.Filter &= "|MPEG-4 (*.mp4)|*.mp4"
        dlgSaveFile.Filter &= "|OGG (*.ogg)|*.ogg"
        dlgSaveFile.Filter &= "|Quicktime (*.mov)|*.mov"
        dlgSaveFile.Filter &= "|RealMedia (*.rm)|*.rm"
        dlgSaveFile.Filter &= "|Shockwave Flash (*.swf)|*.swf"
        dlgSaveFile.Filter &= "|Windows Media (*.wmv)|*.wmv"
        dlgSaveFile.FilterIndex = 4
        dlgSaveFile.DefaultExt = ""
        dlgSaveFile.FileName = SelectedJob.SourceFile.Title & "_rebuilt"
        If dlgSaveFile.ShowDialog = DialogResult.OK Then
            Dim sArguments As String = "" ' Filter options
            Dim sTitle As String ' Task Title
            ' Extension without its dot, e.g. "clip.mkv" gives "mkv".
            Dim sExt As String = System.IO.Path.GetExtension(dlgSaveFile.FileName).Replace(".", "")

            ' Create the target mediafile object
            SelectedJob.TargetFile = New MediaFile(dlgSaveFile.FileName, False)

            SelectedJob.TotalDuration = CInt(SelectedJob.SourceFile.General.DurationMillis / 1000)

            ' Clear the tasklist
            SelectedJob.TaskList.Clear()

            sTitle = "Saving '" & FormatFileName(dlgSaveFile.FileName, False, False, True, 30, True) & "'"


            ' The mkvextract function does not handle matroska files well (copies video, but misses all audio tracks except the first)
            ' so we use mkvmerge instead. It basically just copies the stream


            Select Case dlgSaveFile.FilterIndex
                ' For Matroska output, sources whose extension is listed go through
                ' MKVMergeOpts_Mux and the rest through an ffmpeg stream copy.
                Case 4 ' mkv
                    If My.Computer.FileSystem.FileExists(dlgSaveFile.FileName) Then My.Computer.FileSystem.DeleteFile(dlgSaveFile.FileName)
                    ' The match is an exact string comparison against lowercase extensions that
                    ' include the dot, so it depends on the exact form SourceFile.Extension
                    ' returns.
                    Select Case SelectedJob.SourceFile.Extension
                        Case ".ac3", ".aac", ".m4a", ".m4v", ".mp4", ".mov", ".264", ".avc", ".h264", ".x264", ".avi", ".drc", ".dts", ".flac", ".ogg", ".ivf", ".mp2", ".mp3", ".mpg", ".mpeg", ".m2v", ".evo", ".evob", ".vob", ".m1v", ".m2v", ".mkv", ".webm", ".ogg", ".ogm", ".ra", ".ram", ".rm", ".rmvb", ".rv", ".wav", ".wv" ' support for most formats, via mkvmerge
                            MKVMergeOpts_Mux(SelectedJob, True)
                        Case Else ' convert src file to mkv
                            sArguments = ""
                            sArguments &= " -i """ & SelectedJob.SourceFile.FullPath & """"
                            ' -r sets the output rate to the first video stream's frame rate, so
                            ' this path needs the source to have at least one video stream.
                            sArguments &= " -r " & SelectedJob.SourceFile.Video(0).FrameRate.ToString
                            ' TargetFile.FullPath is read here, so TargetFile must already point at the
                            ' chosen file.
                            sArguments &= FFmpegEncoder.FormatOptionFromFilename(SelectedJob.TargetFile.FullPath)
                            sArguments &= " -acodec copy -vcodec copy -y """ & SelectedJob.TargetFile.FullPath & """"
                            SelectedJob.TaskList.Add(New Task("ffmpeg", sArguments, False, sTitle))
                    End Select
                ' Every other container is a plain ffmpeg stream copy: the format option is
                ' derived from the target name, and -y overwrites an existing file.
                Case Else ' everything else
                    sArguments = ""
                    sArguments &= " -i """ & SelectedJob.SourceFile.FullPath & """"
                    sArguments &= " -r " & SelectedJob.SourceFile.Video(0).FrameRate.ToString
                    sArguments &= FFmpegEncoder.FormatOptionFromFilename(SelectedJob.TargetFile.FullPath)
                    sArguments &= " -acodec copy -vcodec copy -y """ & SelectedJob.TargetFile.FullPath & """"
                    SelectedJob.TaskList.Add(New Task("ffmpeg", sArguments, False, sTitle))
            End Select

            frmSimpleProgress.RunTasks(SelectedJob, "rebuild", False)
        End If
    End Sub
#End Region

#End Region

#Region "Filters"

    Private Sub miInputFramerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miInputFramerate.Click
        frmInputFPS.ShowDialog()
    End Sub

    Private Sub miPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPlay.Click
        ' Plays through MPUI when it is available, otherwise starts MPlay detached; the wait
        ' cursor covers only the launch call.
        If MPUI.IsAvailable Then
            Me.Cursor = Cursors.WaitCursor
            MPUI.Play(SelectedJob.SourceFile.FullPath)
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.WaitCursor
            MPlay.PlaySingleFileDetached(SelectedJob.SourceFile.FullPath)
            Me.Cursor = Cursors.Default
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Builds the script as text: headers, the opened source, the selected regions joined end to
    ''' end, an optional crop, then the checked frmAvisynth filters, ending with "return c".
    ''' AVS_WriteScripts writes it with suffix and its result is returned. UnFiltered leaves out all
    ''' filters.
    ''' </summary>
    Public Function CreateAVS(ByRef j As Job, ByVal suffix As String, Optional ByVal UnFiltered As Boolean = False, Optional ByVal CompareMode As Boolean = False) As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine(AVS_Headers())

        sb.AppendLine(AVS_OpenSource(j.SourceFile))
        sb.AppendLine()

        ' 25 fps is the fallback when the source has no video stream.
        Dim tmpFrameRate As Double = 25
        Dim SegmentFirst As Boolean = True
        Dim StartFrame, EndFrame As Long

        'Segments
        If j.SourceFile.Video.Count > 0 Then tmpFrameRate = j.SourceFile.Video.Item(0).FrameRate
        For Each segment As TimeSegment In j.selectedRegions
            'multiply times by video framerate
            StartFrame = CInt(segment.StartPoint * tmpFrameRate / 1000.0)
            If StartFrame Mod 4 <> 0 Then
                StartFrame += 1
            End If
            ' The negative clamp runs after the adjustment, so a start of 0 stays 0.
            If StartFrame < 0 Then StartFrame = 0
            EndFrame = CInt(segment.EndPoint * tmpFrameRate / 1000.0)
            If EndFrame Mod 4 <> 0 Then
                EndFrame += 1
            End If
            ' The first segment keeps the untrimmed clip in gui_Source and trims it into c; later
            ' segments append further trims of gui_Source with ++, so every Trim uses source frame
            ' numbers. With no regions, c stays the whole source.
            If SegmentFirst Then
                SegmentFirst = False
                sb.AppendLine("gui_Source = c")
                sb.AppendLine("c = gui_Source.Trim(" & StartFrame.ToString & "," & EndFrame.ToString & ")")
            Else
                sb.AppendLine("c = c ++ gui_Source.Trim(" & StartFrame.ToString & "," & EndFrame.ToString & ")")
            End If
        Next
        sb.AppendLine()

        'Crop
        If j.Crop.Enabled Then
            sb.AppendLine("gui_CropLeft = " & j.Crop.Left.ToString)
            sb.AppendLine("gui_CropRight = " & j.Crop.Right.ToString)
            sb.AppendLine("gui_CropTop = " & j.Crop.Top.ToString)
            sb.AppendLine("gui_CropBottom = " & j.Crop.Bottom.ToString)
            sb.AppendLine(My.Resources.AVS_Crop)
            sb.AppendLine()
        End If

        ' True when any checked filter's name contains "compare", compared in lowercase.
        Dim HasCompare As Boolean = False
        Dim fil As AvisynthFilter
        For Each item As ListViewItem In frmAvisynth.lvFilters.CheckedItems
            fil = CType(item.Tag, AvisynthFilter)
            If fil.Name.ToLower.Contains("compare") Then
                HasCompare = True
                Exit For
            End If
        Next

        'Create the filters
        If Not UnFiltered And UseAVS Then
            For Each item As ListViewItem In frmAvisynth.lvFilters.CheckedItems
                fil = CType(item.Tag, AvisynthFilter)
                ' The final Trim also removes a CR left exposed once the LFs are gone, e.g. a
                ' script ending in CR LF.
                sb.AppendLine(fil.Script.Trim(ChrW(13)).Trim(ChrW(10)).Trim)
                sb.AppendLine()
                ' In compare mode the chain stops after the first compare filter, so filters
                ' checked after it are left out.
                If CompareMode AndAlso fil.Name.ToLower.Contains("compare") Then
                    Exit For
                End If
            Next
        End If

        sb.AppendLine("return c")
        CreateAVS = AVS_WriteScripts(j, sb.ToString, suffix)
    End Function

    ''' <summary>
    ''' Looks for the AviSynth key under HKLM, then under Wow6432Node, where 32-bit software
    ''' registers on 64-bit Windows. The result is stored in AvisynthIsInstalled as well as
    ''' returned.
    ''' </summary>
    Public Function CheckIfAvisynthIsInstalled() As Boolean
        Dim reg32 As RegistryKey = Nothing
        reg32 = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\AviSynth")
        If reg32 Is Nothing Then
            ' Try looking on 64-bit systems too
            reg32 = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\AviSynth")
        End If

        If reg32 Is Nothing Then
            AvisynthIsInstalled = False
        Else
            reg32.Close()
            AvisynthIsInstalled = True
        End If
        Return AvisynthIsInstalled
    End Function

    ''' <summary>
    ''' Needs both the ffdshow key in HKCU and a registered COM server whose DLL exists on disk;
    ''' only then are the three ffdshow menu items enabled, otherwise all three are disabled.
    ''' </summary>
    Public Function CheckIfFFShowIsInstalled() As Boolean
        Dim reg32 As RegistryKey = Nothing
        reg32 = My.Computer.Registry.CurrentUser.OpenSubKey("Software\GNU\ffdshow")
        If reg32 IsNot Nothing Then
            reg32.Close()
            reg32 = My.Computer.Registry.ClassesRoot.OpenSubKey("CLSID\{007FC171-01AA-4B3A-B2DB-062DEE815A1E}\InprocServer32")
            If reg32 IsNot Nothing Then
                ' The default (unnamed) value of InprocServer32 holds the DLL path; GetValue
                ' returns Object, converted to String on assignment.
                axFFDShow = reg32.GetValue("")
                If My.Computer.FileSystem.FileExists(axFFDShow) Then
                    reg32.Close()
                    miFFDShowAudioDecoderConfig.Enabled = True
                    miFFDShowVideoDecoderConfig.Enabled = True
                    miFFDShowHideIcons.Enabled = True
                    Return True
                Else
                    reg32.Close()
                End If
            End If
        End If
        miFFDShowAudioDecoderConfig.Enabled = False
        miFFDShowVideoDecoderConfig.Enabled = False
        miFFDShowHideIcons.Enabled = False
        Return False
    End Function

    ''' <summary>
    ''' Same two-step test as for ffdshow: the user key must exist and the registered DLL path must
    ''' exist on disk before the two Haali items are enabled.
    ''' </summary>
    Public Function CheckIfHaaliIsInstalled() As Boolean
        Dim reg32 As RegistryKey = Nothing
        reg32 = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Haali\Matroska Splitter")
        If reg32 IsNot Nothing Then
            reg32.Close()
            reg32 = My.Computer.Registry.ClassesRoot.OpenSubKey("CLSID\{55DA30FC-F16B-49FC-BAA5-AE59FC65F82D}\InprocServer32")
            If reg32 IsNot Nothing Then
                axHaali = reg32.GetValue("")
                If My.Computer.FileSystem.FileExists(axHaali) Then
                    reg32.Close()
                    miHaaliConfig.Enabled = True
                    miHaaliHideIcons.Enabled = True
                    Return True
                Else
                    reg32.Close()
                End If
            End If
        End If
        axHaali = ""
        miHaaliConfig.Enabled = False
        miHaaliHideIcons.Enabled = False
        Return False
    End Function

    ''' <summary>
    ''' If Avisynth is missing, searches folder_app and its subfolders for the bundled installer
    ''' and, if the user agrees, runs it with /S and waits. The registry is checked again at the
    ''' end, so the result comes from the registry rather than from the installer run.
    ''' </summary>
    Public Function CheckAndInstallAvisynth() As Boolean
        If Not CheckIfAvisynthIsInstalled() Then
            If My.Computer.FileSystem.GetFiles(folder_app, FileIO.SearchOption.SearchAllSubDirectories, "Avisynth v2.5.8.exe").Count > 0 Then
                Dim file As String = My.Computer.FileSystem.GetFiles(folder_app, FileIO.SearchOption.SearchAllSubDirectories, "Avisynth v2.5.8.exe").Item(0)
                If MessageBox.Show("This feature requires Avisynth. Do you want to install it now?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    Dim p As New Process
                    p.StartInfo.FileName = file
                    p.StartInfo.Arguments = "/S" ' <- Silent instal
                    p.Start()
                    ' Polling HasExited while pumping messages keeps the form repainting during
                    ' the install instead of blocking in WaitForExit.
                    While Not p.HasExited
                        My.Application.DoEvents()
                    End While
                    p.Dispose()
                    MessageBox.Show("Avisynth was installed successfully", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            Else
                MessageBox.Show("This feature requires Avisynth. Please install it.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        My.Application.DoEvents()
        CheckIfAvisynthIsInstalled()
        Return AvisynthIsInstalled
    End Function

    ''' <summary>
    ''' Same flow as CheckAndInstallAvisynth, but no message appears when the installer is not
    ''' found, and the closing check also updates the Haali menu items and axHaali.
    ''' </summary>
    Public Function CheckAndInstallHaali() As Boolean
        If Not CheckIfHaaliIsInstalled() Then
            If My.Computer.FileSystem.GetFiles(folder_app, FileIO.SearchOption.SearchAllSubDirectories, "MatroskaSplitter.exe").Count > 0 Then
                Dim file As String = My.Computer.FileSystem.GetFiles(folder_app, FileIO.SearchOption.SearchAllSubDirectories, "MatroskaSplitter.exe").Item(0)
                If MessageBox.Show("Haali Media Splitter is not installed. Do you want to install it now?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    Dim p As New Process
                    p.StartInfo.FileName = file
                    p.StartInfo.Arguments = "/S" ' <- Silent instal
                    p.Start()
                    While Not p.HasExited
                        My.Application.DoEvents()
                    End While
                    p.Dispose()
                    MessageBox.Show("Haali Media Splitter was installed successfully", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End If
        End If
        Return CheckIfHaaliIsInstalled()
    End Function

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AppExit()
    End Sub

    Dim AvailableWidth As Integer
    ''' <summary>
    ''' Minimum client size checked in frmMain_ResizeEnd; while both are zero no resize is undone.
    ''' </summary>
    Private formWidthMin, formHeightMin As Integer

    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' If either side is below its minimum, both sides are reset to the minimums, e.g. 700×300
        ' with minimums 600×400 becomes 600×400.
        If ClientSize.Width < formWidthMin Or ClientSize.Height < formHeightMin Then
            ClientSize = New Size(formWidthMin, formHeightMin)
        End If
        ResizeForm()
    End Sub

    ''' <summary>
    ''' Size and duration get fixed 80-pixel columns and the filename column gets the rest less 30,
    ''' e.g. lvFiles 600 wide gives 440 available and a 410-pixel filename column.
    ''' </summary>
    Public Sub ResizeForm()
        AvailableWidth = (lvFiles.Width - 80 - 80)
        chFilename.Width = AvailableWidth - 30
        chSize.Width = 80
        chDuration.Width = 80
        RemoveTextSelection(Me)
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Opacity = 0 ' for some reason, this part seems to make the app start a bit slow... so let's hide the form for now, and then show it in tmrLoad_Tick
        tmrLoad.Start()
    End Sub

End Class
