' Runs the main form's startup sequence and starts an encode run. A load timer drives startup: it
' shows a wait window and calls Initialize, which creates the external tool wrappers, shows or
' enables their menu items by availability, and sets up every dialog and the File menus. The timer
' handler then loads preferences, encoders, presets and the last session, and queues any files
' passed on the command line. Initialize fills module-level state (tool wrapper instances,
' AllForms, OutputFolder) that the rest of the program reads. StartEncode turns the file list into
' jobs in modMain.JobList, resets each job, saves the preset and session, then swaps the main form
' for the progress form.
Imports System.Threading
Imports System.Xml
Imports System.IO
Imports Presentation
Imports Microsoft
Imports FFCoder.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Drawing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shown only when SubFix.exe exists in the application folder, as checked in Initialize.
    ''' </summary>
    Friend WithEvents miSubFix As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Started near the top of Initialize and stopped after ResizeForm, so it times that stretch of
    ''' startup only.
    ''' </summary>
    Public swLoad As Stopwatch

#Region "Form Initialization"

    ''' <summary>
    ''' Runs the whole startup sequence. The timer is stopped first so the sequence runs once per
    ''' tick source. Order matters: Initialize must run before the config is loaded so frmOptions is
    ''' initialized first.
    ''' </summary>
    Private Sub tmrLoad_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrLoad.Tick
        'This form is shown immediately before the splash screen.
        Me.tmrLoad.Stop()

        ' The wait window must exist before Initialize, because Initialize calls
        ' frmWait.UpdateMessage.
        frmWait.ShowWindow("Initializing...")
        ' Lets the wait window paint before the long synchronous work below blocks the UI thread.
        Application.DoEvents()
        Me.Initialize()

        frmWait.UpdateMessage("Loading preferences...")
        ' DeleteTempFolderOnExit, read a few lines down, gets its value from the preferences
        ' loaded here.
        frmOptions.LoadConfigFile()

        frmWait.UpdateMessage("Initializing encoders...")
        Me.InitializeEncoder()

        frmWait.UpdateMessage("Initializing presets...")
        Me.InitializeAllPresets()

        frmWait.UpdateMessage("Loading last session...")
        LoadSession()

        ' When the temp folder is not removed on exit, it is cleared here at startup instead.
        If frmOptions.DeleteTempFolderOnExit = False Then
            frmWait.UpdateMessage("Clearing temporary folders...")
            DeleteWorkingDirectory()
        End If

        ' Closed before the command-line files are queued, so adding them happens without the wait
        ' window.
        frmWait.Close()

        Dim fileList As New List(Of FileToAdd)

        Dim arg As String
        ' Each argument becomes one FileToAdd with an empty second value, and all are passed in a
        ' single AddFiles call. For example, launching with two paths adds two entries at once.
        If My.Application.CommandLineArgs.Count > 0 Then

            For Each arg In My.Application.CommandLineArgs
                fileList.Add(New FileToAdd(arg, "", Nothing, Nothing))
            Next

            frmIndex.AddFiles(fileList)
        End If


        Me.Opacity = 1 'In the designer the opacity is set to 0 because the form was visible before even the splash screen.
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Builds the runtime state the other startup steps depend on. The encoder wrappers are
    ''' constructed before CheckForCriticalDependencies and SelectEncoder, which use them. Dialogs
    ''' are added to AllForms before the loop that attaches scroll handlers to each of them.
    ''' </summary>
    Sub Initialize()
        createFolders()
        ' Sets the culture for number and date formatting and parsing on this thread before any
        ' dialog or preset is initialized.
        Thread.CurrentThread.CurrentCulture = CULTURE_EN_US

        SelectMediaInfoDLL()
        ' A new Stopwatch is created on each call, so a second Initialize restarts the timing.
        Me.swLoad = New Stopwatch
        Me.swLoad.Start()

        'load menu images
        Me.miAudioTrack.Image = imgl16.Images("pngAudioTrack")
        Me.miDuration.Image = imgl16.Images("pngCut")
        Me.miProperties.Image = imgl16.Images("pngInfo")
        Me.miHaaliConfig.Image = imgl16.Images("pngHaali")
        Me.miFFDShowAudioDecoderConfig.Image = imgl16.Images("pngFFA")
        Me.miFFDShowVideoDecoderConfig.Image = imgl16.Images("pngFFV")

        frmWait.UpdateMessage("Checking dependencies...")
        FFmpegEncoder = New FFmpeg
        ' FFmpeg's item stays visible but is disabled when the tool is missing, while the other
        ' encoders below are hidden instead.
        Me.miEncoderFFmpeg.Enabled = FFmpegEncoder.IsAvailable

        'Check if FFmpeg2Theora is available (external)
        FF2TheoraEnc = New FFmpeg2Theora
        Me.miEncoderFF2Theora.Visible = FF2TheoraEnc.IsAvailable

        'Check if MEncoder is available (external)
        MEnc = New MEncoder
        Me.miEncoderMEncoder.Visible = MEnc.IsAvailable
        ' Merging depends on MEncoder, so it is disabled with it.
        Me.miMerge.Enabled = MEnc.IsAvailable ' Feature only available if MEncoder is used for multiplexing.

        'Check if x264 is available (external)
        X264Enc = New x264
        Me.miEncoderX264.Visible = X264Enc.IsAvailable

        'Check if Xvid is available (external)
        XvidEnc = New XvidEncRaw
        Me.miEncoderXvidEncRaw.Visible = XvidEnc.IsAvailable

        'Check if LAME is available (external)
        LameEnc = New LAME
        Me.miEncoderLAME.Visible = LameEnc.IsAvailable

        'Check if FAAC is available (external)
        FaacEnc = New FAAC
        Me.miEncoderFAAC.Visible = FaacEnc.IsAvailable

        'Check if Nero AAC is available (external)
        NeroAACEnc = New NeroAAC
        Me.miEncoderNeroAAC.Visible = NeroAACEnc.IsAvailable

        'Check if OggEnc is available (external)
        OggEncoder = New OggEnc
        Me.miEncoderOggEnc.Visible = OggEncoder.IsAvailable

        'Check if AVS2AVI is available (external)
        Avs2AviEnc = New AVS2AVI
        Me.miEncoderAVS2AVI.Visible = Avs2AviEnc.IsAvailable

        'Check if WavPack is available (external)
        WavPackEnc = New WavPack
        Me.miEncoderWavPack.Visible = WavPackEnc.IsAvailable

        'Check if Flac is available (external)
        FLACEnc = New FLAC
        Me.miEncoderFLAC.Visible = FLACEnc.IsAvailable

        'Check if Musepack is available (external)
        MPCEnc = New MusePack
        Me.miEncoderMusePack.Visible = MPCEnc.IsAvailable

        'Check if APE is available (external)
        APEEnc = New APE
        Me.miEncoderAPE.Visible = APEEnc.IsAvailable

        'Check if OptimFROG is available (external)
        OFREnc = New OptimFROG
        Me.miEncoderOptimFROG.Visible = OFREnc.IsAvailable

        'Check if Shorten is available (external)
        ShortenEnc = New Shorten
        Me.miEncoderShorten.Visible = ShortenEnc.IsAvailable

        'Check if TTA is available (external)
        TTAEnc = New TTA
        Me.miEncoderTTA.Visible = TTAEnc.IsAvailable

        'Check if speex is available (external)
        SpeexEnc = New Speex
        Me.miEncoderSpeex.Visible = SpeexEnc.IsAvailable

        'Check if ivf encoder is available
        IvfEncoder = New IVFEnc

        'Check if vpx encoder is available
        VpxEncoder = New VPXEnc

        ' These wrappers get no menu item here. MPlay must exist before
        ' CheckForCriticalDependencies reads MPlay.IsAvailable.
        AutoEnc = New Automatic
        MKVMergeEnc = New MKVMerge
        MP4BoxEnc = New MP4Box
        MPlay = New MPlayer
        Avs2YuvEnc = New Avs2Yuv
        WaviEnc = New Wavi
        NirCMDTool = New NirCMD
        ProcManagerTool = New ProcManager
        FFIndexTool = New FFIndex
        DGIndexTool = New DGIndex
        MPUI = New MPUIPlayer
        ListOfIndexFiles = New ArrayList

        ' Visibility follows the file's existence at startup only; it is not rechecked later in
        ' this code.
        Dim subFixEXE = IO.Path.Combine(folder_app, "SubFix.exe")
        If My.Computer.FileSystem.FileExists(subFixEXE) Then
            Me.miSubFix.Visible = True
        Else
            Me.miSubFix.Visible = False
        End If

        ' Needs FFmpegEncoder and MPlay constructed above. It also calls
        ' CheckIfAvisynthIsInstalled before AvisynthIsInstalled is read next.
        CheckForCriticalDependencies()

        ' Without Avisynth the option is unchecked and disabled, so the user cannot turn it back
        ' on.
        If AvisynthIsInstalled = False Then
            Me.chkUseAvisynth.Checked = False
            Me.chkUseAvisynth.Enabled = False
        End If

        CheckIfFFShowIsInstalled()
        CheckIfHaaliIsInstalled()

        GetFFShowTrayIconState()

        CheckAndInstallHaali()

        ' Relies on AutoEnc having been constructed above.
        SelectEncoder("auto")

        'Create all enodings dictionaries
        CreateDictionaries()

        'Initialize dialogs -------------------------------------------------
        frmWait.UpdateMessage("Initializing dialogs...")

        ' Every form that receives the scroll handlers below. The main form itself is included
        ' through Me.
        AllForms = New List(Of System.Windows.Forms.Form)
        AllForms.Add(frmAbout)
        AllForms.Add(frmAddZoneX264)
        AllForms.Add(frmAddZoneXVID)
        AllForms.Add(frmAF)
        AllForms.Add(frmAMR)
        AllForms.Add(frmAPE)
        AllForms.Add(frmCropAndPad)
        AllForms.Add(frmAvisynth)
        AllForms.Add(frmDirac)
        AllForms.Add(frmDNxHD)
        AllForms.Add(frmDNxHD)
        AllForms.Add(frmDV)
        AllForms.Add(frmDVD)
        AllForms.Add(frmFFv1)
        AllForms.Add(frmFFvHuff)
        AllForms.Add(frmFLAC)
        AllForms.Add(frmHuffYUV)
        AllForms.Add(frmImages)
        AllForms.Add(frmInfo)
        AllForms.Add(frmInputFPS)
        AllForms.Add(frmLibavcAudio)
        AllForms.Add(frmLibavcVideo)
        AllForms.Add(frmLibfaac)
        AllForms.Add(frmLibmp3lame)
        AllForms.Add(frmLibvorbis)
        AllForms.Add(frmLibx264)
        AllForms.Add(frmLibxvid)
        AllForms.Add(frmLJPEG)
        AllForms.Add(frmLog)
        AllForms.Add(Me)
        AllForms.Add(frmMatrixEditor)
        AllForms.Add(frmMPEGMuxer)
        AllForms.Add(frmMusePack)
        AllForms.Add(frmNeroAAC)
        AllForms.Add(frmOptimFROG)
        AllForms.Add(frmOptions)
        AllForms.Add(frmPCM)
        AllForms.Add(frmDisplay)
        AllForms.Add(frmProgress)
        AllForms.Add(frmReScale)
        AllForms.Add(frmSimpleProgress)
        AllForms.Add(frmSnow)
        AllForms.Add(frmSpeex)
        AllForms.Add(frmStatusLog)
        AllForms.Add(frmSubEmbed)
        AllForms.Add(frmSubRender)
        AllForms.Add(frmTheora)
        AllForms.Add(frmVF)
        AllForms.Add(frmVP8)
        AllForms.Add(frmLibVpx)
        AllForms.Add(frmVFW)
        AllForms.Add(frmWavPack)

        ' Most dialogs use Initialize. frmProgress and frmVP8 use Initialize_ApplicationStart
        ' instead.
        frmAbout.Initialize()
        frmAddZoneX264.Initialize()
        frmAddZoneXVID.Initialize()
        frmAF.Initialize()
        frmAMR.Initialize()
        frmAPE.Initialize()
        frmDirac.Initialize()
        frmDNxHD.Initialize()
        frmDV.Initialize()
        frmFFv1.Initialize()
        frmFFvHuff.Initialize()
        frmFLAC.Initialize()
        frmHuffYUV.Initialize()
        frmImages.Initialize()
        frmInfo.Initialize()
        frmInputFPS.Initialize()
        frmLibavcAudio.Initialize()
        frmLibavcVideo.Initialize()
        frmLibfaac.Initialize()
        frmLibmp3lame.Initialize()
        frmLibvorbis.Initialize()
        frmLibx264.Initialize()
        frmLibxvid.Initialize()
        frmLJPEG.Initialize()
        frmLog.Initialize()
        frmMatrixEditor.Initialize()
        frmMPEGMuxer.Initialize()
        frmMusePack.Initialize()
        frmNeroAAC.Initialize()
        frmOptimFROG.Initialize()
        frmOptions.Initialize()
        frmPCM.Initialize()
        frmDisplay.Initialize()
        frmProgress.Initialize_ApplicationStart()
        frmReScale.Initialize()
        frmSimpleProgress.Initialize()
        frmSnow.Initialize()
        frmSpeex.Initialize()
        frmStatusLog.Initialize()
        frmSubEmbed.Initialize()
        frmSubRender.Initialize()
        frmTheora.Initialize()
        frmVP8.Initialize_ApplicationStart()
        frmVFW.Initialize()
        frmWavPack.Initialize()

        ' frmVF and frmAF get their start-up variant after all the other dialogs are initialized.
        ' frmAF has already had Initialize called above.
        frmVF.Initialize_ApplicationStart()
        frmAF.Initialize_ApplicationStart()

        'Avisynth Script Dialog
        frmAvisynth.Initialize()

        'Add custom numscroll handler to all forms
        For Each frm As System.Windows.Forms.Form In AllForms
            ' Applied to each entry in AllForms, in list order.
            AddNumScrollHandlers(frm)
        Next

        ' The Tag carries a PresetMenuItem built from the global presets folder and the quick-load
        ' click handler. The DropDownOpening handler is attached as the menu is about to open.
        Me.miQuickLoad.Tag = New PresetMenuItem(folder_presets_global, AddressOf miQuickLoadItem_Click)
        AddHandler Me.miQuickLoad.DropDownOpening, AddressOf PresetMenuItem_DropDownOpening

        Me.dlgAddFiles.InitialDirectory = "::{20D04FE0-3AEA-1069-A2D8-08002B30309D}"
        ' Defaults the output folder to My Documents and makes sure it exists. StartEncode builds
        ' target paths from this folder.
        OutputFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        createDirectory(OutputFolder)

        ' Default font offered by the GUI font dialog.
        Me.dlgGUIFont.Font = New Drawing.Font("Tahoma", 8)


        ' Runs before swLoad stops, so its cost is included in the timing.
        ResizeForm()

        Me.swLoad.Stop()

        Me.Text = My.Application.Info.Title + " v" + My.Application.Info.Version.ToString

        'Set icon for progress form
        frmProgress.Icon = Me.Icon

        'Fill file menu
        initFileMenu()

        ' Created here but not started here.
        PerfTimer = New Stopwatch

        'set minimum size for form to prevent panels from being hidden.
        If Me.ClientSize.Width < formWidthMin Or Me.ClientSize.Height < formHeightMin Then
            ' If either side is below its minimum, both sides are set to the minimums. So a wide
            ' but too-short window also has its width reset to formWidthMin.
            Me.ClientSize = New Size(formWidthMin, formHeightMin)
        End If
    End Sub

    ''' <summary>
    ''' Adds matching items to the File menu and the file context menu, sharing the same click
    ''' handlers. Only the File menu items get shortcut keys, and Remove Selected exists only in the
    ''' File menu. Repeated names are harmless because each lives in a different item collection.
    ''' </summary>
    Sub initFileMenu()
        'Init file menu and file context menu
        Dim miTemp As ToolStripMenuItem
        miTemp = Me.miFile.DropDownItems.Add("Add Files", Nothing, AddressOf miAddFile_Click)
        miTemp.Name = "miAddFile"
        ' Ctrl+A.
        miTemp.ShortcutKeys = Keys.A Or Keys.Control
        miTemp.Image = imgl16.Images("pngAddFile")

        miTemp = Me.cmsFile.Items.Add("Add Files", Nothing, AddressOf miAddFile_Click)
        miTemp.Name = "miAddFile"
        miTemp.Image = imgl16.Images("pngAddFile")

        miTemp = Me.miFile.DropDownItems.Add("Add Folder", Nothing, AddressOf miAddFolder_Click)
        miTemp.Name = "miAddFolder"
        miTemp.Image = imgl16.Images("pngAddFolder")

        miTemp = Me.cmsFile.Items.Add("Add Folder", Nothing, AddressOf miAddFolder_Click)
        miTemp.Name = "miAddFolder"
        miTemp.Image = imgl16.Images("pngAddFolder")

        miTemp = Me.miFile.DropDownItems.Add("Add DVD", Nothing, AddressOf miAddDVDSource_Click)
        miTemp.Name = "miAddDVD"

        miTemp = Me.cmsFile.Items.Add("Add DVD", Nothing, AddressOf miAddDVDSource_Click)
        miTemp.Name = "miAddDVD"

        miTemp = Me.miFile.DropDownItems.Add("Add Combined", Nothing, AddressOf miAddCombinedSource_Click)
        miTemp.Name = "miAddCombined"

        miTemp = Me.cmsFile.Items.Add("Add Combined", Nothing, AddressOf miAddCombinedSource_Click)
        miTemp.Name = "miAddCombined"

        Dim sep As ToolStripSeparator
        sep = New Windows.Forms.ToolStripSeparator
        ' Both separators share this name, one in each menu.
        sep.Name = "cmsFileSeparator3"
        Me.miFile.DropDownItems.Add(sep)

        sep = New Windows.Forms.ToolStripSeparator
        sep.Name = "cmsFileSeparator3"
        Me.cmsFile.Items.Add(sep)


        miTemp = Me.miFile.DropDownItems.Add("Remove Selected", Nothing, AddressOf Me.miRemoveSelected_Click)
        miTemp.Name = "miRemoveSelected"
        ' Delete alone removes the selection; Ctrl+Delete below removes everything.
        miTemp.ShortcutKeys = Keys.Delete
        miTemp.Image = imgl16.Images("pngRemoveFile")

        miTemp = Me.miFile.DropDownItems.Add("Remove All", Nothing, AddressOf miRemoveAll_Click)
        miTemp.Name = "miRemoveAll"
        miTemp.ShortcutKeys = (Keys.Control Or Keys.Delete)
        miTemp.Image = imgl16.Images("pngTrash2")

        miTemp = Me.cmsFile.Items.Add("Remove All", Nothing, AddressOf miRemoveAll_Click)
        miTemp.Name = "miRemoveAll"
        miTemp.Image = imgl16.Images("pngTrash2")
    End Sub

    ''' <summary>
    ''' Opens the external tools dialog modally when FFmpeg or MPlayer is unavailable. The Avisynth
    ''' check runs here but does not affect that decision.
    ''' </summary>
    Sub CheckForCriticalDependencies()

        ' Set when either required tool is missing.
        Dim Unavailable As Boolean = False

        CheckIfAvisynthIsInstalled()
        If FFmpegEncoder.IsAvailable = False Then Unavailable = True
        If MPlay.IsAvailable = False Then Unavailable = True

        If Unavailable Then
            frmExternalTools.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Builds and validates the job list and hands control to the progress form. If the output
    ''' folder cannot be created, the error is shown and no job is touched.
    ''' </summary>
    Sub StartEncode()

        Try
            If My.Computer.FileSystem.DirectoryExists(OutputFolder) = False Then
                My.Computer.FileSystem.CreateDirectory(OutputFolder)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        Dim FileList As New List(Of ListViewItem)
        ' In thumbnail view every item is encoded; otherwise only checked items are.
        If FileViewThumbs Then
            For Each lvItem As ListViewItem In Me.lvFiles.Items
                FileList.Add(lvItem)
            Next
        Else
            For Each lvItem As ListViewItem In Me.lvFiles.CheckedItems
                FileList.Add(lvItem)
            Next
        End If

        Dim JobList As New List(Of Job)
        For Each lvItem As ListViewItem In FileList
            ' Each item's Tag must hold a Job, or DirectCast throws. Because jobs are appended in
            ' order, IndexOf equals the position, so the third item gets Index 2. If the same Job
            ' appeared twice, IndexOf would return its first position.
            Dim itemJob As Job = DirectCast(lvItem.Tag, Job)
            JobList.Add(itemJob)
            itemJob.Index = JobList.IndexOf(itemJob)
        Next

        ' Published to the shared module before validation, so even an empty selection replaces
        ' the previous job list.
        modMain.JobList = JobList

        For Each currentJob As Job In modMain.JobList


            ' Clears state from any earlier run so a job can be encoded again from scratch.
            currentJob.Assigned = False
            currentJob.Done = False
            currentJob.JobLog = ""
            currentJob.JobStatus = "pending"
            currentJob.TaskList.Clear()
            currentJob.PassLogFiles.Clear()
            ' Each job captures the form's UseAVS value at the moment encoding starts.
            currentJob.UseAVS = Me.UseAVS

            Dim outputFolderForJob As String = OutputFolder
            ' The first character of the suffix is dropped before combining. For example, "\Sub"
            ' becomes "Sub" and gives OutputFolder\Sub; a suffix starting with a separator would
            ' make Path.Combine ignore OutputFolder.
            If currentJob.OutputPathSuffix <> "" Then
                outputFolderForJob = IO.Path.Combine(OutputFolder, currentJob.OutputPathSuffix.Remove(0, 1))
            End If

            ' The container's extension is appended directly to the source title, so title "clip"
            ' with extension ".mkv" targets clip.mkv in the job's folder.
            Dim targetFile As String = IO.Path.Combine(outputFolderForJob, currentJob.SourceFile.Title + CType(Me.cmbContainer.SelectedItem, FileFormat).Extension)
            currentJob.TargetFile = New MediaFile(targetFile, False)
        Next

        ' Directory watch mode skips these user prompts. An empty list or a list with nothing
        ' checked otherwise stops here, before the preset and session are saved.
        If DirectoryWatchMode = False Then
            Dim msg As String = ""
            If lvFiles.Items.Count = 0 Then
                msg += "Please add some audio/video files to the list." & ControlChars.NewLine
                msg += ControlChars.NewLine
                MsgBox(msg, MsgBoxStyle.Information)
                Exit Sub
            ElseIf Not FileViewThumbs AndAlso lvFiles.CheckedItems.Count = 0 Then
                msg += "All files in the list are unchecked." & ControlChars.NewLine
                msg += "Please check the files that you want to transcode." & ControlChars.NewLine
                msg += ControlChars.NewLine
                MsgBox(msg, MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        If My.Computer.FileSystem.DirectoryExists(OutputFolder) = False Then
            My.Computer.FileSystem.CreateDirectory(OutputFolder)
        End If 'creates connection issues otherwise

        'save last preset file
        SavePreset_XMLFile(IO.Path.Combine(folder_temp, "Preset.xml"))

        ' Runs after the preset file is written to the temp folder.
        SaveSession()

        'everything is ok
        Me.Hide()
        ' The main form is hidden rather than closed, so its state and the published job list stay
        ' in place while the progress form runs.
        frmProgress.Show()
    End Sub

#End Region


End Class
