Imports System.ComponentModel
Imports System.Reflection
Imports FFCoder

Public Class MainWindowTests

    ''' <summary>
    ''' Calls a control's On... method by reflection, which raises its event as the UI would. The
    ''' lookup matches the exact runtime type of args, so args must be the type the method declares
    ''' (CancelEventArgs for OnOpening, DragEventArgs for the drag methods). If nothing matches, m
    ''' is Nothing and Invoke fails.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal onEvent As String, ByVal args As EventArgs)
        Dim m As MethodInfo = target.GetType().GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {args.GetType()}, Nothing)
        m.Invoke(target, New Object() {args})
    End Sub

    <Fact>
    Public Sub EncoderMenuItemLimitsTheCombosToThatEncoder()
        Program.Start()
        Dim main As frmMain = Program.Main
        Try
            main.miEncoderLAME.PerformClick()

            Assert.True(main.miEncoderLAME.Checked)
            Assert.False(main.miEncoderAutomatic.Checked)
            Assert.Equal({"mp3"}, main.cmbContainer.Items.Cast(Of FileFormat).Select(Function(f) f.FormatName).ToArray())
            Assert.Equal("libmp3lame", DirectCast(main.cmbAudioCodec.SelectedItem, Codec).CodecName)
            Assert.Equal("disable", DirectCast(main.cmbVideoCodec.SelectedItem, Codec).CodecName)
            Assert.False(main.pVideo.Enabled)
        Finally
            ' Program.Main is shared by every test, so the automatic encoder is restored even when
            ' an assertion fails. The check after the Try shows that the video panel comes back.
            main.miEncoderAutomatic.PerformClick()
        End Try
        Assert.True(main.pVideo.Enabled)
    End Sub

    <Fact>
    Public Sub FileContextMenuOffersFileActionsOnlyForASelectedFile()
        Program.Start()
        Dim main As frmMain = Program.Main
        ' The selected job is put back in Finally so later tests see the main window as it was.
        Dim saved As Job = main.SelectedJob
        Try
            main.SelectedJob = New Job(Program.Clip("menu.avi"))
            ' The menu decides which items to show when it opens, so the event is raised after
            ' each change of the selected job.
            Raise(main.cmsFile, "OnOpening", New CancelEventArgs())
            Assert.True(main.miCrop.Available)
            Assert.True(main.miDuration.Available)
            Assert.True(main.miInputFramerate.Available)
            Assert.True(main.miProperties.Available)
            Assert.True(main.miRepair.Enabled)
            Assert.True(main.miAudioTrack.Available)
            Assert.True(main.miSubtitleTrack.Available)
            ' Items that have no field of their own are found by name in the menu's Items
            ' collection.
            Assert.False(main.cmsFile.Items("miAddFile").Available)

            main.SelectedJob = Nothing
            Raise(main.cmsFile, "OnOpening", New CancelEventArgs())
            Assert.True(main.cmsFile.Items("miAddFile").Available)
            Assert.True(main.cmsFile.Items("miRemoveAll").Available)
            Assert.False(main.miCrop.Available)
            Assert.False(main.miAddAVS.Available)
        Finally
            main.SelectedJob = saved
        End Try
    End Sub

    <Fact>
    Public Sub FilesDroppedOnTheListAreAddedAndOtherDataIsRefused()
        Program.Start()
        Dim main As frmMain = Program.Main
        ' The list is emptied first, so the count after the drop can only be the dropped file.
        main.lvFiles.Items.Clear()
        Dim data As New DataObject(DataFormats.FileDrop, New String() {Program.Clip("drop.avi")})

        ' Effect starts as None, so a Copy afterwards can only have been set by the drag-enter
        ' handling.
        Dim enter As New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Raise(main.lvFiles, "OnDragEnter", enter)
        Assert.Equal(DragDropEffects.Copy, enter.Effect)
        Dim text As New DragEventArgs(New DataObject(DataFormats.Text, "x"), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Raise(main.lvFiles, "OnDragEnter", text)
        Assert.Equal(DragDropEffects.None, text.Effect)

        ' Dropping the file data adds one list item whose Tag is the new Job.
        Raise(main.lvFiles, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal(1, main.lvFiles.Items.Count)
        Assert.Equal(Program.Clip("drop.avi"), DirectCast(main.lvFiles.Items(0).Tag, Job).SourceFile.FullPath)
        main.lvFiles.Items.Clear()
    End Sub

    ''' <summary>Video, an MP3 track at 44100 Hz and an AC-3 track at 32000 Hz; the rate tells the tracks apart.</summary>
    Private Shared Function TwoTrackJob() As Job
        Program.Start()
        Program.Main.LoadSafeDefaults()
        ' Each encode writes into this folder, so it must exist before PrepareJob.
        modMain.OutputFolder = Path.Combine(Path.GetTempPath(), "ffcoder-tests", "choices-out")
        Directory.CreateDirectory(modMain.OutputFolder)
        ' Three inputs are mapped into one file: the video, the sine tone at its 44100 Hz rate as
        ' MP3, and the 32000 Hz sine as AC-3. Each audio track can then be identified by its
        ' sample rate alone.
        Dim j As New Job(Program.Clip("two-tracks.avi", "-f lavfi -i testsrc=duration=2:size=160x120:rate=25 -f lavfi -i sine=duration=2 -f lavfi -i sine=duration=2:sample_rate=32000 -map 0 -map 1 -map 2 -c:v mpeg4 -c:a:0 libmp3lame -c:a:1 ac3 -shortest"))
        Program.Main.SelectedJob = j
        ' Opening the file menu with this job selected builds the track menus whose entries the
        ' tests click.
        Raise(Program.Main.cmsFile, "OnOpening", New CancelEventArgs())
        Return j
    End Function

    ''' <summary>Prepares the job as Start does, runs its scripts as the script mode does, and probes the output.</summary>
    Private Shared Function EncodeAndProbe(ByVal j As Job, ByVal entries As String) As String
        ' The scripts are run in index order from the project folder, and each must exit with code
        ' 0 before the next starts, so a failing step stops the test there.
        Program.Main.PrepareJob(j)
        For i As Integer = 0 To j.TaskList.Count - 1
            Dim script As String = Path.Combine(j.ProjectFolder, "script-" & i.ToString & ".cmd")
            Dim p = Process.Start(New ProcessStartInfo("cmd", "/c """ & script & """") With {.UseShellExecute = False, .WorkingDirectory = j.ProjectFolder})
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        Next
        ' The csv=p=0 writer prints one line per stream, with the requested fields joined by
        ' commas and no section names.
        Dim pr = Process.Start(New ProcessStartInfo("ffprobe", "-v error -show_entries stream=" & entries & " -of csv=p=0 """ & j.TargetFile.FullPath & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim s As String = pr.StandardOutput.ReadToEnd.Trim
        pr.WaitForExit()
        Return s
    End Function

    <Fact>
    Public Sub MEncoderTakesTheChosenAudioTrackByItsMPlayerId()
        Dim j As Job = TwoTrackJob()
        Program.Main.SelectEncoder("mencoder")
        Program.Main.select_FileFormat("avi")
        Program.Main.select_VideoCodec("mpeg4")
        ' Entry 1 of the menu is the second source audio track, the AC-3 one.
        Program.Main.miAudioTrack.DropDownItems(1).PerformClick()
        Assert.Same(j.SourceFile.Audio(1), j.SelectedAudioStream)
        ' The MPlayer ids run across all streams: the video is 0, the MP3 track 1 and the AC-3
        ' track 2.
        Assert.Equal("2", j.SelectedAudioStream.MPlayerID)
        Assert.Equal("0", j.SourceFile.Video(0).MPlayerID)
        ' The 32000 in the second line proves the AC-3 track was taken and re-encoded to MP3. The
        ' first track would have shown 44100.
        Assert.Equal("mpeg4,video" & vbLf & "mp3,audio,32000", EncodeAndProbe(j, "codec_name,codec_type,sample_rate"))
    End Sub

    <Fact>
    Public Sub ALoadedAudioFileIsTheSoundOfTheFFmpegAndThePipedEncode()
        Dim j As Job = TwoTrackJob()
        j.AudioFiles.Add(New MediaFile(Program.Clip("loaded.mp3", "-f lavfi -i sine=duration=2:sample_rate=22050")))
        ' The menu is rebuilt so it lists the added file after the two source tracks, which is why
        ' entry 2 picks it.
        Raise(Program.Main.cmsFile, "OnOpening", New CancelEventArgs())
        Program.Main.miAudioTrack.DropDownItems(2).PerformClick()
        Assert.Same(j.AudioFiles(0), j.SelectedAudioFile)
        Program.Main.SelectEncoder("ffmpeg")
        ' The audio stream's line comes last. 22050 matches only the loaded file, not the 44100 or
        ' 32000 tracks.
        Assert.Equal("22050", EncodeAndProbe(j, "sample_rate").Split(ControlChars.Lf).Last())

        Program.Main.SelectEncoder("auto")
        ' With the automatic encoder, the audio reaches the pipe through ffmpeg, whose options
        ' must name the loaded file as an input.
        Assert.Contains("-i """ & j.AudioFiles(0).FullPath & """", Program.Main.FFmpegOptions_Decode_Audio_to_Pipe(j, False))
        Assert.Equal("22050", EncodeAndProbe(j, "sample_rate").Split(ControlChars.Lf).Last())
    End Sub

    <Fact>
    Public Sub X264ReadsThePipeAtTheForcedInputFrameRate()
        Dim j As Job = TwoTrackJob()
        j.ForcedInputFPS = 50
        ' The first probe line is the video stream. A rate of 50/1 instead of the clip's 25 shows
        ' x264 was told the forced rate.
        Assert.Equal("h264,50/1", EncodeAndProbe(j, "codec_name,r_frame_rate").Split(ControlChars.Lf).First())
    End Sub

    <Fact>
    Public Sub SaveStreamPreselectsTheCopyFormatOfTheAudioStream()
        TwoTrackJob()
        Dim main As frmMain = Program.Main
        ' The dialog's ShowDialog blocks this thread, so only a timer on the UI message loop can
        ' close it.
        Dim cancel As New Timer With {.Interval = 300, .Enabled = True}
        ' The save dialog is cancelled as soon as it shows; the preselected type stays in FilterIndex.
        AddHandler cancel.Tick, Sub()
                                    For Each f As Form In Application.OpenForms
                                        If f.Modal Then f.DialogResult = DialogResult.Cancel : Exit For
                                    Next
                                End Sub
        Try
            main.miSaveStream.DropDownItems(1).PerformClick()
            ' FilterIndex counts from 1. The MP3 track preselects the fourth file type and the
            ' AC-3 track the second.
            Assert.Equal(4, main.dlgSaveFile.FilterIndex)
            main.miSaveStream.DropDownItems(2).PerformClick()
            Assert.Equal(2, main.dlgSaveFile.FilterIndex)
        Finally
            ' The timer is disposed even on failure, so it cannot cancel a dialog in a later test.
            cancel.Dispose()
        End Try
    End Sub
End Class
