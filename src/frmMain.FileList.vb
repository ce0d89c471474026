' Adds media sources to the job list and builds the per-file context menu for the main form. Files
' and folders, whether picked in a dialog or dropped on the form, become one batch of FileToAdd
' entries passed to frmIndex.AddFiles. DVD and joined sources are first assembled in frmDVD and
' then handed to frmIndex as a named Job. SelectedJob is shared state: the list selection sets it,
' cmsFile_Opening reads it to build track menus, and the track handlers write the user's choices
' back into it. Each encoder menu item calls SelectEncoder with a fixed key and then
' InitializeEncoder.
Imports System.ComponentModel
Imports System.IO
Imports FFCoder.modMediaInfo
Imports FFCoder.modMain
Imports FFCoder.modClasses

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reset to a single CRLF at the start of each DVD add.
    ''' </summary>
    Private file_add_msg As String
    ''' <summary>
    ''' Job behind the one selected list row. It is Nothing when no rows or several rows are
    ''' selected, which makes the context menu show only the add and remove entries.
    ''' </summary>
    Public SelectedJob As Job
    ''' <summary>
    ''' Used as the start folder for the add-file and add-folder dialogs, but only while that
    ''' directory exists on disk.
    ''' </summary>
    Public SourceFolder As String

    Friend WithEvents dlgAddFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents miPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgAddDVD As System.Windows.Forms.OpenFileDialog

    Private Sub miAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If My.Computer.FileSystem.DirectoryExists(SourceFolder) Then dlgAddFiles.InitialDirectory = SourceFolder
        If dlgAddFiles.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim file As String
            Dim files As New List(Of FileToAdd)

            ' Every chosen path becomes its own FileToAdd with an empty second argument, and the
            ' whole batch is handed over in a single AddFiles call.
            For Each file In dlgAddFiles.FileNames
                files.Add(New FileToAdd(file, ""))
            Next

            frmIndex.AddFiles(files)

        End If

    End Sub

    Private Sub miAddFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If My.Computer.FileSystem.DirectoryExists(SourceFolder) Then dlgAddFolder.SelectedPath = SourceFolder
        dlgAddFolder.Description = "Select a folder containing audio/video files:"

        If dlgAddFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim files As New List(Of FileToAdd)

            ' The third argument is the parent of the chosen folder. For example, choosing
            ' C:\Videos\Show passes C:\Videos.
            GetFileList(files, dlgAddFolder.SelectedPath, Path.GetDirectoryName(dlgAddFolder.SelectedPath))

            frmIndex.AddFiles(files)

        End If

    End Sub

    Private Sub miAddDVDSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        AddDVDSource()

    End Sub

    Private Sub miAddCombinedSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' This path checks AvisynthIsInstalled here, and AddCombinedSource also calls
        ' CheckAndInstallAvisynth. The DVD path relies only on the second check.
        If Not AvisynthIsInstalled Then
            MessageBox.Show("This feature requires Avisynth!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            AddCombinedSource()
        End If

    End Sub

    ''' <summary>
    ''' Fills the shared frmDVD list with VOB files and shows it modally. If the user confirms, the
    ''' title text becomes the job name and the job goes to frmIndex.AddDVDSource. Returns early if
    ''' Avisynth is unavailable or the dialog is cancelled.
    ''' </summary>
    Public Sub AddDVDSource()

        If Not CheckAndInstallAvisynth() Then Exit Sub

        dlgAddDVD.Title = "Select IFO file for the DVD title"
        ' frmDVD is shared with AddCombinedSource, which shows imgInfo. It is hidden here so it
        ' does not carry over into DVD mode.
        frmDVD.imgInfo.Hide()

        If dlgAddDVD.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim vobfile As String

            file_add_msg = ""
            file_add_msg &= vbCrLf

            ' Stays up while files are added to frmDVD, and is closed before frmDVD is shown.
            frmWait.ShowWindow("Checking VOB files...")

            ' The Job is created before the dialog so its UID can seed the default title. The same
            ' instance is what gets named and passed on.
            Dim tmpJob As New Job

            frmDVD.Text = "Add VOB files..."
            ' frmDVD keeps its list between uses, so it is emptied before each add.
            frmDVD.removeAllFiles()
            frmDVD.txtTitle.Text = "DVD_" & tmpJob.UID

            ' FilterIndex is 1-based. The first filter means the selected files are the VOBs
            ' themselves, and any other filter treats the selection as an IFO whose sibling VOBs
            ' are looked up.
            If dlgAddDVD.FilterIndex = 1 Then 'User wants to add individual VOB files

                Dim SingleVOBFiles() As String
                SingleVOBFiles = dlgAddDVD.FileNames

                For Each vobfile In SingleVOBFiles
                    frmDVD.addFile(vobfile)
                    ' Lets the wait window repaint while each file is added.
                    My.Application.DoEvents()
                Next

            Else 'User wants to add all VOB files from a folders

                Dim ifofile As String
                Dim ifofilename As String

                ifofile = dlgAddDVD.FileName

                'Get all parts of this title
                Dim parts() As String
                ' The pattern drops the last underscore-separated part of the IFO name. For
                ' example, VTS_01_0 splits into VTS, 01, 0. The loop appends only _01, giving
                ' VTS_01_*.vob. A name with no underscore skips the loop (1 To -1), so the whole
                ' name plus _*.vob is used.
                ifofilename = Path.GetFileNameWithoutExtension(ifofile)
                parts = ifofilename.Split("_")

                Dim vobpattern As String
                vobpattern = parts(0)

                For x As Integer = 1 To parts.Length - 2
                    vobpattern &= "_" & parts(x)
                Next

                vobpattern &= "_*.vob"

                ' The variable is reused to hold the wildcard passed to GetFiles.
                ifofilename = vobpattern

                Dim vobfiles As IEnumerable(Of String)

                ' Searches only the IFO's own folder, not subfolders.
                vobfiles = My.Computer.FileSystem.GetFiles(Path.GetDirectoryName(ifofile), FileIO.SearchOption.SearchTopLevelOnly, ifofilename)

                For Each vobfile In vobfiles
                    frmDVD.addFile(vobfile)
                    My.Application.DoEvents()
                Next

            End If

            frmWait.Close()
            ' Restricts frmDVD's own add dialog to VOB files. AddCombinedSource overwrites this
            ' filter with the main one.
            frmDVD.dlgAddFiles.Filter = "DVD VOB (*.vob)|*.vob"

            ' The job is named from the title box only on OK, because the user may have edited the
            ' default title.
            If frmDVD.ShowWindow(True) = Windows.Forms.DialogResult.OK Then

                tmpJob.JobName = frmDVD.txtTitle.Text
                frmIndex.AddDVDSource(tmpJob)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reuses frmDVD as a general file-joining list. It clears the list, sets a NewJob_&lt;UID&gt;
    ''' title, copies this form's file filter and shows the info image. On OK the named job goes to
    ''' frmIndex.AddCombinedSource.
    ''' </summary>
    Public Sub AddCombinedSource()

        If Not CheckAndInstallAvisynth() Then Exit Sub

        Dim combinedJob As New Job

        frmDVD.Text = "Add the files to join"
        frmDVD.removeAllFiles()
        frmDVD.txtTitle.Text = "NewJob_" & combinedJob.UID
        frmDVD.dlgAddFiles.Filter = dlgAddFiles.Filter

        frmDVD.imgInfo.Show()

        frmDVD.addDVDMode = False

        If frmDVD.ShowWindow(False) = Windows.Forms.DialogResult.OK Then
            combinedJob.JobName = frmDVD.txtTitle.Text
            frmIndex.AddCombinedSource(combinedJob)
        End If

    End Sub

    Private Sub miAddAVS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAddAVS.Click

    End Sub

    Private Sub miRemoveSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        removeSelectedFiles()

    End Sub

    Private Sub miRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        removeAllFiles()

    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        dlgOutputFolder.Description = "Select a folder for saving converted files"
        dlgOutputFolder.ShowDialog()

    End Sub

    ''' <summary>
    ''' Colours rows by position, starting with PeachPuff. Items 0, 2 and 4 get PeachPuff and items
    ''' 1 and 3 get White. Because the colour depends on index, it has to run again after rows are
    ''' added, removed or reordered. It does nothing in thumbnail view.
    ''' </summary>
    Public Sub HighlightRows()

        If FileViewThumbs = True Then Exit Sub

        Dim bHighlight As Boolean = True

        Dim itm As ListViewItem

        For Each itm In lvFiles.Items

            If bHighlight Then
                itm.BackColor = Color.PeachPuff
            Else
                itm.BackColor = Color.White
            End If

            bHighlight = Not bHighlight

        Next

    End Sub

    ''' <summary>
    ''' Handles drops on both the form and the list. Folders are expanded through GetFileList and
    ''' plain files are added directly, so a mixed drop still reaches AddFiles as one batch.
    ''' </summary>
    Private Sub frmMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop, lvFiles.DragDrop

        Dim files As New List(Of FileToAdd)

        ' GetData returns Object, and the file-drop payload is enumerated late-bound as its array
        ' of path strings.
        For Each file As String In e.Data.GetData(DataFormats.FileDrop)
            If My.Computer.FileSystem.DirectoryExists(file) Then 'Is is a directory?
                GetFileList(files, file, Path.GetDirectoryName(file))
            Else
                files.Add(New FileToAdd(file, ""))
            End If
        Next

        frmIndex.AddFiles(files)

    End Sub

    Private Sub frmMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter, lvFiles.DragEnter

        ' Only file drops get the Copy effect. Any other data keeps the default effect, so
        ' DragDrop is not raised for it.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click

        StartEncode()

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

        AppExit()

    End Sub

    Private Sub cmdRestoreDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestoreDefaults.Click

        LoadSafeDefaults()

    End Sub

    ''' <summary>
    ''' The tooltip is rebuilt on every hover, so it always reflects the job's current subtitle
    ''' state.
    ''' </summary>
    Private Sub lvFiles_ItemMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemMouseHoverEventArgs) Handles lvFiles.ItemMouseHover

        ' Each row's Tag holds its Job. DirectCast throws if a row carries anything else.
        Dim j As Job = DirectCast(e.Item.Tag, Job)
        Dim tooltiptext As String

        tooltiptext = j.SourceFile.Description

        ' SubtitleFileSRT is set by SelectSubFile and LoadSubFile when the chosen file has an .srt
        ' extension.
        If Not j.SubtitleFileSRT = "" Then
            tooltiptext &= vbCrLf & vbCrLf & "Subtitles: SRT File"
        End If

        tooltiptext &= vbCrLf & vbCrLf & "Right-click for more options"

        e.Item.ToolTipText = tooltiptext

    End Sub

    Private Sub lvFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFiles.SelectedIndexChanged

        ' Any count other than exactly one clears the selection, including multi-select.
        If Not lvFiles.SelectedItems.Count = 1 Then
            SelectedJob = Nothing
        Else
            Dim j As Job = DirectCast(lvFiles.SelectedItems.Item(0).Tag, Job)
            SelectedJob = j
        End If

    End Sub

    ''' <summary>
    ''' Each encoder handler passes a fixed key to SelectEncoder and then calls InitializeEncoder.
    ''' The key must be selected first, because initialisation follows it.
    ''' </summary>
    Private Sub miEncoderFFmpeg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderFFmpeg.Click

        SelectEncoder("ffmpeg")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderMEncoder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderMEncoder.Click

        SelectEncoder("mencoder")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderFF2Theora_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderFF2Theora.Click

        SelectEncoder("ffmpeg2theora")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderX264_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderX264.Click

        SelectEncoder("x264")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderXvidEncRaw_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderXvidEncRaw.Click

        SelectEncoder("xvid_encraw")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderLAME_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderLAME.Click

        SelectEncoder("lame")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderFAAC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderFAAC.Click

        SelectEncoder("faac")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderNeroAAC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderNeroAAC.Click

        SelectEncoder("nero_aac")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderOggEnc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderOggEnc.Click

        SelectEncoder("oggenc")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderAVS2AVI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderAVS2AVI.Click

        SelectEncoder("avs2avi")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderWavPack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderWavPack.Click

        SelectEncoder("wavpack")
        InitializeEncoder()

    End Sub

    Private Sub miFLAC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderFLAC.Click

        SelectEncoder("flac")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderMusePack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderMusePack.Click

        SelectEncoder("mpc")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderAPE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderAPE.Click

        SelectEncoder("ape")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderOptimFROG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderOptimFROG.Click

        SelectEncoder("ofr")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderShorten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderShorten.Click

        SelectEncoder("shorten")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderTTA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderTTA.Click

        SelectEncoder("tta")
        InitializeEncoder()

    End Sub

    Private Sub miEncoderSpeex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderSpeex.Click

        SelectEncoder("speex")
        InitializeEncoder()

    End Sub

    ''' <summary>
    ''' The auto key follows the same select-then-initialise order as the specific encoders.
    ''' </summary>
    Private Sub miEncoderAutomatic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEncoderAutomatic.Click

        SelectEncoder("auto")
        InitializeEncoder()

    End Sub

    Private Sub miPreferences_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPreferences.Click

        frmOptions.ShowDialog()

    End Sub

    Private Sub miGUIFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miGUIFont.Click

        If dlgGUIFont.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The font is applied only on OK, so cancelling keeps the current GUIFont.
            GUIFont = dlgGUIFont.Font
        End If

    End Sub

    Private Sub miMatrixEditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miMatrixEditor.Click

        frmMatrixEditor.ShowDialog()

    End Sub

    Private Sub miMerge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miMerge.Click, miVideoJoiner.Click

        frmMerge.ShowDialog()

    End Sub

    Private Sub miAboutFFCoder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miAboutFFCoder.Click

        frmAbout.ShowDialog()

    End Sub

    Private Sub miHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miOpenHelp.Click

        ' The help PDF is expected beside the executable. Process.Start opens it with the shell's
        ' associated viewer.
        Dim helpfile As String = Path.Combine(My.Application.Info.DirectoryPath, "Documentation.pdf")

        If My.Computer.FileSystem.FileExists(helpfile) Then
            Process.Start(helpfile)
        Else
            MsgBox("The help file is missing!", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub miTurnOffVS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miTurnOffVS.Click

        ' Each click flips the current setting.
        VisualStylesEnabled = Not VisualStylesEnabled

    End Sub

    Private Sub miViewTiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miViewTiles.Click

        ' While this is True, HighlightRows leaves row colours alone.
        FileViewThumbs = True

    End Sub

    Private Sub miViewDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miViewDetails.Click

        FileViewThumbs = False

    End Sub

    ''' <summary>
    ''' Rebuilds the context menu on every opening. Every item is hidden first, and only the entries
    ''' that suit the current state are shown again. A selected job gets track, crop, duration,
    ''' stream, repair, play and properties entries. With no job, only the add and remove-all
    ''' entries appear.
    ''' </summary>
    Private Sub cmsFile_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsFile.Opening

        For Each item In cmsFile.Items
            ' The loop variable is late-bound, hence the lowercase property name.
            item.visible = False
        Next

        Dim menuitem As ToolStripMenuItem

        If SelectedJob IsNot Nothing Then

            'VideoTracks
            If SelectedJob.SourceFile.Video.Count > 1 And Not SelectedJob.IsAVS Then
                ' The video track submenu is shown only when there is more than one video stream
                ' and the job is not AVS.
                miVideoTrack.Visible = True
                ' Submenus are cleared and refilled each time. Every new item's Tag holds the
                ' stream or file that its Click handler reads back.
                miVideoTrack.DropDownItems.Clear()
                For Each stream As MediaInfo_Stream_Video In SelectedJob.SourceFile.Video
                    menuitem = DirectCast(miVideoTrack.DropDownItems.Add(stream.ToString), ToolStripMenuItem)
                    menuitem.Tag = stream
                    menuitem.CheckOnClick = True
                    AddHandler menuitem.Click, AddressOf SelectVideoTrack
                    ' The check mark is placed by object identity, so it marks only the exact
                    ' stream instance stored on the job.
                    If SelectedJob.SelectedVideoStream IsNot Nothing AndAlso object.ReferenceEquals(stream, SelectedJob.SelectedVideoStream) Then menuitem.Checked = True
                Next

                If miVideoTrack.DropDownItems.Count < 2 Then miVideoTrack.Visible = False

            Else
                miVideoTrack.Visible = False
            End If

            'cmsFileAudioTrack
            If SelectedJob.SourceFile.Audio.Count > 0 And Not SelectedJob.IsAVS Then

                ' Embedded audio streams are listed first, then external AudioFiles, then the Load
                ' entry last.
                miAudioTrack.Visible = True
                miAudioTrack.DropDownItems.Clear()

                For Each stream As MediaInfo_Stream_Audio In SelectedJob.SourceFile.Audio
                    menuitem = DirectCast(miAudioTrack.DropDownItems.Add(stream.ToString), ToolStripMenuItem)
                    menuitem.Tag = stream
                    menuitem.CheckOnClick = True
                    AddHandler menuitem.Click, AddressOf SelectAudioTrack
                    If SelectedJob.SelectedAudioStream IsNot Nothing AndAlso object.ReferenceEquals(stream, SelectedJob.SelectedAudioStream) Then menuitem.Checked = True
                Next

                For Each audiofile As MediaFile In SelectedJob.AudioFiles
                    menuitem = DirectCast(miAudioTrack.DropDownItems.Add(Path.GetFileName(audiofile.FullPath)), ToolStripMenuItem)
                    menuitem.Tag = audiofile
                    menuitem.CheckOnClick = True
                    AddHandler menuitem.Click, AddressOf SelectAudioFile
                    ' An external file is checked only when no embedded stream is selected, so a
                    ' selected stream takes precedence.
                    If SelectedJob.SelectedAudioStream Is Nothing AndAlso object.ReferenceEquals(audiofile, SelectedJob.SelectedAudioFile) Then menuitem.Checked = True
                Next

                miAudioTrack.DropDownItems.Add("Load Audio File...", Nothing, AddressOf LoadAudioFile)

                If miAudioTrack.DropDownItems.Count < 2 Then miAudioTrack.Visible = False

            Else
                miAudioTrack.Visible = False
            End If

            'SubtitleTrack
            If SelectedJob.SourceFile.Video.Count > 0 And Not SelectedJob.IsAVS Then

                ' This branch depends on the video count, not the text count. A video file with no
                ' text streams still gets the menu, showing only its loaded files and the Load
                ' entry.
                miSubtitleTrack.Visible = True
                miSubtitleTrack.DropDownItems.Clear()

                For Each stream As MediaInfo_Stream_Text In SelectedJob.SourceFile.Text
                    menuitem = DirectCast(miSubtitleTrack.DropDownItems.Add(stream.ToString), ToolStripMenuItem)
                    menuitem.Tag = stream
                    menuitem.CheckOnClick = True
                    AddHandler menuitem.Click, AddressOf SelectSubTrack
                    If SelectedJob.SelectedSubStream IsNot Nothing AndAlso object.ReferenceEquals(stream, SelectedJob.SelectedSubStream) Then menuitem.Checked = True
                Next

                For Each subfilename In SelectedJob.SubtitleFiles
                    menuitem = DirectCast(miSubtitleTrack.DropDownItems.Add(Path.GetFileName(subfilename)), ToolStripMenuItem)
                    menuitem.Tag = subfilename
                    menuitem.CheckOnClick = True
                    AddHandler menuitem.Click, AddressOf SelectSubFile
                    ' Subtitle files are stored as path strings, so they are matched by string
                    ' equality rather than by reference.
                    If SelectedJob.SelectedSubStream Is Nothing AndAlso SelectedJob.SelectedSubFile = subfilename Then menuitem.Checked = True
                Next

                miSubtitleTrack.DropDownItems.Add("Load Subtitle File...", Nothing, AddressOf LoadSubFile)

                If miSubtitleTrack.DropDownItems.Count < 1 Then miSubtitleTrack.Visible = False

            Else
                miSubtitleTrack.Visible = False
            End If

            'cmsFileCrop
            If SelectedJob.SourceFile.Video.Count > 0 Then
                ' Crop is offered for any source with video, AVS scripts included.
                miCrop.Visible = True
            End If

            'cmsFileDuration
            miDuration.Visible = True
            ' Duration and frame rate entries are shown for every selected job.
            miInputFramerate.Visible = True

            'SaveStream
            If (SelectedJob.SourceFile.Audio.Count > 0 Or SelectedJob.SourceFile.Video.Count > 0) And Not SelectedJob.IsAVS Then

                ' Only audio and video entries from AllStreams are listed, in the order they
                ' appear there. Each entry is wired to the save handler for its type.
                miSaveStream.Visible = True
                miSaveStream.Enabled = True
                miSaveStream.DropDownItems.Clear()

                For Each stream In SelectedJob.SourceFile.AllStreams
                    If TypeOf stream Is MediaInfo_Stream_Audio Or TypeOf stream Is MediaInfo_Stream_Video Then
                        menuitem = DirectCast(miSaveStream.DropDownItems.Add(stream.StreamInfo_Simple), ToolStripMenuItem)
                        menuitem.Tag = stream
                        menuitem.Image = imgl16.Images("pngGreenDot")
                        If TypeOf stream Is MediaInfo_Stream_Audio Then
                            AddHandler menuitem.Click, AddressOf SaveAudioStream
                        ElseIf TypeOf stream Is MediaInfo_Stream_Video Then
                            AddHandler menuitem.Click, AddressOf SaveVideoStream
                        End If
                    End If
                Next

                ' Image extraction is offered only when the source has video, placed after a
                ' separator.
                If SelectedJob.SourceFile.Video.Count > 0 Then
                    miSaveStream.DropDownItems.Add(New ToolStripSeparator)
                    menuitem = DirectCast(miSaveStream.DropDownItems.Add("Extract Images from Video"), ToolStripMenuItem)
                    menuitem.Image = imgl16.Images("pngGreenDot")
                    AddHandler menuitem.Click, AddressOf miSaveImages_Click
                End If

            Else
                miSaveStream.Enabled = False
            End If

            'cmdRepairVideoFile
            miRepair.Visible = True
            ' Repair is always shown for a selected job, but enabled only for non-AVS sources with
            ' video.
            If SelectedJob.SourceFile.Video.Count > 0 And Not SelectedJob.IsAVS Then
                miRepair.Enabled = True
            Else
                miRepair.Enabled = False
            End If

            'PlayStream
            miPlay.Visible = True

            'JobDetails
            miProperties.Visible = True

            cmsFileSeparator1.Visible = True
            cmsFileSeparator2.Visible = True

        Else

            'Adding new files
            cmsFile.Items("miAddFile").Visible = True
            ' Items are looked up by their Name key. A renamed item makes the lookup return
            ' Nothing, and setting Visible then throws.
            cmsFile.Items("miAddFolder").Visible = True
            cmsFile.Items("miAddDVD").Visible = True
            cmsFile.Items("miAddCombined").Visible = True

            'Removing files
            cmsFile.Items("cmsFileSeparator3").Visible = True
            cmsFile.Items("miRemoveAll").Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Choosing an embedded stream clears the external audio file, so at most one audio source is
    ''' selected. SelectAudioFile clears the stream for the same reason.
    ''' </summary>
    Private Sub SelectAudioTrack(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim menuitem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim stream As MediaInfo_Stream_Audio = DirectCast(menuitem.Tag, MediaInfo_Stream_Audio)
        SelectedJob.SelectedAudioStream = stream
        SelectedJob.SelectedAudioFile = Nothing

    End Sub

    ''' <summary>
    ''' Only the stream is set here, because there is no external video choice to clear.
    ''' </summary>
    Private Sub SelectVideoTrack(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim menuitem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim stream As MediaInfo_Stream_Video = DirectCast(menuitem.Tag, MediaInfo_Stream_Video)
        SelectedJob.SelectedVideoStream = stream

    End Sub

    Private Sub SelectAudioFile(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim menuitem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim file As MediaFile = DirectCast(menuitem.Tag, MediaFile)
        SelectedJob.SelectedAudioStream = Nothing
        SelectedJob.SelectedAudioFile = file

    End Sub

    ''' <summary>
    ''' Reuses the main add dialog, but takes only its FileName. The file is accepted only if media
    ''' info is available and it has at least one audio stream. It is then appended to AudioFiles
    ''' and becomes the selected audio source.
    ''' </summary>
    Private Sub LoadAudioFile(ByVal sender As Object, ByVal e As System.EventArgs)

        If dlgAddFiles.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim file As String = dlgAddFiles.FileName
            Dim mInfo As New MediaFile(file, True)
            If mInfo.InfoAvailable Then
                If mInfo.Audio.Count > 0 Then
                    SelectedJob.AudioFiles.Add(mInfo)
                    SelectedJob.SelectedAudioStream = Nothing
                    SelectedJob.SelectedAudioFile = mInfo
                Else
                    MsgBox("This file does not contain an audio stream!", MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox("This file is of unknown format!", MsgBoxStyle.Exclamation)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Selecting an embedded subtitle stream clears the chosen subtitle file.
    ''' </summary>
    Private Sub SelectSubTrack(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim menuitem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim stream As MediaInfo_Stream_Text = DirectCast(menuitem.Tag, MediaInfo_Stream_Text)
        SelectedJob.SelectedSubStream = stream
        SelectedJob.SelectedSubFile = Nothing

    End Sub

    Private Sub SelectSubFile(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim menuitem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim file As String = CStr(menuitem.Tag)
        SelectedJob.SelectedSubStream = Nothing
        SelectedJob.SelectedSubFile = file
        ' The extension comparison is case-sensitive, so a file ending in .SRT does not set
        ' SubtitleFileSRT.
        If Path.GetExtension(file) = ".srt" Then SelectedJob.SubtitleFileSRT = file

    End Sub

    Private Sub LoadSubFile(ByVal sender As Object, ByVal e As System.EventArgs)

        If dlgLoadSub.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The path is appended without a duplicate check, so loading the same file twice lists
            ' it twice in the menu.
            SelectedJob.SubtitleFiles.Add(dlgLoadSub.FileName)
            SelectedJob.SelectedSubStream = Nothing
            SelectedJob.SelectedSubFile = dlgLoadSub.FileName
            If Path.GetExtension(dlgLoadSub.FileName) = ".srt" Then SelectedJob.SubtitleFileSRT = dlgLoadSub.FileName
        End If

    End Sub

    Private Sub miProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miProperties.Click

        ' This entry is shown only when SelectedJob is set.
        frmInfo.ShowInfo(SelectedJob.SourceFile)

    End Sub

    Private Sub miCrop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCrop.Click

        If SelectedJob IsNot Nothing Then
            frmCropAndPad.ShowDialog()
        End If

    End Sub

    Private Sub miSaveImages_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If SelectedJob IsNot Nothing Then
            ' The restore list is cleared before each showing of the image dialog.
            frmImages.ClearRestoreList()
            frmImages.ShowDialog()
        End If

    End Sub

    Private Sub miDuration_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDuration.Click

        If SelectedJob IsNot Nothing Then

            ' A new frmDuration is created for each call and given the job explicitly, unlike the
            ' other dialogs here, which use shared form instances.
            Dim JobDuration As New frmDuration
            JobDuration.ShowTrimDialog(SelectedJob)

        End If

    End Sub

End Class
