<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.msForm = New System.Windows.Forms.MenuStrip()
        Me.miFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoder = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPresets = New System.Windows.Forms.ToolStripMenuItem()
        Me.miTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.miView = New System.Windows.Forms.ToolStripMenuItem()
        Me.miHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.miQuickLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.miGUIFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.miTurnOffVS = New System.Windows.Forms.ToolStripMenuItem()
        Me.miDependencies = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFFDShowAudioDecoderConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFFDShowVideoDecoderConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFFDShowHideIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.miHaaliConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.miHaaliHideIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderAutomatic = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderFFmpeg = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderMEncoder = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderFF2Theora = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderX264 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderXvidEncRaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderAVS2AVI = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderLAME = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderFAAC = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderNeroAAC = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderOggEnc = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderWavPack = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderFLAC = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderMusePack = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderAPE = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderOptimFROG = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderShorten = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderTTA = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEncoderSpeex = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSavePreset = New System.Windows.Forms.ToolStripMenuItem()
        Me.miLoadPreset = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPresetImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPresetFFmpeg = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPresetMEncoder = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPresetFF2Theora = New System.Windows.Forms.ToolStripMenuItem()
        Me.miWizard = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMerge = New System.Windows.Forms.ToolStripMenuItem()
        Me.miVideoJoiner = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMatrixEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.miStartMDW = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSubFix = New System.Windows.Forms.ToolStripMenuItem()
        Me.miViewDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.miViewTiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.miOpenHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.miAboutFFCoder = New System.Windows.Forms.ToolStripMenuItem()
        Me.miVideoTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.miAudioTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSubtitleTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.miCrop = New System.Windows.Forms.ToolStripMenuItem()
        Me.miDuration = New System.Windows.Forms.ToolStripMenuItem()
        Me.miInputFramerate = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSaveStream = New System.Windows.Forms.ToolStripMenuItem()
        Me.miRepair = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.miProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.miAddAVS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsFileSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsFileSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsFile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lvFiles = New System.Windows.Forms.ListView()
        Me.chFilename = New System.Windows.Forms.ColumnHeader()
        Me.chSize = New System.Windows.Forms.ColumnHeader()
        Me.chDuration = New System.Windows.Forms.ColumnHeader()
        Me.pFormat = New System.Windows.Forms.FlowLayoutPanel()
        Me.pVideo = New System.Windows.Forms.FlowLayoutPanel()
        Me.pAudio = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.cmbContainer = New System.Windows.Forms.ComboBox()
        Me.cmbVideoCodec = New System.Windows.Forms.ComboBox()
        Me.cmbAudioCodec = New System.Windows.Forms.ComboBox()
        Me.cmdMuxerConfig = New System.Windows.Forms.Button()
        Me.cmdVideoEncoderConfig = New System.Windows.Forms.Button()
        Me.cmdVF = New System.Windows.Forms.Button()
        Me.cmdSubConfig = New System.Windows.Forms.Button()
        Me.cmdAudioEncoderConfig = New System.Windows.Forms.Button()
        Me.cmdAF = New System.Windows.Forms.Button()
        Me.cmdAvisynthOptions = New System.Windows.Forms.Button()
        Me.cmdRestoreDefaults = New System.Windows.Forms.Button()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.chkKeepSubs = New System.Windows.Forms.CheckBox()
        Me.chkUseAvisynth = New System.Windows.Forms.CheckBox()
        Me.chkTargetSize = New System.Windows.Forms.CheckBox()
        Me.numTargetSize = New System.Windows.Forms.NumericUpDown()
        Me.dlgAddFiles = New System.Windows.Forms.OpenFileDialog()
        Me.dlgAddDVD = New System.Windows.Forms.OpenFileDialog()
        Me.dlgLoadSub = New System.Windows.Forms.OpenFileDialog()
        Me.dlgPresetOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgPresetImport = New System.Windows.Forms.OpenFileDialog()
        Me.dlgPresetSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.dlgOutputFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.dlgAddFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.dlgGUIFont = New System.Windows.Forms.FontDialog()
        Me.dlgPadColor = New System.Windows.Forms.ColorDialog()
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMEncoder = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTestSeek = New System.Windows.Forms.Timer(Me.components)
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.imgl16 = New System.Windows.Forms.ImageList(Me.components)
        Me.imgl36 = New System.Windows.Forms.ImageList(Me.components)
        Me.imgl40 = New System.Windows.Forms.ImageList(Me.components)
        Me.imgl46 = New System.Windows.Forms.ImageList(Me.components)
        Me.imglButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.imglFileSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.imglFilterSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.imglFilterLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.imglThumbs = New System.Windows.Forms.ImageList(Me.components)
        Me.msForm.SuspendLayout()
        Me.cmsFile.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pFormat.SuspendLayout()
        Me.pVideo.SuspendLayout()
        Me.pAudio.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.numTargetSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'msForm
        '
        Me.msForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miFile, Me.miSettings, Me.miEncoder, Me.miPresets, Me.miTools, Me.miView, Me.miHelp})
        Me.msForm.Name = "msForm"
        Me.msForm.TabIndex = 0
        '
        'miFile
        '
        Me.miFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miQuickLoad, Me.ToolStripSeparator2})
        Me.miFile.Name = "miFile"
        Me.miFile.Text = "&File"
        Me.miQuickLoad.Name = "miQuickLoad"
        Me.miQuickLoad.Text = "Quick Load Preset"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'miSettings
        '
        Me.miSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miPreferences, Me.miGUIFont, Me.miTurnOffVS, Me.ToolStripSeparator3, Me.miDependencies, Me.ToolStripSeparator4, Me.miFFDShowAudioDecoderConfig, Me.miFFDShowVideoDecoderConfig, Me.miFFDShowHideIcons, Me.ToolStripSeparator5, Me.miHaaliConfig, Me.miHaaliHideIcons})
        Me.miSettings.Name = "miSettings"
        Me.miSettings.Text = "&Settings"
        Me.miPreferences.Name = "miPreferences"
        Me.miPreferences.Text = "Preferences..."
        Me.miGUIFont.Name = "miGUIFont"
        Me.miGUIFont.Text = "GUI Font..."
        Me.miTurnOffVS.Name = "miTurnOffVS"
        Me.miTurnOffVS.Text = "Turn Off Visual Styles"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.miDependencies.Name = "miDependencies"
        Me.miDependencies.Text = "External Tools..."
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.miFFDShowAudioDecoderConfig.Name = "miFFDShowAudioDecoderConfig"
        Me.miFFDShowAudioDecoderConfig.Text = "FFDShow Audio Decoder..."
        Me.miFFDShowVideoDecoderConfig.Name = "miFFDShowVideoDecoderConfig"
        Me.miFFDShowVideoDecoderConfig.Text = "FFDShow Video Decoder..."
        Me.miFFDShowHideIcons.Name = "miFFDShowHideIcons"
        Me.miFFDShowHideIcons.Text = "Hide FFDShow Tray Icons"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.miHaaliConfig.Name = "miHaaliConfig"
        Me.miHaaliConfig.Text = "Haali Media Splitter..."
        Me.miHaaliHideIcons.Name = "miHaaliHideIcons"
        Me.miHaaliHideIcons.Text = "Hide Haali Tray Icon"
        '
        'miEncoder
        '
        Me.miEncoder.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miEncoderAutomatic, Me.ToolStripSeparator6, Me.miEncoderFFmpeg, Me.miEncoderMEncoder, Me.miEncoderFF2Theora, Me.miEncoderX264, Me.miEncoderXvidEncRaw, Me.miEncoderAVS2AVI, Me.ToolStripSeparator8, Me.miEncoderLAME, Me.miEncoderFAAC, Me.miEncoderNeroAAC, Me.miEncoderOggEnc, Me.miEncoderWavPack, Me.miEncoderFLAC, Me.miEncoderMusePack, Me.miEncoderAPE, Me.miEncoderOptimFROG, Me.miEncoderShorten, Me.miEncoderTTA, Me.miEncoderSpeex})
        Me.miEncoder.Name = "miEncoder"
        Me.miEncoder.Text = "&Encoder"
        Me.miEncoderAutomatic.Name = "miEncoderAutomatic"
        Me.miEncoderAutomatic.Text = "Automatic"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.miEncoderFFmpeg.Name = "miEncoderFFmpeg"
        Me.miEncoderFFmpeg.Text = "FFmpeg"
        Me.miEncoderMEncoder.Name = "miEncoderMEncoder"
        Me.miEncoderMEncoder.Text = "MEncoder"
        Me.miEncoderFF2Theora.Name = "miEncoderFF2Theora"
        Me.miEncoderFF2Theora.Text = "FFmpeg2Theora"
        Me.miEncoderX264.Name = "miEncoderX264"
        Me.miEncoderX264.Text = "x264"
        Me.miEncoderXvidEncRaw.Name = "miEncoderXvidEncRaw"
        Me.miEncoderXvidEncRaw.Text = "Xvid EncRaw"
        Me.miEncoderAVS2AVI.Name = "miEncoderAVS2AVI"
        Me.miEncoderAVS2AVI.Text = "AVS2AVI"
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.miEncoderLAME.Name = "miEncoderLAME"
        Me.miEncoderLAME.Text = "LAME"
        Me.miEncoderFAAC.Name = "miEncoderFAAC"
        Me.miEncoderFAAC.Text = "FAAC"
        Me.miEncoderNeroAAC.Name = "miEncoderNeroAAC"
        Me.miEncoderNeroAAC.Text = "Nero AAC"
        Me.miEncoderOggEnc.Name = "miEncoderOggEnc"
        Me.miEncoderOggEnc.Text = "OggEnc"
        Me.miEncoderWavPack.Name = "miEncoderWavPack"
        Me.miEncoderWavPack.Text = "WavPack"
        Me.miEncoderFLAC.Name = "miEncoderFLAC"
        Me.miEncoderFLAC.Text = "FLAC"
        Me.miEncoderMusePack.Name = "miEncoderMusePack"
        Me.miEncoderMusePack.Text = "MusePack"
        Me.miEncoderAPE.Name = "miEncoderAPE"
        Me.miEncoderAPE.Text = "Monkey's Audio (APE)"
        Me.miEncoderOptimFROG.Name = "miEncoderOptimFROG"
        Me.miEncoderOptimFROG.Text = "OptimFROG"
        Me.miEncoderShorten.Name = "miEncoderShorten"
        Me.miEncoderShorten.Text = "Shorten"
        Me.miEncoderTTA.Name = "miEncoderTTA"
        Me.miEncoderTTA.Text = "TTA"
        Me.miEncoderSpeex.Name = "miEncoderSpeex"
        Me.miEncoderSpeex.Text = "Speex"
        '
        'miPresets
        '
        Me.miPresets.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miSavePreset, Me.miLoadPreset, Me.miPresetImport, Me.miPresetFFmpeg, Me.miPresetMEncoder, Me.miPresetFF2Theora})
        Me.miPresets.Name = "miPresets"
        Me.miPresets.Text = "&Presets"
        Me.miSavePreset.Name = "miSavePreset"
        Me.miSavePreset.Text = "Save Preset..."
        Me.miLoadPreset.Name = "miLoadPreset"
        Me.miLoadPreset.Text = "Load Preset..."
        Me.miPresetImport.Name = "miPresetImport"
        Me.miPresetImport.Text = "Import Presets..."
        Me.miPresetFFmpeg.Name = "miPresetFFmpeg"
        Me.miPresetFFmpeg.Text = "FFmpeg"
        Me.miPresetFFmpeg.Visible = False
        Me.miPresetMEncoder.Name = "miPresetMEncoder"
        Me.miPresetMEncoder.Text = "MEncoder"
        Me.miPresetMEncoder.Visible = False
        Me.miPresetFF2Theora.Name = "miPresetFF2Theora"
        Me.miPresetFF2Theora.Text = "FFmpeg2Theora"
        Me.miPresetFF2Theora.Visible = False
        '
        'miTools
        '
        Me.miTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miWizard, Me.miMerge, Me.miVideoJoiner, Me.miMatrixEditor, Me.ToolStripSeparator9, Me.miStartMDW, Me.miSubFix})
        Me.miTools.Name = "miTools"
        Me.miTools.Text = "&Tools"
        Me.miWizard.Name = "miWizard"
        Me.miWizard.Text = "Wizard..."
        Me.miMerge.Name = "miMerge"
        Me.miMerge.Text = "Merge Files..."
        Me.miVideoJoiner.Name = "miVideoJoiner"
        Me.miVideoJoiner.Text = "Video Joiner..."
        Me.miMatrixEditor.Name = "miMatrixEditor"
        Me.miMatrixEditor.Text = "Matrix Editor..."
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.miStartMDW.Name = "miStartMDW"
        Me.miStartMDW.Text = "Start Directory Watch"
        Me.miSubFix.Name = "miSubFix"
        Me.miSubFix.Text = "SubFix..."
        '
        'miView
        '
        Me.miView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miViewDetails, Me.miViewTiles})
        Me.miView.Name = "miView"
        Me.miView.Text = "&View"
        Me.miViewDetails.Name = "miViewDetails"
        Me.miViewDetails.Text = "Details"
        Me.miViewTiles.Name = "miViewTiles"
        Me.miViewTiles.Text = "Tiles"
        '
        'miHelp
        '
        Me.miHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miOpenHelp, Me.miAboutFFCoder})
        Me.miHelp.Name = "miHelp"
        Me.miHelp.Text = "&Help"
        Me.miOpenHelp.Name = "miOpenHelp"
        Me.miOpenHelp.Text = "Help"
        Me.miAboutFFCoder.Name = "miAboutFFCoder"
        Me.miAboutFFCoder.Text = "About FFCoder..."
        Me.miViewDetails.Checked = True
        Me.miEncoderAutomatic.Checked = True
        '
        'cmsFile
        '
        Me.cmsFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miVideoTrack, Me.miAudioTrack, Me.miSubtitleTrack, Me.cmsFileSeparator1, Me.miCrop, Me.miDuration, Me.miInputFramerate, Me.miSaveStream, Me.miRepair, Me.miPlay, Me.cmsFileSeparator2, Me.miProperties, Me.miAddAVS})
        Me.cmsFile.Name = "cmsFile"
        Me.miVideoTrack.Name = "miVideoTrack"
        Me.miVideoTrack.Text = "Video Track"
        Me.miAudioTrack.Name = "miAudioTrack"
        Me.miAudioTrack.Text = "Audio Track"
        Me.miSubtitleTrack.Name = "miSubtitleTrack"
        Me.miSubtitleTrack.Text = "Subtitle Track"
        Me.cmsFileSeparator1.Name = "cmsFileSeparator1"
        Me.miCrop.Name = "miCrop"
        Me.miCrop.Text = "Crop..."
        Me.miDuration.Name = "miDuration"
        Me.miDuration.Text = "Cut / Duration..."
        Me.miInputFramerate.Name = "miInputFramerate"
        Me.miInputFramerate.Text = "Input Framerate..."
        Me.miSaveStream.Name = "miSaveStream"
        Me.miSaveStream.Text = "Save Stream"
        Me.miRepair.Name = "miRepair"
        Me.miRepair.Text = "Rebuild File..."
        Me.miPlay.Name = "miPlay"
        Me.miPlay.Text = "Play"
        Me.cmsFileSeparator2.Name = "cmsFileSeparator2"
        Me.miProperties.Name = "miProperties"
        Me.miProperties.Text = "Properties..."
        Me.miAddAVS.Name = "miAddAVS"
        Me.miAddAVS.Text = "Add AviSynth Script"
        Me.miAddAVS.Visible = False
        '
        'lvFiles
        '
        Me.lvFiles.AllowDrop = True
        Me.lvFiles.CheckBoxes = True
        Me.lvFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chFilename, Me.chSize, Me.chDuration})
        Me.lvFiles.ContextMenuStrip = Me.cmsFile
        Me.lvFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvFiles.FullRowSelect = True
        Me.lvFiles.HideSelection = False
        Me.lvFiles.LargeImageList = Me.imglThumbs
        Me.lvFiles.Name = "lvFiles"
        Me.lvFiles.ShowItemToolTips = True
        Me.lvFiles.SmallImageList = Me.imglFileSmall
        Me.lvFiles.TabIndex = 0
        Me.lvFiles.TileSize = New System.Drawing.Size(400, 80)
        Me.lvFiles.UseCompatibleStateImageBehavior = False
        Me.lvFiles.View = System.Windows.Forms.View.Details
        Me.chFilename.Text = "File"
        Me.chFilename.Width = 500
        Me.chSize.Text = "Size"
        Me.chSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chSize.Width = 80
        Me.chDuration.Text = "Duration"
        Me.chDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chDuration.Width = 80
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lvFiles)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 0)
        Me.Panel1.TabIndex = 1
        '
        'pFormat
        '
        Me.pFormat.Controls.Add(Me.Label1)
        Me.pFormat.Controls.Add(Me.cmbContainer)
        Me.pFormat.Controls.Add(Me.cmdMuxerConfig)
        Me.pFormat.Location = New System.Drawing.Point(6, 4)
        Me.pFormat.Name = "pFormat"
        Me.pFormat.Size = New System.Drawing.Size(780, 32)
        Me.pFormat.TabIndex = 0
        Me.pFormat.WrapContents = False
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 26)
        Me.Label1.Text = "Container:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbContainer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContainer.MaxDropDownItems = 20
        Me.cmbContainer.Name = "cmbContainer"
        Me.cmbContainer.Size = New System.Drawing.Size(260, 24)
        Me.cmbContainer.TabIndex = 1
        Me.cmdMuxerConfig.Name = "cmdMuxerConfig"
        Me.cmdMuxerConfig.Size = New System.Drawing.Size(90, 26)
        Me.cmdMuxerConfig.TabIndex = 2
        Me.cmdMuxerConfig.Text = "Muxer..."
        '
        'pVideo
        '
        Me.pVideo.Controls.Add(Me.Label2)
        Me.pVideo.Controls.Add(Me.cmbVideoCodec)
        Me.pVideo.Controls.Add(Me.cmdVideoEncoderConfig)
        Me.pVideo.Controls.Add(Me.cmdVF)
        Me.pVideo.Controls.Add(Me.chkKeepSubs)
        Me.pVideo.Controls.Add(Me.cmdSubConfig)
        Me.pVideo.Location = New System.Drawing.Point(6, 38)
        Me.pVideo.Name = "pVideo"
        Me.pVideo.Size = New System.Drawing.Size(780, 32)
        Me.pVideo.TabIndex = 1
        Me.pVideo.WrapContents = False
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 26)
        Me.Label2.Text = "Video:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbVideoCodec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVideoCodec.MaxDropDownItems = 20
        Me.cmbVideoCodec.Name = "cmbVideoCodec"
        Me.cmbVideoCodec.Size = New System.Drawing.Size(260, 24)
        Me.cmbVideoCodec.TabIndex = 1
        Me.cmdVideoEncoderConfig.Name = "cmdVideoEncoderConfig"
        Me.cmdVideoEncoderConfig.Size = New System.Drawing.Size(90, 26)
        Me.cmdVideoEncoderConfig.TabIndex = 2
        Me.cmdVideoEncoderConfig.Text = "Configure..."
        Me.cmdVF.Name = "cmdVF"
        Me.cmdVF.Size = New System.Drawing.Size(90, 26)
        Me.cmdVF.TabIndex = 3
        Me.cmdVF.Text = "Filters..."
        Me.chkKeepSubs.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me.chkKeepSubs.Name = "chkKeepSubs"
        Me.chkKeepSubs.Size = New System.Drawing.Size(110, 26)
        Me.chkKeepSubs.TabIndex = 4
        Me.chkKeepSubs.Text = "Keep Subtitles"
        Me.cmdSubConfig.Enabled = False
        Me.cmdSubConfig.Name = "cmdSubConfig"
        Me.cmdSubConfig.Size = New System.Drawing.Size(90, 26)
        Me.cmdSubConfig.TabIndex = 5
        Me.cmdSubConfig.Text = "Subtitles..."
        '
        'pAudio
        '
        Me.pAudio.Controls.Add(Me.Label3)
        Me.pAudio.Controls.Add(Me.cmbAudioCodec)
        Me.pAudio.Controls.Add(Me.cmdAudioEncoderConfig)
        Me.pAudio.Controls.Add(Me.cmdAF)
        Me.pAudio.Location = New System.Drawing.Point(6, 72)
        Me.pAudio.Name = "pAudio"
        Me.pAudio.Size = New System.Drawing.Size(780, 32)
        Me.pAudio.TabIndex = 2
        Me.pAudio.WrapContents = False
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 26)
        Me.Label3.Text = "Audio:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbAudioCodec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAudioCodec.MaxDropDownItems = 20
        Me.cmbAudioCodec.Name = "cmbAudioCodec"
        Me.cmbAudioCodec.Size = New System.Drawing.Size(260, 24)
        Me.cmbAudioCodec.TabIndex = 1
        Me.cmdAudioEncoderConfig.Name = "cmdAudioEncoderConfig"
        Me.cmdAudioEncoderConfig.Size = New System.Drawing.Size(90, 26)
        Me.cmdAudioEncoderConfig.TabIndex = 2
        Me.cmdAudioEncoderConfig.Text = "Configure..."
        Me.cmdAF.Name = "cmdAF"
        Me.cmdAF.Size = New System.Drawing.Size(90, 26)
        Me.cmdAF.TabIndex = 3
        Me.cmdAF.Text = "Filters..."
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 6
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.chkUseAvisynth, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdAvisynthOptions, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.chkTargetSize, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.numTargetSize, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label4, 5, 0)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(6, 106)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(780, 32)
        Me.TableLayoutPanel8.TabIndex = 3
        Me.chkUseAvisynth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkUseAvisynth.Name = "chkUseAvisynth"
        Me.chkUseAvisynth.TabIndex = 0
        Me.chkUseAvisynth.Text = "Use Avisynth"
        Me.cmdAvisynthOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdAvisynthOptions.Enabled = False
        Me.cmdAvisynthOptions.Name = "cmdAvisynthOptions"
        Me.cmdAvisynthOptions.TabIndex = 1
        Me.cmdAvisynthOptions.Text = "Avisynth..."
        Me.chkTargetSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkTargetSize.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me.chkTargetSize.Name = "chkTargetSize"
        Me.chkTargetSize.TabIndex = 2
        Me.chkTargetSize.Text = "Target size:"
        Me.numTargetSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTargetSize.Enabled = False
        Me.numTargetSize.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.numTargetSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTargetSize.Name = "numTargetSize"
        Me.numTargetSize.TabIndex = 3
        Me.numTargetSize.Value = New Decimal(New Integer() {700, 0, 0, 0})
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Options:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "MB"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pFormat)
        Me.Panel2.Controls.Add(Me.pVideo)
        Me.Panel2.Controls.Add(Me.pAudio)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel8)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 142)
        Me.Panel2.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel3.Controls.Add(Me.cmdRestoreDefaults)
        Me.Panel3.Controls.Add(Me.cmdBrowse)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.ComboBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(800, 44)
        Me.Panel3.TabIndex = 3
        Me.cmdRestoreDefaults.Location = New System.Drawing.Point(8, 8)
        Me.cmdRestoreDefaults.Name = "cmdRestoreDefaults"
        Me.cmdRestoreDefaults.Size = New System.Drawing.Size(130, 28)
        Me.cmdRestoreDefaults.TabIndex = 0
        Me.cmdRestoreDefaults.Text = "Restore Defaults"
        Me.cmdBrowse.Location = New System.Drawing.Point(146, 8)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(130, 28)
        Me.cmdBrowse.TabIndex = 1
        Me.cmdBrowse.Text = "Output Folder..."
        Me.Label30.Name = "Label30"
        Me.Label30.Visible = False
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Visible = False
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Visible = False
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdExit)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdStart)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 5, 5, 0)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(230, 44)
        Me.FlowLayoutPanel1.TabIndex = 2
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(100, 28)
        Me.cmdExit.TabIndex = 1
        Me.cmdExit.Text = "Exit"
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(100, 28)
        Me.cmdStart.TabIndex = 0
        Me.cmdStart.Text = "Start"
        '
        'dialogs
        '
        Me.dlgAddFiles.Filter = "Audio/Video files|*.avi;*.mkv;*.mka;*.mp4;*.m4v;*.m4a;*.mov;*.mpg;*.mpeg;*.vob;*.ts;*.m2ts;*.flv;*.ogg;*.ogv;*.ogm;*.webm;*.wmv;*.wma;*.asf;*.rm;*.rmvb;*.3gp;*.dv;*.mp3;*.mp2;*.aac;*.ac3;*.wav;*.flac;*.wv;*.ape;*.mpc;*.avs|All files (*.*)|*.*"
        Me.dlgAddFiles.Multiselect = True
        Me.dlgAddFiles.Title = "Add Files"
        Me.dlgAddDVD.Filter = "DVD VOB files (*.vob)|*.vob|DVD IFO file (*.ifo)|*.ifo"
        Me.dlgAddDVD.Multiselect = True
        Me.dlgAddDVD.Title = "Add DVD"
        Me.dlgLoadSub.Filter = "Subtitles (*.srt;*.ssa;*.ass;*.sub;*.idx)|*.srt;*.ssa;*.ass;*.sub;*.idx|All files (*.*)|*.*"
        Me.dlgLoadSub.Title = "Load Subtitle File"
        Me.dlgPresetOpen.DefaultExt = "xml"
        Me.dlgPresetOpen.Filter = "FFCoder Preset (*.xml)|*.xml"
        Me.dlgPresetOpen.Title = "Load Preset"
        Me.dlgPresetSave.DefaultExt = "xml"
        Me.dlgPresetSave.Filter = "FFCoder Preset (*.xml)|*.xml"
        Me.dlgPresetSave.Title = "Save Preset"
        Me.dlgPresetImport.Filter = "Presets (*.prs)|*.prs|All files (*.*)|*.*"
        Me.dlgPresetImport.Multiselect = True
        Me.dlgPresetImport.Title = "Import Presets"
        Me.dlgAddFolder.ShowNewFolderButton = False
        '
        'timers
        '
        Me.tmrLoad.Interval = 10
        Me.tmrMEncoder.Interval = 1000
        Me.tmrTestSeek.Interval = 1000
        '
        'image lists
        '
        Me.imgl16.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgl16.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgl16.TransparentColor = System.Drawing.Color.Transparent
        Me.imgl36.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgl36.ImageSize = New System.Drawing.Size(36, 36)
        Me.imgl36.TransparentColor = System.Drawing.Color.Transparent
        Me.imgl40.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgl40.ImageSize = New System.Drawing.Size(40, 40)
        Me.imgl40.TransparentColor = System.Drawing.Color.Transparent
        Me.imgl46.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgl46.ImageSize = New System.Drawing.Size(46, 46)
        Me.imgl46.TransparentColor = System.Drawing.Color.Transparent
        Me.imglButtons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imglButtons.ImageSize = New System.Drawing.Size(16, 16)
        Me.imglButtons.TransparentColor = System.Drawing.Color.Transparent
        Me.imglFileSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imglFileSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.imglFileSmall.TransparentColor = System.Drawing.Color.Transparent
        Me.imglFilterSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imglFilterSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.imglFilterSmall.TransparentColor = System.Drawing.Color.Transparent
        Me.imglFilterLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imglFilterLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.imglFilterLarge.TransparentColor = System.Drawing.Color.Transparent
        Me.imglThumbs.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imglThumbs.ImageSize = New System.Drawing.Size(96, 72)
        Me.imglThumbs.TransparentColor = System.Drawing.Color.Transparent
        Me.imgl16.Images.Add("pngAddFile", New System.Drawing.Bitmap(16, 16))
        Me.imgl16.Images.Add("pngAddFolder", New System.Drawing.Bitmap(16, 16))
        Me.imgl16.Images.Add("pngAudioTrack", New System.Drawing.Bitmap(16, 16))
        Me.imgl16.Images.Add("pngCut", New System.Drawing.Bitmap(16, 16))
        Me.imgl16.Images.Add("pngFFA", New System.Drawing.Bitmap(16, 16))
        Me.imgl16.Images.Add("pngFFV", New System.Drawing.Bitmap(16, 16))
        Me.imgl16.Images.Add("pngGreenDot", New System.Drawing.Bitmap(16, 16))
        Me.imgl16.Images.Add("pngHaali", New System.Drawing.Bitmap(16, 16))
        Me.imgl16.Images.Add("pngInfo", New System.Drawing.Bitmap(16, 16))
        Me.imgl16.Images.Add("pngRemoveFile", New System.Drawing.Bitmap(16, 16))
        Me.imgl16.Images.Add("pngTrash2", New System.Drawing.Bitmap(16, 16))
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.msForm)
        Me.MainMenuStrip = Me.msForm
        Me.MinimumSize = New System.Drawing.Size(816, 460)
        Me.Name = "frmMain"
        Me.Opacity = 0
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FFCoder"
        Me.msForm.ResumeLayout(False)
        Me.msForm.PerformLayout()
        Me.cmsFile.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pFormat.ResumeLayout(False)
        Me.pVideo.ResumeLayout(False)
        Me.pAudio.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        CType(Me.numTargetSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents miAddAVS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdMuxerConfig As System.Windows.Forms.Button
End Class
