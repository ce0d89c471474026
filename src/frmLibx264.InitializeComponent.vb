Partial Public Class frmLibx264
    Inherits System.Windows.Forms.Form

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLibx264))
        Me.tcMain = New System.Windows.Forms.TabControl()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lblTargetSizeEnabled = New System.Windows.Forms.Label()
        Me.pSlider = New System.Windows.Forms.Panel()
        Me.lblSlider2 = New System.Windows.Forms.Label()
        Me.lblSlider1 = New System.Windows.Forms.Label()
        Me.trbQuality = New Dotnetrix.Controls.TrackBar()
        Me.pEncodingMode = New System.Windows.Forms.TableLayoutPanel()
        Me.numBitrate = New System.Windows.Forms.NumericUpDown()
        Me.numQuantizer = New System.Windows.Forms.NumericUpDown()
        Me.cmbVideoMode = New System.Windows.Forms.ComboBox()
        Me.lblQuantizer = New System.Windows.Forms.Label()
        Me.lblBitrate = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFourCC = New System.Windows.Forms.Label()
        Me.cmbFourCC = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbLevel = New System.Windows.Forms.ComboBox()
        Me.lblLevel = New System.Windows.Forms.Label()
        Me.cmbProfile = New System.Windows.Forms.ComboBox()
        Me.imgX264Logo = New System.Windows.Forms.PictureBox()
        Me.tabRC = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.grpRC = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.numBitrateTolerance = New System.Windows.Forms.NumericUpDown()
        Me.numInitialOccupancy = New System.Windows.Forms.NumericUpDown()
        Me.lblRC_Init = New System.Windows.Forms.Label()
        Me.numVBVMaxrate = New System.Windows.Forms.NumericUpDown()
        Me.numVBVBufferSize = New System.Windows.Forms.NumericUpDown()
        Me.lblBitrateTolerance = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.grpCC = New System.Windows.Forms.GroupBox()
        Me.p2pass1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblQComp = New System.Windows.Forms.Label()
        Me.numQScaleBlur = New System.Windows.Forms.NumericUpDown()
        Me.numComplexityBlur = New System.Windows.Forms.NumericUpDown()
        Me.lblQBlur = New System.Windows.Forms.Label()
        Me.numQComp = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grpMBTree = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkMBTree = New System.Windows.Forms.CheckBox()
        Me.numRCLookahead = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tabFrames = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkKeyFrameAdaptive = New System.Windows.Forms.CheckBox()
        Me.chkIntraRefresh = New System.Windows.Forms.CheckBox()
        Me.numKeyFrameThreshold = New System.Windows.Forms.NumericUpDown()
        Me.numKeyIntMax = New System.Windows.Forms.NumericUpDown()
        Me.numKeyIntMin = New System.Windows.Forms.NumericUpDown()
        Me.chkConstrainedIntra = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.numReferenceFrames = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.numDeblockAlpha = New System.Windows.Forms.NumericUpDown()
        Me.numDeblockBeta = New System.Windows.Forms.NumericUpDown()
        Me.chkDeblock = New System.Windows.Forms.CheckBox()
        Me.chkCABAC = New System.Windows.Forms.CheckBox()
        Me.optInterlaced = New System.Windows.Forms.RadioButton()
        Me.optProgressive = New System.Windows.Forms.RadioButton()
        Me.chkFakeInterlaced = New System.Windows.Forms.CheckBox()
        Me.cmbFieldOrder = New System.Windows.Forms.ComboBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel9 = New System.Windows.Forms.FlowLayoutPanel()
        Me.grpBFrames = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkOpenGOP = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbBAdaptive = New System.Windows.Forms.ComboBox()
        Me.numBFrameMax = New System.Windows.Forms.NumericUpDown()
        Me.numBFrameBias = New System.Windows.Forms.NumericUpDown()
        Me.lblDirectMV = New System.Windows.Forms.Label()
        Me.cmbBFramePredictionMode = New System.Windows.Forms.ComboBox()
        Me.lblBFrames = New System.Windows.Forms.Label()
        Me.lblBBias = New System.Windows.Forms.Label()
        Me.cmbBPyramid = New System.Windows.Forms.ComboBox()
        Me.chkBFrames = New System.Windows.Forms.CheckBox()
        Me.chkWeightB = New System.Windows.Forms.CheckBox()
        Me.tabME = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblME_method = New System.Windows.Forms.Label()
        Me.numSubME = New System.Windows.Forms.NumericUpDown()
        Me.lblSubQ = New System.Windows.Forms.Label()
        Me.cmbMEMethod = New System.Windows.Forms.ComboBox()
        Me.grpMV = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.numMVLength = New System.Windows.Forms.NumericUpDown()
        Me.numMERange = New System.Windows.Forms.NumericUpDown()
        Me.lblMVLength = New System.Windows.Forms.Label()
        Me.lblMVBuffer = New System.Windows.Forms.Label()
        Me.numMVBuffer = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpPartitions = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chk8x8dct = New System.Windows.Forms.CheckBox()
        Me.chk8x8b = New System.Windows.Forms.CheckBox()
        Me.chk8x8p = New System.Windows.Forms.CheckBox()
        Me.chk4x4p = New System.Windows.Forms.CheckBox()
        Me.chk8x8i = New System.Windows.Forms.CheckBox()
        Me.chk4x4i = New System.Windows.Forms.CheckBox()
        Me.chkPartitionsAll = New System.Windows.Forms.CheckBox()
        Me.chkPartitionsNone = New System.Windows.Forms.CheckBox()
        Me.tabQP = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.grpQuantizers = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.numChromaOffset = New System.Windows.Forms.NumericUpDown()
        Me.numIPRatio = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblChromaOffset = New System.Windows.Forms.Label()
        Me.numQMin = New System.Windows.Forms.NumericUpDown()
        Me.numQMax = New System.Windows.Forms.NumericUpDown()
        Me.numQDelta = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.numPBRatio = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.numDeadzoneIntra = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.numDeadzoneInter = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkWeightP = New System.Windows.Forms.CheckBox()
        Me.chkDCTDecimate = New System.Windows.Forms.CheckBox()
        Me.chkChromaME = New System.Windows.Forms.CheckBox()
        Me.chkTrellis = New System.Windows.Forms.CheckBox()
        Me.cmbWeightP = New System.Windows.Forms.ComboBox()
        Me.chkFastPSkip = New System.Windows.Forms.CheckBox()
        Me.chkMixedReferences = New System.Windows.Forms.CheckBox()
        Me.cmbTrellis = New System.Windows.Forms.ComboBox()
        Me.tabMisc = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.grpPsy = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.numPsyRD = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.numPsyTrellis = New System.Windows.Forms.NumericUpDown()
        Me.grpAQ = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.numAQStrength = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbAQMode = New System.Windows.Forms.ComboBox()
        Me.grpMatrix = New System.Windows.Forms.GroupBox()
        Me.cmdMatrixBrowse = New System.Windows.Forms.Button()
        Me.cmsMatrix = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miMatrixFlat = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMatrixJVT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.miMatrixCustom = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtMatrix = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel8 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkPSNR = New System.Windows.Forms.CheckBox()
        Me.chkSSIM = New System.Windows.Forms.CheckBox()
        Me.grpZones = New System.Windows.Forms.GroupBox()
        Me.cmdZonesClear = New System.Windows.Forms.Button()
        Me.cmdZoneAdd = New System.Windows.Forms.Button()
        Me.txtZones = New System.Windows.Forms.TextBox()
        Me.imgInfo = New System.Windows.Forms.PictureBox()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.miFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.miLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.miImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.miQuickLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPreset = New System.Windows.Forms.ToolStripMenuItem()
        Me.miUltraFast = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSuperFast = New System.Windows.Forms.ToolStripMenuItem()
        Me.miVeryFast = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFaster = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFast = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMedium = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSlow = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSlower = New System.Windows.Forms.ToolStripMenuItem()
        Me.miVerySlow = New System.Windows.Forms.ToolStripMenuItem()
        Me.miTune = New System.Windows.Forms.ToolStripMenuItem()
        Me.miDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.miAnimation = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFastDecode = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFilm = New System.Windows.Forms.ToolStripMenuItem()
        Me.miGrain = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPSNR = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSSIM = New System.Windows.Forms.ToolStripMenuItem()
        Me.miTouhou = New System.Windows.Forms.ToolStripMenuItem()
        Me.miClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlgPresetSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgPresetOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgLoadMatrix = New System.Windows.Forms.OpenFileDialog()
        Me.dlgPresetImport = New System.Windows.Forms.OpenFileDialog()
        Me.cmdRestoreDefaults = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.tcMain.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.pSlider.SuspendLayout()
        CType(Me.trbQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pEncodingMode.SuspendLayout()
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQuantizer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.imgX264Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRC.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.grpRC.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.numBitrateTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numInitialOccupancy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVBVMaxrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVBVBufferSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCC.SuspendLayout()
        Me.p2pass1.SuspendLayout()
        CType(Me.numQScaleBlur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numComplexityBlur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQComp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMBTree.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        CType(Me.numRCLookahead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFrames.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.numKeyFrameThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKeyIntMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKeyIntMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.numReferenceFrames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDeblockAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDeblockBeta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.FlowLayoutPanel9.SuspendLayout()
        Me.grpBFrames.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.numBFrameMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBFrameBias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabME.SuspendLayout()
        Me.FlowLayoutPanel7.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.numSubME, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMV.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        CType(Me.numMVLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMERange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMVBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPartitions.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.tabQP.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.grpQuantizers.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.numChromaOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIPRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPBRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        CType(Me.numDeadzoneIntra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDeadzoneInter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabMisc.SuspendLayout()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.grpPsy.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        CType(Me.numPsyRD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPsyTrellis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAQ.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.numAQStrength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMatrix.SuspendLayout()
        Me.cmsMatrix.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.FlowLayoutPanel8.SuspendLayout()
        Me.grpZones.SuspendLayout()
        CType(Me.imgInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.msMain.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tabGeneral)
        Me.tcMain.Controls.Add(Me.tabRC)
        Me.tcMain.Controls.Add(Me.tabFrames)
        Me.tcMain.Controls.Add(Me.TabPage1)
        Me.tcMain.Controls.Add(Me.tabME)
        Me.tcMain.Controls.Add(Me.tabQP)
        Me.tcMain.Controls.Add(Me.tabMisc)
        Me.tcMain.Location = New System.Drawing.Point(10, 35)
        Me.tcMain.Multiline = True
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(405, 495)
        Me.tcMain.TabIndex = 0
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.FlowLayoutPanel5)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(397, 469)
        Me.tabGeneral.TabIndex = 6
        Me.tabGeneral.Text = "General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.Controls.Add(Me.GroupBox10)
        Me.FlowLayoutPanel5.Controls.Add(Me.GroupBox4)
        Me.FlowLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel5.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(391, 463)
        Me.FlowLayoutPanel5.TabIndex = 0
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lblTargetSizeEnabled)
        Me.GroupBox10.Controls.Add(Me.pSlider)
        Me.GroupBox10.Controls.Add(Me.pEncodingMode)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(375, 200)
        Me.GroupBox10.TabIndex = 176
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Encoding Mode"
        '
        'lblTargetSizeEnabled
        '
        Me.lblTargetSizeEnabled.Location = New System.Drawing.Point(5, 184)
        Me.lblTargetSizeEnabled.Name = "lblTargetSizeEnabled"
        Me.lblTargetSizeEnabled.Size = New System.Drawing.Size(361, 45)
        Me.lblTargetSizeEnabled.TabIndex = 166
        Me.lblTargetSizeEnabled.Text = "Target size is selected in the main window." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Video will be encoded " & _
            "in two passes." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Video bitrate will be calculated automatically." & _
            ""
        Me.lblTargetSizeEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pSlider
        '
        Me.pSlider.Controls.Add(Me.lblSlider2)
        Me.pSlider.Controls.Add(Me.lblSlider1)
        Me.pSlider.Controls.Add(Me.trbQuality)
        Me.pSlider.Location = New System.Drawing.Point(6, 120)
        Me.pSlider.Name = "pSlider"
        Me.pSlider.Size = New System.Drawing.Size(363, 64)
        Me.pSlider.TabIndex = 165
        '
        'lblSlider2
        '
        Me.lblSlider2.AutoSize = True
        Me.lblSlider2.Location = New System.Drawing.Point(282, 40)
        Me.lblSlider2.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSlider2.Name = "lblSlider2"
        Me.lblSlider2.Size = New System.Drawing.Size(60, 13)
        Me.lblSlider2.TabIndex = 166
        Me.lblSlider2.Text = "Smaller File"
        '
        'lblSlider1
        '
        Me.lblSlider1.AutoSize = True
        Me.lblSlider1.Location = New System.Drawing.Point(5, 40)
        Me.lblSlider1.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSlider1.Name = "lblSlider1"
        Me.lblSlider1.Size = New System.Drawing.Size(78, 13)
        Me.lblSlider1.TabIndex = 59
        Me.lblSlider1.Text = "Higher Quality "
        '
        'trbQuality
        '
        Me.trbQuality.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trbQuality.Location = New System.Drawing.Point(0, 0)
        Me.trbQuality.Maximum = 51
        Me.trbQuality.Minimum = 1
        Me.trbQuality.Name = "trbQuality"
        Me.trbQuality.Size = New System.Drawing.Size(363, 64)
        Me.trbQuality.TabIndex = 846
        Me.trbQuality.Value = 23
        '
        'pEncodingMode
        '
        Me.pEncodingMode.ColumnCount = 3
        Me.pEncodingMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pEncodingMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pEncodingMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pEncodingMode.Controls.Add(Me.numBitrate, 1, 1)
        Me.pEncodingMode.Controls.Add(Me.numQuantizer, 1, 2)
        Me.pEncodingMode.Controls.Add(Me.cmbVideoMode, 1, 0)
        Me.pEncodingMode.Controls.Add(Me.lblQuantizer, 0, 2)
        Me.pEncodingMode.Controls.Add(Me.lblBitrate, 0, 1)
        Me.pEncodingMode.Controls.Add(Me.Label10, 0, 0)
        Me.pEncodingMode.Location = New System.Drawing.Point(5, 20)
        Me.pEncodingMode.Name = "pEncodingMode"
        Me.pEncodingMode.RowCount = 3
        Me.pEncodingMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pEncodingMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pEncodingMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pEncodingMode.Size = New System.Drawing.Size(361, 90)
        Me.pEncodingMode.TabIndex = 1
        '
        'numBitrate
        '
        Me.numBitrate.Location = New System.Drawing.Point(85, 28)
        Me.numBitrate.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.numBitrate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBitrate.Name = "numBitrate"
        Me.numBitrate.Size = New System.Drawing.Size(80, 21)
        Me.numBitrate.TabIndex = 169
        Me.numBitrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBitrate.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'numQuantizer
        '
        Me.numQuantizer.Location = New System.Drawing.Point(85, 55)
        Me.numQuantizer.Maximum = New Decimal(New Integer() {51, 0, 0, 0})
        Me.numQuantizer.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQuantizer.Name = "numQuantizer"
        Me.numQuantizer.Size = New System.Drawing.Size(80, 21)
        Me.numQuantizer.TabIndex = 168
        Me.numQuantizer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQuantizer.Value = New Decimal(New Integer() {23, 0, 0, 0})
        '
        'cmbVideoMode
        '
        Me.pEncodingMode.SetColumnSpan(Me.cmbVideoMode, 2)
        Me.cmbVideoMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVideoMode.FormattingEnabled = True
        Me.cmbVideoMode.Items.AddRange(New Object() {"Average Bitrate (Single Pass)", "Constant Rate Factor (Single Pass)", "Constant Quantizer (Single Pass)", "Average Bitrate (Two Pass)", "Lossless (Single Pass)"})
        Me.cmbVideoMode.Location = New System.Drawing.Point(85, 2)
        Me.cmbVideoMode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbVideoMode.MaxDropDownItems = 25
        Me.cmbVideoMode.Name = "cmbVideoMode"
        Me.cmbVideoMode.Size = New System.Drawing.Size(259, 21)
        Me.cmbVideoMode.TabIndex = 24
        '
        'lblQuantizer
        '
        Me.lblQuantizer.AutoSize = True
        Me.lblQuantizer.Location = New System.Drawing.Point(3, 56)
        Me.lblQuantizer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblQuantizer.Name = "lblQuantizer"
        Me.lblQuantizer.Size = New System.Drawing.Size(58, 13)
        Me.lblQuantizer.TabIndex = 58
        Me.lblQuantizer.Text = "Quantizer:"
        Me.tt.SetToolTip(Me.lblQuantizer, resources.GetString("lblQuantizer.ToolTip"))
        '
        'lblBitrate
        '
        Me.lblBitrate.AutoSize = True
        Me.lblBitrate.Location = New System.Drawing.Point(3, 29)
        Me.lblBitrate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblBitrate.Name = "lblBitrate"
        Me.lblBitrate.Size = New System.Drawing.Size(76, 13)
        Me.lblBitrate.TabIndex = 58
        Me.lblBitrate.Text = "Bitrate (kbps):"
        Me.tt.SetToolTip(Me.lblBitrate, resources.GetString("lblBitrate.ToolTip"))
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 4)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "Mode:"
        Me.tt.SetToolTip(Me.Label10, resources.GetString("Label10.ToolTip"))
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox4.Controls.Add(Me.imgX264Logo)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 209)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(373, 231)
        Me.GroupBox4.TabIndex = 132
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "General"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.lblFourCC, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbFourCC, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbLevel, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblLevel, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbProfile, 1, 2)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(361, 101)
        Me.TableLayoutPanel5.TabIndex = 169
        '
        'lblFourCC
        '
        Me.lblFourCC.AutoSize = True
        Me.lblFourCC.Location = New System.Drawing.Point(3, 4)
        Me.lblFourCC.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblFourCC.Name = "lblFourCC"
        Me.lblFourCC.Size = New System.Drawing.Size(66, 13)
        Me.lblFourCC.TabIndex = 174
        Me.lblFourCC.Text = "FourCC tag:"
        '
        'cmbFourCC
        '
        Me.cmbFourCC.FormattingEnabled = True
        Me.cmbFourCC.Items.AddRange(New Object() {"H264", "h264", "X264", "avc1"})
        Me.cmbFourCC.Location = New System.Drawing.Point(93, 3)
        Me.cmbFourCC.MaxDropDownItems = 20
        Me.cmbFourCC.Name = "cmbFourCC"
        Me.cmbFourCC.Size = New System.Drawing.Size(101, 21)
        Me.cmbFourCC.TabIndex = 173
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 58)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 169
        Me.Label2.Text = "Profile:"
        Me.tt.SetToolTip(Me.Label2, "The High profile provides best compression." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Some playback devices support" & _
                " only Baseline and Main profiles.")
        '
        'cmbLevel
        '
        Me.cmbLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLevel.FormattingEnabled = True
        Me.cmbLevel.Items.AddRange(New Object() {"Auto", "1", "1.1", "1.2", "1.3", "2", "2.1", "2.2", "3", "3.1", "3.2", "4", "4.1", "4.2", "5", "5.1"})
        Me.cmbLevel.Location = New System.Drawing.Point(93, 30)
        Me.cmbLevel.MaxDropDownItems = 20
        Me.cmbLevel.Name = "cmbLevel"
        Me.cmbLevel.Size = New System.Drawing.Size(101, 21)
        Me.cmbLevel.TabIndex = 168
        '
        'lblLevel
        '
        Me.lblLevel.AutoSize = True
        Me.lblLevel.Location = New System.Drawing.Point(3, 31)
        Me.lblLevel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblLevel.Name = "lblLevel"
        Me.lblLevel.Size = New System.Drawing.Size(84, 13)
        Me.lblLevel.TabIndex = 149
        Me.lblLevel.Text = "Bitstream Level:"
        Me.tt.SetToolTip(Me.lblLevel, resources.GetString("lblLevel.ToolTip"))
        '
        'cmbProfile
        '
        Me.cmbProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProfile.FormattingEnabled = True
        Me.cmbProfile.Items.AddRange(New Object() {"Baseline", "Main", "High"})
        Me.cmbProfile.Location = New System.Drawing.Point(93, 57)
        Me.cmbProfile.MaxDropDownItems = 20
        Me.cmbProfile.Name = "cmbProfile"
        Me.cmbProfile.Size = New System.Drawing.Size(101, 21)
        Me.cmbProfile.TabIndex = 170
        '
        'imgX264Logo
        '
        Me.imgX264Logo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgX264Logo.Image = My.Resources.Resources.X264_Logo
        Me.imgX264Logo.Location = New System.Drawing.Point(78, 154)
        Me.imgX264Logo.Name = "imgX264Logo"
        Me.imgX264Logo.Size = New System.Drawing.Size(201, 59)
        Me.imgX264Logo.TabIndex = 177
        Me.imgX264Logo.TabStop = False
        '
        'tabRC
        '
        Me.tabRC.Controls.Add(Me.FlowLayoutPanel4)
        Me.tabRC.Location = New System.Drawing.Point(4, 22)
        Me.tabRC.Name = "tabRC"
        Me.tabRC.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRC.Size = New System.Drawing.Size(397, 469)
        Me.tabRC.TabIndex = 0
        Me.tabRC.Text = "RC"
        Me.tabRC.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Controls.Add(Me.grpRC)
        Me.FlowLayoutPanel4.Controls.Add(Me.grpCC)
        Me.FlowLayoutPanel4.Controls.Add(Me.grpMBTree)
        Me.FlowLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel4.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(391, 463)
        Me.FlowLayoutPanel4.TabIndex = 177
        '
        'grpRC
        '
        Me.grpRC.Controls.Add(Me.TableLayoutPanel2)
        Me.grpRC.Location = New System.Drawing.Point(3, 3)
        Me.grpRC.Name = "grpRC"
        Me.grpRC.Size = New System.Drawing.Size(375, 140)
        Me.grpRC.TabIndex = 101
        Me.grpRC.TabStop = False
        Me.grpRC.Text = "Rate Control"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.numBitrateTolerance, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.numInitialOccupancy, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblRC_Init, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.numVBVMaxrate, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.numVBVBufferSize, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblBitrateTolerance, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 0, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(361, 115)
        Me.TableLayoutPanel2.TabIndex = 168
        '
        'numBitrateTolerance
        '
        Me.numBitrateTolerance.DecimalPlaces = 1
        Me.numBitrateTolerance.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numBitrateTolerance.Location = New System.Drawing.Point(157, 3)
        Me.numBitrateTolerance.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numBitrateTolerance.Name = "numBitrateTolerance"
        Me.numBitrateTolerance.Size = New System.Drawing.Size(80, 21)
        Me.numBitrateTolerance.TabIndex = 161
        Me.numBitrateTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBitrateTolerance.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'numInitialOccupancy
        '
        Me.numInitialOccupancy.Location = New System.Drawing.Point(157, 84)
        Me.numInitialOccupancy.Name = "numInitialOccupancy"
        Me.numInitialOccupancy.Size = New System.Drawing.Size(80, 21)
        Me.numInitialOccupancy.TabIndex = 165
        Me.numInitialOccupancy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numInitialOccupancy.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'lblRC_Init
        '
        Me.lblRC_Init.AutoSize = True
        Me.lblRC_Init.Location = New System.Drawing.Point(3, 85)
        Me.lblRC_Init.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblRC_Init.Name = "lblRC_Init"
        Me.lblRC_Init.Size = New System.Drawing.Size(148, 13)
        Me.lblRC_Init.TabIndex = 129
        Me.lblRC_Init.Text = "Initial Buffer Occupancy (%):"
        Me.tt.SetToolTip(Me.lblRC_Init, "Initial buffer occupancy as a fraction of buffer size")
        '
        'numVBVMaxrate
        '
        Me.numVBVMaxrate.Location = New System.Drawing.Point(157, 30)
        Me.numVBVMaxrate.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numVBVMaxrate.Name = "numVBVMaxrate"
        Me.numVBVMaxrate.Size = New System.Drawing.Size(80, 21)
        Me.numVBVMaxrate.TabIndex = 179
        Me.numVBVMaxrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numVBVBufferSize
        '
        Me.numVBVBufferSize.Location = New System.Drawing.Point(157, 57)
        Me.numVBVBufferSize.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numVBVBufferSize.Name = "numVBVBufferSize"
        Me.numVBVBufferSize.Size = New System.Drawing.Size(80, 21)
        Me.numVBVBufferSize.TabIndex = 179
        Me.numVBVBufferSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBitrateTolerance
        '
        Me.lblBitrateTolerance.AutoSize = True
        Me.lblBitrateTolerance.Location = New System.Drawing.Point(3, 4)
        Me.lblBitrateTolerance.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblBitrateTolerance.Name = "lblBitrateTolerance"
        Me.lblBitrateTolerance.Size = New System.Drawing.Size(93, 13)
        Me.lblBitrateTolerance.TabIndex = 127
        Me.lblBitrateTolerance.Text = "Bitrate Tolerance:"
        Me.tt.SetToolTip(Me.lblBitrateTolerance, "Allowed variance in average bitrate")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 31)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(126, 13)
        Me.Label11.TabIndex = 177
        Me.Label11.Text = "Max Local Bitrate (kbps):"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 58)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(85, 13)
        Me.Label17.TabIndex = 178
        Me.Label17.Text = "Buffer Size (kb):"
        '
        'grpCC
        '
        Me.grpCC.Controls.Add(Me.p2pass1)
        Me.grpCC.Location = New System.Drawing.Point(3, 149)
        Me.grpCC.Name = "grpCC"
        Me.grpCC.Size = New System.Drawing.Size(375, 115)
        Me.grpCC.TabIndex = 138
        Me.grpCC.TabStop = False
        Me.grpCC.Text = "Curve Compression (CC)"
        '
        'p2pass1
        '
        Me.p2pass1.ColumnCount = 2
        Me.p2pass1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.p2pass1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.p2pass1.Controls.Add(Me.lblQComp, 0, 0)
        Me.p2pass1.Controls.Add(Me.numQScaleBlur, 1, 2)
        Me.p2pass1.Controls.Add(Me.numComplexityBlur, 1, 1)
        Me.p2pass1.Controls.Add(Me.lblQBlur, 0, 2)
        Me.p2pass1.Controls.Add(Me.numQComp, 1, 0)
        Me.p2pass1.Controls.Add(Me.Label12, 0, 1)
        Me.p2pass1.Location = New System.Drawing.Point(5, 20)
        Me.p2pass1.Name = "p2pass1"
        Me.p2pass1.RowCount = 4
        Me.p2pass1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.p2pass1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.p2pass1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.p2pass1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.p2pass1.Size = New System.Drawing.Size(361, 90)
        Me.p2pass1.TabIndex = 168
        '
        'lblQComp
        '
        Me.lblQComp.AutoSize = True
        Me.lblQComp.Location = New System.Drawing.Point(3, 4)
        Me.lblQComp.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblQComp.Name = "lblQComp"
        Me.lblQComp.Size = New System.Drawing.Size(121, 13)
        Me.lblQComp.TabIndex = 133
        Me.lblQComp.Text = "QP Curve Compression:"
        Me.tt.SetToolTip(Me.lblQComp, "A lower value makes the bitrate more constant," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "while a higher value makes" & _
                " the quantization parameter more constant.")
        '
        'numQScaleBlur
        '
        Me.numQScaleBlur.DecimalPlaces = 1
        Me.numQScaleBlur.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numQScaleBlur.Location = New System.Drawing.Point(181, 57)
        Me.numQScaleBlur.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numQScaleBlur.Name = "numQScaleBlur"
        Me.numQScaleBlur.Size = New System.Drawing.Size(80, 21)
        Me.numQScaleBlur.TabIndex = 162
        Me.numQScaleBlur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQScaleBlur.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'numComplexityBlur
        '
        Me.numComplexityBlur.Location = New System.Drawing.Point(181, 30)
        Me.numComplexityBlur.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numComplexityBlur.Name = "numComplexityBlur"
        Me.numComplexityBlur.Size = New System.Drawing.Size(80, 21)
        Me.numComplexityBlur.TabIndex = 163
        Me.numComplexityBlur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numComplexityBlur.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'lblQBlur
        '
        Me.lblQBlur.AutoSize = True
        Me.lblQBlur.Location = New System.Drawing.Point(3, 58)
        Me.lblQBlur.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblQBlur.Name = "lblQBlur"
        Me.lblQBlur.Size = New System.Drawing.Size(165, 13)
        Me.lblQBlur.TabIndex = 132
        Me.lblQBlur.Text = "Reduce QP Fluctuation After CC:"
        Me.tt.SetToolTip(Me.lblQBlur, "Temporal blur of the quantization parameter, after curve compression." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low" & _
                "er values allow the quantizer value to jump around more," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hi" & _
                "gher values force it to vary more smoothly.")
        '
        'numQComp
        '
        Me.numQComp.DecimalPlaces = 1
        Me.numQComp.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numQComp.Location = New System.Drawing.Point(181, 3)
        Me.numQComp.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQComp.Name = "numQComp"
        Me.numQComp.Size = New System.Drawing.Size(80, 21)
        Me.numQComp.TabIndex = 160
        Me.numQComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQComp.Value = New Decimal(New Integer() {6, 0, 0, 65536})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 31)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(172, 13)
        Me.Label12.TabIndex = 134
        Me.Label12.Text = "Reduce QP Fluctuation Before CC:"
        Me.tt.SetToolTip(Me.Label12, "Temporal blur of the estimated frame complexity, before curve compression." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "L" & _
                "ower values allow the quantizer value to jump around more," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "h" & _
                "igher values force it to vary more smoothly.")
        '
        'grpMBTree
        '
        Me.grpMBTree.Controls.Add(Me.TableLayoutPanel17)
        Me.grpMBTree.Location = New System.Drawing.Point(3, 270)
        Me.grpMBTree.Name = "grpMBTree"
        Me.grpMBTree.Size = New System.Drawing.Size(375, 85)
        Me.grpMBTree.TabIndex = 139
        Me.grpMBTree.TabStop = False
        Me.grpMBTree.Text = "MB-Tree Rate Control"
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 3
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.Controls.Add(Me.chkMBTree, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.numRCLookahead, 1, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Label9, 2, 1)
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 3
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(317, 59)
        Me.TableLayoutPanel17.TabIndex = 0
        '
        'chkMBTree
        '
        Me.chkMBTree.AutoSize = True
        Me.chkMBTree.Checked = True
        Me.chkMBTree.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel17.SetColumnSpan(Me.chkMBTree, 2)
        Me.chkMBTree.Location = New System.Drawing.Point(6, 4)
        Me.chkMBTree.Margin = New System.Windows.Forms.Padding(6, 4, 3, 5)
        Me.chkMBTree.Name = "chkMBTree"
        Me.chkMBTree.Size = New System.Drawing.Size(58, 17)
        Me.chkMBTree.TabIndex = 165
        Me.chkMBTree.Text = "Enable"
        Me.tt.SetToolTip(Me.chkMBTree, resources.GetString("chkMBTree.ToolTip"))
        Me.chkMBTree.UseVisualStyleBackColor = True
        '
        'numRCLookahead
        '
        Me.numRCLookahead.Location = New System.Drawing.Point(127, 29)
        Me.numRCLookahead.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.numRCLookahead.Name = "numRCLookahead"
        Me.numRCLookahead.Size = New System.Drawing.Size(80, 21)
        Me.numRCLookahead.TabIndex = 164
        Me.numRCLookahead.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numRCLookahead.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 30)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 13)
        Me.Label5.TabIndex = 133
        Me.Label5.Text = "Frametype Lookahead:"
        Me.tt.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(213, 30)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 140
        Me.Label9.Text = "frames"
        Me.tt.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'tabFrames
        '
        Me.tabFrames.Controls.Add(Me.FlowLayoutPanel1)
        Me.tabFrames.Location = New System.Drawing.Point(4, 22)
        Me.tabFrames.Name = "tabFrames"
        Me.tabFrames.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFrames.Size = New System.Drawing.Size(397, 469)
        Me.tabFrames.TabIndex = 1
        Me.tabFrames.Text = "Frames"
        Me.tabFrames.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox3)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox7)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(391, 463)
        Me.FlowLayoutPanel1.TabIndex = 133
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(376, 129)
        Me.GroupBox3.TabIndex = 102
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "KeyFrames"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.chkKeyFrameAdaptive, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.chkIntraRefresh, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.numKeyFrameThreshold, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.numKeyIntMax, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.numKeyIntMin, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.chkConstrainedIntra, 0, 6)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 7
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(361, 102)
        Me.TableLayoutPanel7.TabIndex = 105
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Interval (Min/Max):"
        '
        'chkKeyFrameAdaptive
        '
        Me.chkKeyFrameAdaptive.AutoSize = True
        Me.chkKeyFrameAdaptive.Checked = True
        Me.chkKeyFrameAdaptive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKeyFrameAdaptive.Location = New System.Drawing.Point(6, 30)
        Me.chkKeyFrameAdaptive.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkKeyFrameAdaptive.Name = "chkKeyFrameAdaptive"
        Me.chkKeyFrameAdaptive.Size = New System.Drawing.Size(115, 17)
        Me.chkKeyFrameAdaptive.TabIndex = 169
        Me.chkKeyFrameAdaptive.Text = "Adaptive Decision:"
        Me.tt.SetToolTip(Me.chkKeyFrameAdaptive, resources.GetString("chkKeyFrameAdaptive.ToolTip"))
        Me.chkKeyFrameAdaptive.UseVisualStyleBackColor = True
        '
        'chkIntraRefresh
        '
        Me.chkIntraRefresh.AutoSize = True
        Me.TableLayoutPanel7.SetColumnSpan(Me.chkIntraRefresh, 2)
        Me.chkIntraRefresh.Location = New System.Drawing.Point(6, 57)
        Me.chkIntraRefresh.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkIntraRefresh.Name = "chkIntraRefresh"
        Me.chkIntraRefresh.Size = New System.Drawing.Size(143, 17)
        Me.chkIntraRefresh.TabIndex = 170
        Me.chkIntraRefresh.Text = "Periodic I-frame Refresh"
        Me.tt.SetToolTip(Me.chkIntraRefresh, resources.GetString("chkIntraRefresh.ToolTip"))
        Me.chkIntraRefresh.UseVisualStyleBackColor = True
        '
        'numKeyFrameThreshold
        '
        Me.TableLayoutPanel7.SetColumnSpan(Me.numKeyFrameThreshold, 2)
        Me.numKeyFrameThreshold.Location = New System.Drawing.Point(127, 30)
        Me.numKeyFrameThreshold.Name = "numKeyFrameThreshold"
        Me.numKeyFrameThreshold.Size = New System.Drawing.Size(80, 21)
        Me.numKeyFrameThreshold.TabIndex = 168
        Me.numKeyFrameThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numKeyFrameThreshold.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'numKeyIntMax
        '
        Me.numKeyIntMax.Location = New System.Drawing.Point(213, 3)
        Me.numKeyIntMax.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numKeyIntMax.Name = "numKeyIntMax"
        Me.numKeyIntMax.Size = New System.Drawing.Size(80, 21)
        Me.numKeyIntMax.TabIndex = 160
        Me.numKeyIntMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numKeyIntMax, "Maximum GOP size")
        Me.numKeyIntMax.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'numKeyIntMin
        '
        Me.TableLayoutPanel7.SetColumnSpan(Me.numKeyIntMin, 2)
        Me.numKeyIntMin.Location = New System.Drawing.Point(127, 3)
        Me.numKeyIntMin.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.numKeyIntMin.Name = "numKeyIntMin"
        Me.numKeyIntMin.Size = New System.Drawing.Size(80, 21)
        Me.numKeyIntMin.TabIndex = 159
        Me.numKeyIntMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numKeyIntMin, resources.GetString("numKeyIntMin.ToolTip"))
        Me.numKeyIntMin.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'chkConstrainedIntra
        '
        Me.chkConstrainedIntra.AutoSize = True
        Me.TableLayoutPanel7.SetColumnSpan(Me.chkConstrainedIntra, 3)
        Me.chkConstrainedIntra.Location = New System.Drawing.Point(6, 80)
        Me.chkConstrainedIntra.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkConstrainedIntra.Name = "chkConstrainedIntra"
        Me.chkConstrainedIntra.Size = New System.Drawing.Size(161, 17)
        Me.chkConstrainedIntra.TabIndex = 171
        Me.chkConstrainedIntra.Text = "Constrained Intra Prediction"
        Me.chkConstrainedIntra.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TableLayoutPanel10)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 138)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(376, 174)
        Me.GroupBox7.TabIndex = 104
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Frame Encoding"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 3
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel10, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.chkFakeInterlaced, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.chkCABAC, 0, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.chkDeblock, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.numDeblockAlpha, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.numReferenceFrames, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.numDeblockBeta, 2, 3)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 9
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(361, 142)
        Me.TableLayoutPanel10.TabIndex = 174
        '
        'numReferenceFrames
        '
        Me.numReferenceFrames.Location = New System.Drawing.Point(146, 53)
        Me.numReferenceFrames.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numReferenceFrames.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numReferenceFrames.Name = "numReferenceFrames"
        Me.numReferenceFrames.Size = New System.Drawing.Size(80, 21)
        Me.numReferenceFrames.TabIndex = 173
        Me.numReferenceFrames.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numReferenceFrames.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 54)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 157
        Me.Label8.Text = "Reference Frames:"
        Me.tt.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'numDeblockAlpha
        '
        Me.numDeblockAlpha.Location = New System.Drawing.Point(146, 80)
        Me.numDeblockAlpha.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numDeblockAlpha.Minimum = New Decimal(New Integer() {6, 0, 0, -2147483648})
        Me.numDeblockAlpha.Name = "numDeblockAlpha"
        Me.numDeblockAlpha.Size = New System.Drawing.Size(80, 21)
        Me.numDeblockAlpha.TabIndex = 161
        Me.numDeblockAlpha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numDeblockAlpha, "AlphaC0 Parameter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Range:" & _
                " -6 to +6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Recommended: 0")
        '
        'numDeblockBeta
        '
        Me.numDeblockBeta.Location = New System.Drawing.Point(232, 80)
        Me.numDeblockBeta.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numDeblockBeta.Minimum = New Decimal(New Integer() {6, 0, 0, -2147483648})
        Me.numDeblockBeta.Name = "numDeblockBeta"
        Me.numDeblockBeta.Size = New System.Drawing.Size(80, 21)
        Me.numDeblockBeta.TabIndex = 162
        Me.numDeblockBeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numDeblockBeta, "Beta Parameter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rang" & _
                "e: -6 to +6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Recommended: 0")
        '
        'chkDeblock
        '
        Me.chkDeblock.AutoSize = True
        Me.chkDeblock.Checked = True
        Me.chkDeblock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDeblock.Location = New System.Drawing.Point(6, 80)
        Me.chkDeblock.Margin = New System.Windows.Forms.Padding(6, 3, 3, 6)
        Me.chkDeblock.Name = "chkDeblock"
        Me.chkDeblock.Size = New System.Drawing.Size(134, 17)
        Me.chkDeblock.TabIndex = 163
        Me.chkDeblock.Text = "Loop Deblocking Filter:"
        Me.tt.SetToolTip(Me.chkDeblock, resources.GetString("chkDeblock.ToolTip"))
        Me.chkDeblock.UseVisualStyleBackColor = True
        '
        'chkCABAC
        '
        Me.chkCABAC.AutoSize = True
        Me.chkCABAC.Checked = True
        Me.chkCABAC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCABAC.Location = New System.Drawing.Point(6, 107)
        Me.chkCABAC.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkCABAC.Name = "chkCABAC"
        Me.chkCABAC.Size = New System.Drawing.Size(106, 17)
        Me.chkCABAC.TabIndex = 180
        Me.chkCABAC.Text = "CABAC Encoding"
        Me.tt.SetToolTip(Me.chkCABAC, resources.GetString("chkCABAC.ToolTip"))
        Me.chkCABAC.UseVisualStyleBackColor = True
        '
        'optInterlaced
        '
        Me.optInterlaced.AutoSize = True
        Me.optInterlaced.Location = New System.Drawing.Point(93, 3)
        Me.optInterlaced.Name = "optInterlaced"
        Me.optInterlaced.Size = New System.Drawing.Size(111, 17)
        Me.optInterlaced.TabIndex = 1
        Me.optInterlaced.Text = "Interlaced/MBAFF"
        Me.optInterlaced.UseVisualStyleBackColor = True
        '
        'optProgressive
        '
        Me.optProgressive.AutoSize = True
        Me.optProgressive.Checked = True
        Me.optProgressive.Location = New System.Drawing.Point(6, 3)
        Me.optProgressive.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.optProgressive.Name = "optProgressive"
        Me.optProgressive.Size = New System.Drawing.Size(81, 17)
        Me.optProgressive.TabIndex = 0
        Me.optProgressive.TabStop = True
        Me.optProgressive.Text = "Progressive"
        Me.optProgressive.UseVisualStyleBackColor = True
        '
        'chkFakeInterlaced
        '
        Me.chkFakeInterlaced.AutoSize = True
        Me.TableLayoutPanel10.SetColumnSpan(Me.chkFakeInterlaced, 3)
        Me.chkFakeInterlaced.Location = New System.Drawing.Point(6, 30)
        Me.chkFakeInterlaced.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkFakeInterlaced.Name = "chkFakeInterlaced"
        Me.chkFakeInterlaced.Size = New System.Drawing.Size(298, 17)
        Me.chkFakeInterlaced.TabIndex = 181
        Me.chkFakeInterlaced.Text = "Fake Interlaced (Required for BluRay-compatible output)"
        Me.tt.SetToolTip(Me.chkFakeInterlaced, "Flag stream as interlaced but encode progressive." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Makes it possible to encod" & _
                "e 25p and 30p Blu-Ray" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "streams. Ignored in interlaced mode.")
        Me.chkFakeInterlaced.UseVisualStyleBackColor = True
        '
        'cmbFieldOrder
        '
        Me.cmbFieldOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFieldOrder.Enabled = False
        Me.cmbFieldOrder.FormattingEnabled = True
        Me.cmbFieldOrder.Items.AddRange(New Object() {"Top Field First", "Bottom Field First"})
        Me.cmbFieldOrder.Location = New System.Drawing.Point(210, 3)
        Me.cmbFieldOrder.Name = "cmbFieldOrder"
        Me.cmbFieldOrder.Size = New System.Drawing.Size(121, 21)
        Me.cmbFieldOrder.TabIndex = 181
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.FlowLayoutPanel9)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(397, 469)
        Me.TabPage1.TabIndex = 7
        Me.TabPage1.Text = "BFrames"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel9
        '
        Me.FlowLayoutPanel9.Controls.Add(Me.grpBFrames)
        Me.FlowLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel9.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel9.Name = "FlowLayoutPanel9"
        Me.FlowLayoutPanel9.Size = New System.Drawing.Size(391, 463)
        Me.FlowLayoutPanel9.TabIndex = 0
        '
        'grpBFrames
        '
        Me.grpBFrames.Controls.Add(Me.TableLayoutPanel8)
        Me.grpBFrames.Location = New System.Drawing.Point(3, 3)
        Me.grpBFrames.Name = "grpBFrames"
        Me.grpBFrames.Size = New System.Drawing.Size(376, 240)
        Me.grpBFrames.TabIndex = 103
        Me.grpBFrames.TabStop = False
        Me.grpBFrames.Text = "B-Frames"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 3
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.Controls.Add(Me.chkOpenGOP, 0, 9)
        Me.TableLayoutPanel8.Controls.Add(Me.Label4, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Label7, 0, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbBAdaptive, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.numBFrameMax, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.numBFrameBias, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.lblDirectMV, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbBFramePredictionMode, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.lblBFrames, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblBBias, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbBPyramid, 1, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.chkBFrames, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.chkWeightB, 0, 8)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 10
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(361, 216)
        Me.TableLayoutPanel8.TabIndex = 133
        '
        'chkOpenGOP
        '
        Me.chkOpenGOP.AutoSize = True
        Me.chkOpenGOP.Checked = True
        Me.chkOpenGOP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpenGOP.Location = New System.Drawing.Point(6, 190)
        Me.chkOpenGOP.Margin = New System.Windows.Forms.Padding(6, 3, 3, 6)
        Me.chkOpenGOP.Name = "chkOpenGOP"
        Me.chkOpenGOP.Size = New System.Drawing.Size(73, 17)
        Me.chkOpenGOP.TabIndex = 170
        Me.chkOpenGOP.Text = "OpenGOP"
        Me.chkOpenGOP.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 111)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 13)
        Me.Label4.TabIndex = 104
        Me.Label4.Text = "Adaptive Decision:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 138)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 105
        Me.Label7.Text = "B-Pyramid"
        '
        'cmbBAdaptive
        '
        Me.cmbBAdaptive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBAdaptive.FormattingEnabled = True
        Me.cmbBAdaptive.Items.AddRange(New Object() {"None", "Fast", "Optimal"})
        Me.cmbBAdaptive.Location = New System.Drawing.Point(134, 110)
        Me.cmbBAdaptive.MaxDropDownItems = 20
        Me.cmbBAdaptive.Name = "cmbBAdaptive"
        Me.cmbBAdaptive.Size = New System.Drawing.Size(80, 21)
        Me.cmbBAdaptive.TabIndex = 168
        '
        'numBFrameMax
        '
        Me.numBFrameMax.Location = New System.Drawing.Point(134, 29)
        Me.numBFrameMax.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numBFrameMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBFrameMax.Name = "numBFrameMax"
        Me.numBFrameMax.Size = New System.Drawing.Size(80, 21)
        Me.numBFrameMax.TabIndex = 166
        Me.numBFrameMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBFrameMax.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'numBFrameBias
        '
        Me.numBFrameBias.Location = New System.Drawing.Point(134, 56)
        Me.numBFrameBias.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numBFrameBias.Name = "numBFrameBias"
        Me.numBFrameBias.Size = New System.Drawing.Size(80, 21)
        Me.numBFrameBias.TabIndex = 167
        Me.numBFrameBias.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDirectMV
        '
        Me.lblDirectMV.AutoSize = True
        Me.lblDirectMV.Location = New System.Drawing.Point(3, 84)
        Me.lblDirectMV.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblDirectMV.Name = "lblDirectMV"
        Me.lblDirectMV.Size = New System.Drawing.Size(118, 13)
        Me.lblDirectMV.TabIndex = 134
        Me.lblDirectMV.Text = "Direct Prediction Mode:"
        Me.tt.SetToolTip(Me.lblDirectMV, resources.GetString("lblDirectMV.ToolTip"))
        '
        'cmbBFramePredictionMode
        '
        Me.cmbBFramePredictionMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBFramePredictionMode.FormattingEnabled = True
        Me.cmbBFramePredictionMode.Items.AddRange(New Object() {"None", "Spatial", "Temporal", "Auto"})
        Me.cmbBFramePredictionMode.Location = New System.Drawing.Point(134, 83)
        Me.cmbBFramePredictionMode.MaxDropDownItems = 20
        Me.cmbBFramePredictionMode.Name = "cmbBFramePredictionMode"
        Me.cmbBFramePredictionMode.Size = New System.Drawing.Size(80, 21)
        Me.cmbBFramePredictionMode.TabIndex = 129
        '
        'lblBFrames
        '
        Me.lblBFrames.AutoSize = True
        Me.lblBFrames.Location = New System.Drawing.Point(3, 30)
        Me.lblBFrames.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblBFrames.Name = "lblBFrames"
        Me.lblBFrames.Size = New System.Drawing.Size(94, 13)
        Me.lblBFrames.TabIndex = 123
        Me.lblBFrames.Text = "Max Consequtive:"
        Me.tt.SetToolTip(Me.lblBFrames, "Maximum number of consecutive B-frames between I- and P-frames")
        '
        'lblBBias
        '
        Me.lblBBias.AutoSize = True
        Me.lblBBias.Location = New System.Drawing.Point(3, 57)
        Me.lblBBias.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblBBias.Name = "lblBBias"
        Me.lblBBias.Size = New System.Drawing.Size(89, 13)
        Me.lblBBias.TabIndex = 135
        Me.lblBBias.Text = "Bias / Sensitivity:"
        Me.tt.SetToolTip(Me.lblBBias, "Higher value results in more B-Frames." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ran" & _
                "ge: -100 to +100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Recommended default: 0")
        '
        'cmbBPyramid
        '
        Me.cmbBPyramid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBPyramid.FormattingEnabled = True
        Me.cmbBPyramid.Items.AddRange(New Object() {"None", "Strict", "Normal"})
        Me.cmbBPyramid.Location = New System.Drawing.Point(134, 137)
        Me.cmbBPyramid.MaxDropDownItems = 20
        Me.cmbBPyramid.Name = "cmbBPyramid"
        Me.cmbBPyramid.Size = New System.Drawing.Size(80, 21)
        Me.cmbBPyramid.TabIndex = 169
        '
        'chkBFrames
        '
        Me.chkBFrames.AutoSize = True
        Me.chkBFrames.Checked = True
        Me.chkBFrames.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBFrames.Location = New System.Drawing.Point(6, 3)
        Me.chkBFrames.Margin = New System.Windows.Forms.Padding(6, 3, 3, 6)
        Me.chkBFrames.Name = "chkBFrames"
        Me.chkBFrames.Size = New System.Drawing.Size(58, 17)
        Me.chkBFrames.TabIndex = 169
        Me.chkBFrames.Text = "Enable"
        Me.tt.SetToolTip(Me.chkBFrames, "Use B-Frames")
        Me.chkBFrames.UseVisualStyleBackColor = True
        '
        'chkWeightB
        '
        Me.chkWeightB.AutoSize = True
        Me.chkWeightB.Checked = True
        Me.chkWeightB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWeightB.Location = New System.Drawing.Point(6, 164)
        Me.chkWeightB.Margin = New System.Windows.Forms.Padding(6, 3, 3, 6)
        Me.chkWeightB.Name = "chkWeightB"
        Me.chkWeightB.Size = New System.Drawing.Size(122, 17)
        Me.chkWeightB.TabIndex = 130
        Me.chkWeightB.Text = "Weighted Prediction"
        Me.tt.SetToolTip(Me.chkWeightB, "Use weighted prediction in B-frames.")
        Me.chkWeightB.UseVisualStyleBackColor = True
        '
        'tabME
        '
        Me.tabME.Controls.Add(Me.FlowLayoutPanel7)
        Me.tabME.Location = New System.Drawing.Point(4, 22)
        Me.tabME.Name = "tabME"
        Me.tabME.Padding = New System.Windows.Forms.Padding(3)
        Me.tabME.Size = New System.Drawing.Size(397, 469)
        Me.tabME.TabIndex = 4
        Me.tabME.Text = "ME"
        Me.tabME.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel7
        '
        Me.FlowLayoutPanel7.Controls.Add(Me.GroupBox14)
        Me.FlowLayoutPanel7.Controls.Add(Me.grpMV)
        Me.FlowLayoutPanel7.Controls.Add(Me.grpPartitions)
        Me.FlowLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel7.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.FlowLayoutPanel7.Size = New System.Drawing.Size(391, 463)
        Me.FlowLayoutPanel7.TabIndex = 1
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox14.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(375, 85)
        Me.GroupBox14.TabIndex = 148
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Motion Estimation"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.lblME_method, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.numSubME, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblSubQ, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbMEMethod, 1, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(355, 60)
        Me.TableLayoutPanel4.TabIndex = 152
        '
        'lblME_method
        '
        Me.lblME_method.AutoSize = True
        Me.lblME_method.Location = New System.Drawing.Point(3, 4)
        Me.lblME_method.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblME_method.Name = "lblME_method"
        Me.lblME_method.Size = New System.Drawing.Size(47, 13)
        Me.lblME_method.TabIndex = 130
        Me.lblME_method.Text = "Method:"
        Me.tt.SetToolTip(Me.lblME_method, resources.GetString("lblME_method.ToolTip"))
        '
        'numSubME
        '
        Me.numSubME.Location = New System.Drawing.Point(110, 30)
        Me.numSubME.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numSubME.Name = "numSubME"
        Me.numSubME.Size = New System.Drawing.Size(80, 21)
        Me.numSubME.TabIndex = 172
        Me.numSubME.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSubME.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'lblSubQ
        '
        Me.lblSubQ.AutoSize = True
        Me.lblSubQ.Location = New System.Drawing.Point(3, 31)
        Me.lblSubQ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblSubQ.Name = "lblSubQ"
        Me.lblSubQ.Size = New System.Drawing.Size(101, 13)
        Me.lblSubQ.TabIndex = 133
        Me.lblSubQ.Text = "Subpel Refinement:"
        Me.tt.SetToolTip(Me.lblSubQ, "Adjust subpel refinement quality." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This parameter controls quality ve" & _
                "rsus speed tradeoffs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "involved in the motion estimation de" & _
                "cision process.")
        '
        'cmbMEMethod
        '
        Me.cmbMEMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMEMethod.FormattingEnabled = True
        Me.cmbMEMethod.Items.AddRange(New Object() {"Diamond Search", "Hexagonal Search", "Uneven Multi-Hexagonal Search", "Exhaustive Search", "Hadamard Exhaustive Search"})
        Me.cmbMEMethod.Location = New System.Drawing.Point(110, 3)
        Me.cmbMEMethod.MaxDropDownItems = 20
        Me.cmbMEMethod.Name = "cmbMEMethod"
        Me.cmbMEMethod.Size = New System.Drawing.Size(206, 21)
        Me.cmbMEMethod.TabIndex = 13
        '
        'grpMV
        '
        Me.grpMV.Controls.Add(Me.TableLayoutPanel16)
        Me.grpMV.Location = New System.Drawing.Point(3, 94)
        Me.grpMV.Name = "grpMV"
        Me.grpMV.Size = New System.Drawing.Size(375, 110)
        Me.grpMV.TabIndex = 149
        Me.grpMV.TabStop = False
        Me.grpMV.Text = "Motion Vectors"
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 2
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel16.Controls.Add(Me.numMVLength, 1, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.numMERange, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblMVLength, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.lblMVBuffer, 0, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.numMVBuffer, 1, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 3
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(355, 85)
        Me.TableLayoutPanel16.TabIndex = 0
        '
        'numMVLength
        '
        Me.numMVLength.Location = New System.Drawing.Point(180, 30)
        Me.numMVLength.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numMVLength.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.numMVLength.Name = "numMVLength"
        Me.numMVLength.Size = New System.Drawing.Size(80, 21)
        Me.numMVLength.TabIndex = 174
        Me.numMVLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numMVLength.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'numMERange
        '
        Me.numMERange.Location = New System.Drawing.Point(180, 3)
        Me.numMERange.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.numMERange.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numMERange.Name = "numMERange"
        Me.numMERange.Size = New System.Drawing.Size(80, 21)
        Me.numMERange.TabIndex = 171
        Me.numMERange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numMERange.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'lblMVLength
        '
        Me.lblMVLength.AutoSize = True
        Me.lblMVLength.Location = New System.Drawing.Point(3, 31)
        Me.lblMVLength.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblMVLength.Name = "lblMVLength"
        Me.lblMVLength.Size = New System.Drawing.Size(108, 13)
        Me.lblMVLength.TabIndex = 180
        Me.lblMVLength.Text = "Maximum MV Length:"
        '
        'lblMVBuffer
        '
        Me.lblMVBuffer.AutoSize = True
        Me.lblMVBuffer.Location = New System.Drawing.Point(3, 58)
        Me.lblMVBuffer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblMVBuffer.Name = "lblMVBuffer"
        Me.lblMVBuffer.Size = New System.Drawing.Size(171, 13)
        Me.lblMVBuffer.TabIndex = 181
        Me.lblMVBuffer.Text = "Minimum Buffer Between Threads:"
        '
        'numMVBuffer
        '
        Me.numMVBuffer.Location = New System.Drawing.Point(180, 57)
        Me.numMVBuffer.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numMVBuffer.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.numMVBuffer.Name = "numMVBuffer"
        Me.numMVBuffer.Size = New System.Drawing.Size(80, 21)
        Me.numMVBuffer.TabIndex = 175
        Me.numMVBuffer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numMVBuffer.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 4)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(142, 13)
        Me.Label6.TabIndex = 176
        Me.Label6.Text = "Maximum MV Search Range:"
        Me.tt.SetToolTip(Me.Label6, "Search radius of Exhaustive or Multi-Hexagon motion search.")
        '
        'grpPartitions
        '
        Me.grpPartitions.Controls.Add(Me.FlowLayoutPanel3)
        Me.grpPartitions.Location = New System.Drawing.Point(3, 210)
        Me.grpPartitions.Name = "grpPartitions"
        Me.grpPartitions.Size = New System.Drawing.Size(375, 182)
        Me.grpPartitions.TabIndex = 104
        Me.grpPartitions.TabStop = False
        Me.grpPartitions.Text = "Partitions"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.chk8x8dct)
        Me.FlowLayoutPanel3.Controls.Add(Me.chk8x8b)
        Me.FlowLayoutPanel3.Controls.Add(Me.chk8x8p)
        Me.FlowLayoutPanel3.Controls.Add(Me.chk4x4p)
        Me.FlowLayoutPanel3.Controls.Add(Me.chk8x8i)
        Me.FlowLayoutPanel3.Controls.Add(Me.chk4x4i)
        Me.FlowLayoutPanel3.Controls.Add(Me.chkPartitionsAll)
        Me.FlowLayoutPanel3.Controls.Add(Me.chkPartitionsNone)
        Me.FlowLayoutPanel3.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(5, 20)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(279, 156)
        Me.FlowLayoutPanel3.TabIndex = 134
        '
        'chk8x8dct
        '
        Me.chk8x8dct.AutoSize = True
        Me.chk8x8dct.Checked = True
        Me.chk8x8dct.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk8x8dct.Location = New System.Drawing.Point(6, 0)
        Me.chk8x8dct.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chk8x8dct.Name = "chk8x8dct"
        Me.chk8x8dct.Size = New System.Drawing.Size(113, 17)
        Me.chk8x8dct.TabIndex = 116
        Me.chk8x8dct.Text = "Adaptive 8x8 DCT"
        Me.tt.SetToolTip(Me.chk8x8dct, "Enables the intelligent adaptive use of 8x8 transforms in I-frames.")
        Me.chk8x8dct.UseVisualStyleBackColor = True
        '
        'chk8x8b
        '
        Me.chk8x8b.AutoSize = True
        Me.chk8x8b.Checked = True
        Me.chk8x8b.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk8x8b.Location = New System.Drawing.Point(6, 17)
        Me.chk8x8b.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chk8x8b.Name = "chk8x8b"
        Me.chk8x8b.Size = New System.Drawing.Size(201, 17)
        Me.chk8x8b.TabIndex = 117
        Me.chk8x8b.Text = "8x8, 8x16 and 16x8 B-Frame search"
        Me.chk8x8b.UseVisualStyleBackColor = True
        '
        'chk8x8p
        '
        Me.chk8x8p.AutoSize = True
        Me.chk8x8p.Checked = True
        Me.chk8x8p.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk8x8p.Location = New System.Drawing.Point(6, 34)
        Me.chk8x8p.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chk8x8p.Name = "chk8x8p"
        Me.chk8x8p.Size = New System.Drawing.Size(201, 17)
        Me.chk8x8p.TabIndex = 116
        Me.chk8x8p.Text = "8x8, 8x16 and 16x8 P-Frame search"
        Me.chk8x8p.UseVisualStyleBackColor = True
        '
        'chk4x4p
        '
        Me.chk4x4p.AutoSize = True
        Me.chk4x4p.Location = New System.Drawing.Point(6, 51)
        Me.chk4x4p.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chk4x4p.Name = "chk4x4p"
        Me.chk4x4p.Size = New System.Drawing.Size(189, 17)
        Me.chk4x4p.TabIndex = 115
        Me.chk4x4p.Text = "4x4, 4x8 and 8x4 P-Frame search"
        Me.tt.SetToolTip(Me.chk4x4p, "Not very useful and has an extremely high ratio of speed cost to resulting qualit" & _
                "y gain")
        Me.chk4x4p.UseVisualStyleBackColor = True
        '
        'chk8x8i
        '
        Me.chk8x8i.AutoSize = True
        Me.chk8x8i.Checked = True
        Me.chk8x8i.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk8x8i.Location = New System.Drawing.Point(6, 68)
        Me.chk8x8i.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chk8x8i.Name = "chk8x8i"
        Me.chk8x8i.Size = New System.Drawing.Size(120, 17)
        Me.chk8x8i.TabIndex = 114
        Me.chk8x8i.Text = "8x8 I-Frame search"
        Me.chk8x8i.UseVisualStyleBackColor = True
        '
        'chk4x4i
        '
        Me.chk4x4i.AutoSize = True
        Me.chk4x4i.Checked = True
        Me.chk4x4i.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk4x4i.Location = New System.Drawing.Point(6, 85)
        Me.chk4x4i.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chk4x4i.Name = "chk4x4i"
        Me.chk4x4i.Size = New System.Drawing.Size(120, 17)
        Me.chk4x4i.TabIndex = 106
        Me.chk4x4i.Text = "4x4 I-Frame search"
        Me.chk4x4i.UseVisualStyleBackColor = True
        '
        'chkPartitionsAll
        '
        Me.chkPartitionsAll.AutoSize = True
        Me.chkPartitionsAll.Location = New System.Drawing.Point(6, 102)
        Me.chkPartitionsAll.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkPartitionsAll.Name = "chkPartitionsAll"
        Me.chkPartitionsAll.Size = New System.Drawing.Size(37, 17)
        Me.chkPartitionsAll.TabIndex = 118
        Me.chkPartitionsAll.Text = "All"
        Me.chkPartitionsAll.UseVisualStyleBackColor = True
        '
        'chkPartitionsNone
        '
        Me.chkPartitionsNone.AutoSize = True
        Me.chkPartitionsNone.Location = New System.Drawing.Point(6, 119)
        Me.chkPartitionsNone.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkPartitionsNone.Name = "chkPartitionsNone"
        Me.chkPartitionsNone.Size = New System.Drawing.Size(51, 17)
        Me.chkPartitionsNone.TabIndex = 119
        Me.chkPartitionsNone.Text = "None"
        Me.chkPartitionsNone.UseVisualStyleBackColor = True
        '
        'tabQP
        '
        Me.tabQP.Controls.Add(Me.FlowLayoutPanel2)
        Me.tabQP.Location = New System.Drawing.Point(4, 22)
        Me.tabQP.Name = "tabQP"
        Me.tabQP.Padding = New System.Windows.Forms.Padding(3)
        Me.tabQP.Size = New System.Drawing.Size(397, 469)
        Me.tabQP.TabIndex = 5
        Me.tabQP.Text = "Quantizers"
        Me.tabQP.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.grpQuantizers)
        Me.FlowLayoutPanel2.Controls.Add(Me.GroupBox11)
        Me.FlowLayoutPanel2.Controls.Add(Me.GroupBox15)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(391, 463)
        Me.FlowLayoutPanel2.TabIndex = 0
        '
        'grpQuantizers
        '
        Me.grpQuantizers.Controls.Add(Me.TableLayoutPanel15)
        Me.grpQuantizers.Location = New System.Drawing.Point(3, 3)
        Me.grpQuantizers.Name = "grpQuantizers"
        Me.grpQuantizers.Size = New System.Drawing.Size(380, 110)
        Me.grpQuantizers.TabIndex = 154
        Me.grpQuantizers.TabStop = False
        Me.grpQuantizers.Text = "Quantizers"
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 4
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel15.Controls.Add(Me.numChromaOffset, 1, 4)
        Me.TableLayoutPanel15.Controls.Add(Me.numIPRatio, 1, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Label18, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.lblChromaOffset, 0, 4)
        Me.TableLayoutPanel15.Controls.Add(Me.numQMin, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.numQMax, 2, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.numQDelta, 3, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label27, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.numPBRatio, 2, 1)
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 6
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(369, 85)
        Me.TableLayoutPanel15.TabIndex = 133
        '
        'numChromaOffset
        '
        Me.numChromaOffset.Location = New System.Drawing.Point(95, 57)
        Me.numChromaOffset.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.numChromaOffset.Minimum = New Decimal(New Integer() {12, 0, 0, -2147483648})
        Me.numChromaOffset.Name = "numChromaOffset"
        Me.numChromaOffset.Size = New System.Drawing.Size(80, 21)
        Me.numChromaOffset.TabIndex = 169
        Me.numChromaOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numIPRatio
        '
        Me.numIPRatio.DecimalPlaces = 2
        Me.numIPRatio.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numIPRatio.Location = New System.Drawing.Point(95, 30)
        Me.numIPRatio.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numIPRatio.Minimum = New Decimal(New Integer() {31, 0, 0, -2147483648})
        Me.numIPRatio.Name = "numIPRatio"
        Me.numIPRatio.Size = New System.Drawing.Size(80, 21)
        Me.numIPRatio.TabIndex = 149
        Me.numIPRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numIPRatio, "Balances bitrate between I-frames and P-frames." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Increasing the ratio will in" & _
                "crease quality of I-frames" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and lower the quality of P-fram" & _
                "es.")
        Me.numIPRatio.Value = New Decimal(New Integer() {14, 0, 0, 65536})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 4)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 13)
        Me.Label18.TabIndex = 131
        Me.Label18.Text = "Min/Max/Delta:"
        '
        'lblChromaOffset
        '
        Me.lblChromaOffset.AutoSize = True
        Me.lblChromaOffset.Location = New System.Drawing.Point(3, 58)
        Me.lblChromaOffset.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblChromaOffset.Name = "lblChromaOffset"
        Me.lblChromaOffset.Size = New System.Drawing.Size(80, 13)
        Me.lblChromaOffset.TabIndex = 143
        Me.lblChromaOffset.Text = "Chroma offset:"
        Me.tt.SetToolTip(Me.lblChromaOffset, "Use a different quantizer for chroma as compared to luma")
        '
        'numQMin
        '
        Me.numQMin.Location = New System.Drawing.Point(95, 3)
        Me.numQMin.Maximum = New Decimal(New Integer() {51, 0, 0, 0})
        Me.numQMin.Name = "numQMin"
        Me.numQMin.Size = New System.Drawing.Size(80, 21)
        Me.numQMin.TabIndex = 167
        Me.numQMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numQMin, resources.GetString("numQMin.ToolTip"))
        Me.numQMin.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'numQMax
        '
        Me.numQMax.Location = New System.Drawing.Point(181, 3)
        Me.numQMax.Maximum = New Decimal(New Integer() {51, 0, 0, 0})
        Me.numQMax.Name = "numQMax"
        Me.numQMax.Size = New System.Drawing.Size(80, 21)
        Me.numQMax.TabIndex = 169
        Me.numQMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numQMax, "The maximum quantizer that will be used for encoding a frame." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Chan" & _
                "ging this value is not recommended.")
        Me.numQMax.Value = New Decimal(New Integer() {51, 0, 0, 0})
        '
        'numQDelta
        '
        Me.numQDelta.Location = New System.Drawing.Point(267, 3)
        Me.numQDelta.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numQDelta.Name = "numQDelta"
        Me.numQDelta.Size = New System.Drawing.Size(80, 21)
        Me.numQDelta.TabIndex = 170
        Me.numQDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numQDelta, resources.GetString("numQDelta.ToolTip"))
        Me.numQDelta.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 31)
        Me.Label27.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(86, 13)
        Me.Label27.TabIndex = 137
        Me.Label27.Text = "Ratios (I:P/P:B):"
        '
        'numPBRatio
        '
        Me.numPBRatio.DecimalPlaces = 2
        Me.numPBRatio.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numPBRatio.Location = New System.Drawing.Point(181, 30)
        Me.numPBRatio.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numPBRatio.Minimum = New Decimal(New Integer() {31, 0, 0, -2147483648})
        Me.numPBRatio.Name = "numPBRatio"
        Me.numPBRatio.Size = New System.Drawing.Size(80, 21)
        Me.numPBRatio.TabIndex = 151
        Me.numPBRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numPBRatio, "Balances bitrate between P-frames and B-frames." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Increasing the ratio will in" & _
                "crease quality of P-frames" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and lower the quality of B-fram" & _
                "es.")
        Me.numPBRatio.Value = New Decimal(New Integer() {13, 0, 0, 65536})
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.TableLayoutPanel18)
        Me.GroupBox11.Location = New System.Drawing.Point(3, 119)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(380, 85)
        Me.GroupBox11.TabIndex = 151
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Luma Quantization Deadzone Size"
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 2
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel18.Controls.Add(Me.Label29, 0, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.numDeadzoneIntra, 1, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.Label30, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.numDeadzoneInter, 1, 0)
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 3
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(369, 60)
        Me.TableLayoutPanel18.TabIndex = 0
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(3, 31)
        Me.Label29.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(63, 13)
        Me.Label29.TabIndex = 173
        Me.Label29.Text = "Intra Luma:"
        Me.tt.SetToolTip(Me.Label29, resources.GetString("Label29.ToolTip"))
        '
        'numDeadzoneIntra
        '
        Me.numDeadzoneIntra.Location = New System.Drawing.Point(72, 30)
        Me.numDeadzoneIntra.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.numDeadzoneIntra.Name = "numDeadzoneIntra"
        Me.numDeadzoneIntra.Size = New System.Drawing.Size(80, 21)
        Me.numDeadzoneIntra.TabIndex = 172
        Me.numDeadzoneIntra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDeadzoneIntra.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 4)
        Me.Label30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(63, 13)
        Me.Label30.TabIndex = 171
        Me.Label30.Text = "Inter Luma:"
        Me.tt.SetToolTip(Me.Label30, resources.GetString("Label30.ToolTip"))
        '
        'numDeadzoneInter
        '
        Me.numDeadzoneInter.Location = New System.Drawing.Point(72, 3)
        Me.numDeadzoneInter.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.numDeadzoneInter.Name = "numDeadzoneInter"
        Me.numDeadzoneInter.Size = New System.Drawing.Size(80, 21)
        Me.numDeadzoneInter.TabIndex = 170
        Me.numDeadzoneInter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDeadzoneInter.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox15.Location = New System.Drawing.Point(3, 210)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(380, 175)
        Me.GroupBox15.TabIndex = 152
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Analysis"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.chkWeightP, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkDCTDecimate, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.chkChromaME, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkTrellis, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbWeightP, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkFastPSkip, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkMixedReferences, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbTrellis, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(369, 145)
        Me.TableLayoutPanel1.TabIndex = 182
        '
        'chkWeightP
        '
        Me.chkWeightP.AutoSize = True
        Me.chkWeightP.Checked = True
        Me.chkWeightP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWeightP.Location = New System.Drawing.Point(6, 29)
        Me.chkWeightP.Margin = New System.Windows.Forms.Padding(6, 4, 3, 0)
        Me.chkWeightP.Name = "chkWeightP"
        Me.chkWeightP.Size = New System.Drawing.Size(187, 17)
        Me.chkWeightP.TabIndex = 183
        Me.chkWeightP.Text = "Weighted Prediction for P-Frames"
        Me.tt.SetToolTip(Me.chkWeightP, "Improves P-Frame compression at the cost of encoding speed." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Higher mod" & _
                "es are slower.")
        Me.chkWeightP.UseVisualStyleBackColor = True
        '
        'chkDCTDecimate
        '
        Me.chkDCTDecimate.AutoSize = True
        Me.chkDCTDecimate.Checked = True
        Me.chkDCTDecimate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkDCTDecimate, 2)
        Me.chkDCTDecimate.Location = New System.Drawing.Point(6, 117)
        Me.chkDCTDecimate.Margin = New System.Windows.Forms.Padding(6, 4, 3, 0)
        Me.chkDCTDecimate.Name = "chkDCTDecimate"
        Me.chkDCTDecimate.Size = New System.Drawing.Size(174, 17)
        Me.chkDCTDecimate.TabIndex = 174
        Me.chkDCTDecimate.Text = "DCT Decimatation on P-Frames"
        Me.tt.SetToolTip(Me.chkDCTDecimate, resources.GetString("chkDCTDecimate.ToolTip"))
        Me.chkDCTDecimate.UseVisualStyleBackColor = True
        '
        'chkChromaME
        '
        Me.chkChromaME.AutoSize = True
        Me.chkChromaME.Checked = True
        Me.chkChromaME.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkChromaME, 2)
        Me.chkChromaME.Location = New System.Drawing.Point(6, 54)
        Me.chkChromaME.Margin = New System.Windows.Forms.Padding(6, 4, 3, 0)
        Me.chkChromaME.Name = "chkChromaME"
        Me.chkChromaME.Size = New System.Drawing.Size(150, 17)
        Me.chkChromaME.TabIndex = 134
        Me.chkChromaME.Text = "Chroma Motion Estimation"
        Me.tt.SetToolTip(Me.chkChromaME, "Use color information also for motion estimation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Requires subq > 4.")
        Me.chkChromaME.UseVisualStyleBackColor = True
        '
        'chkTrellis
        '
        Me.chkTrellis.AutoSize = True
        Me.chkTrellis.Checked = True
        Me.chkTrellis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrellis.Location = New System.Drawing.Point(6, 4)
        Me.chkTrellis.Margin = New System.Windows.Forms.Padding(6, 4, 3, 0)
        Me.chkTrellis.Name = "chkTrellis"
        Me.chkTrellis.Size = New System.Drawing.Size(121, 17)
        Me.chkTrellis.TabIndex = 181
        Me.chkTrellis.Text = "Trellis Quantization:"
        Me.tt.SetToolTip(Me.chkTrellis, "Improves compression efficiency" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Requires CABAC")
        Me.chkTrellis.UseVisualStyleBackColor = True
        '
        'cmbWeightP
        '
        Me.cmbWeightP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeightP.FormattingEnabled = True
        Me.cmbWeightP.Items.AddRange(New Object() {"Blind offset", "Smart analysis"})
        Me.cmbWeightP.Location = New System.Drawing.Point(199, 27)
        Me.cmbWeightP.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbWeightP.MaxDropDownItems = 25
        Me.cmbWeightP.Name = "cmbWeightP"
        Me.cmbWeightP.Size = New System.Drawing.Size(141, 21)
        Me.cmbWeightP.TabIndex = 182
        '
        'chkFastPSkip
        '
        Me.chkFastPSkip.AutoSize = True
        Me.chkFastPSkip.Checked = True
        Me.chkFastPSkip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkFastPSkip, 2)
        Me.chkFastPSkip.Location = New System.Drawing.Point(6, 96)
        Me.chkFastPSkip.Margin = New System.Windows.Forms.Padding(6, 4, 3, 0)
        Me.chkFastPSkip.Name = "chkFastPSkip"
        Me.chkFastPSkip.Size = New System.Drawing.Size(184, 17)
        Me.chkFastPSkip.TabIndex = 159
        Me.chkFastPSkip.Text = "Early Skip Detection on P-Frames"
        Me.tt.SetToolTip(Me.chkFastPSkip, "Early skip detection in P-frames." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This usually improves speed at no cost," & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "but it can sometimes produce artifacts" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in areas with n" & _
                "o details, like sky.")
        Me.chkFastPSkip.UseVisualStyleBackColor = True
        '
        'chkMixedReferences
        '
        Me.chkMixedReferences.AutoSize = True
        Me.chkMixedReferences.Checked = True
        Me.chkMixedReferences.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkMixedReferences, 2)
        Me.chkMixedReferences.Location = New System.Drawing.Point(6, 75)
        Me.chkMixedReferences.Margin = New System.Windows.Forms.Padding(6, 4, 3, 0)
        Me.chkMixedReferences.Name = "chkMixedReferences"
        Me.chkMixedReferences.Size = New System.Drawing.Size(112, 17)
        Me.chkMixedReferences.TabIndex = 158
        Me.chkMixedReferences.Text = "Mixed References"
        Me.tt.SetToolTip(Me.chkMixedReferences, "Mixed refs will select refs on a per-8x8 partition, rather than per-macroblock b" & _
                "asis." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This improves quality when using mult" & _
                "iple reference frames, albeit at some speed cost.")
        Me.chkMixedReferences.UseVisualStyleBackColor = True
        '
        'cmbTrellis
        '
        Me.cmbTrellis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrellis.FormattingEnabled = True
        Me.cmbTrellis.Items.AddRange(New Object() {"Final MB Only", "Always On"})
        Me.cmbTrellis.Location = New System.Drawing.Point(199, 2)
        Me.cmbTrellis.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbTrellis.MaxDropDownItems = 25
        Me.cmbTrellis.Name = "cmbTrellis"
        Me.cmbTrellis.Size = New System.Drawing.Size(141, 21)
        Me.cmbTrellis.TabIndex = 171
        '
        'tabMisc
        '
        Me.tabMisc.Controls.Add(Me.FlowLayoutPanel6)
        Me.tabMisc.Location = New System.Drawing.Point(4, 22)
        Me.tabMisc.Name = "tabMisc"
        Me.tabMisc.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMisc.Size = New System.Drawing.Size(397, 469)
        Me.tabMisc.TabIndex = 3
        Me.tabMisc.Text = "Advanced"
        Me.tabMisc.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.Controls.Add(Me.grpPsy)
        Me.FlowLayoutPanel6.Controls.Add(Me.grpAQ)
        Me.FlowLayoutPanel6.Controls.Add(Me.grpMatrix)
        Me.FlowLayoutPanel6.Controls.Add(Me.GroupBox1)
        Me.FlowLayoutPanel6.Controls.Add(Me.grpZones)
        Me.FlowLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel6.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(391, 463)
        Me.FlowLayoutPanel6.TabIndex = 133
        '
        'grpPsy
        '
        Me.grpPsy.Controls.Add(Me.TableLayoutPanel13)
        Me.grpPsy.Location = New System.Drawing.Point(3, 3)
        Me.grpPsy.Name = "grpPsy"
        Me.grpPsy.Size = New System.Drawing.Size(373, 55)
        Me.grpPsy.TabIndex = 152
        Me.grpPsy.TabStop = False
        Me.grpPsy.Text = "Psychovisual Optimization"
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 3
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.numPsyRD, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.numPsyTrellis, 2, 0)
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 2
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(336, 30)
        Me.TableLayoutPanel13.TabIndex = 1
        '
        'numPsyRD
        '
        Me.numPsyRD.DecimalPlaces = 1
        Me.numPsyRD.Location = New System.Drawing.Point(113, 3)
        Me.numPsyRD.Maximum = New Decimal(New Integer() {100, 0, 0, 65536})
        Me.numPsyRD.Name = "numPsyRD"
        Me.numPsyRD.Size = New System.Drawing.Size(80, 21)
        Me.numPsyRD.TabIndex = 170
        Me.numPsyRD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numPsyRD.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 4)
        Me.Label20.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(104, 13)
        Me.Label20.TabIndex = 171
        Me.Label20.Text = "Psy-RD / Psy-Trellis:"
        Me.tt.SetToolTip(Me.Label20, "Requires subq>=6")
        '
        'numPsyTrellis
        '
        Me.numPsyTrellis.DecimalPlaces = 1
        Me.numPsyTrellis.Location = New System.Drawing.Point(199, 3)
        Me.numPsyTrellis.Maximum = New Decimal(New Integer() {100, 0, 0, 65536})
        Me.numPsyTrellis.Name = "numPsyTrellis"
        Me.numPsyTrellis.Size = New System.Drawing.Size(80, 21)
        Me.numPsyTrellis.TabIndex = 172
        Me.numPsyTrellis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpAQ
        '
        Me.grpAQ.Controls.Add(Me.TableLayoutPanel11)
        Me.grpAQ.Location = New System.Drawing.Point(3, 64)
        Me.grpAQ.Name = "grpAQ"
        Me.grpAQ.Size = New System.Drawing.Size(373, 85)
        Me.grpAQ.TabIndex = 153
        Me.grpAQ.TabStop = False
        Me.grpAQ.Text = "Adaptive Quantization"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 3
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Label22, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.numAQStrength, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label21, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.cmbAQMode, 1, 0)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 3
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(361, 60)
        Me.TableLayoutPanel11.TabIndex = 0
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 4)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 13)
        Me.Label22.TabIndex = 171
        Me.Label22.Text = "Mode:"
        Me.tt.SetToolTip(Me.Label22, "Defines how adaptive quantization (AQ) distributes bits:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0 = Disabled" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 " & _
                "= Avoid moving bits between frames." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 = Move bits between frames")
        '
        'numAQStrength
        '
        Me.numAQStrength.DecimalPlaces = 1
        Me.numAQStrength.Location = New System.Drawing.Point(62, 30)
        Me.numAQStrength.Maximum = New Decimal(New Integer() {100, 0, 0, 65536})
        Me.numAQStrength.Name = "numAQStrength"
        Me.numAQStrength.Size = New System.Drawing.Size(80, 21)
        Me.numAQStrength.TabIndex = 172
        Me.numAQStrength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numAQStrength.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 31)
        Me.Label21.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 173
        Me.Label21.Text = "Strength:"
        Me.tt.SetToolTip(Me.Label21, resources.GetString("Label21.ToolTip"))
        '
        'cmbAQMode
        '
        Me.cmbAQMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAQMode.FormattingEnabled = True
        Me.cmbAQMode.Items.AddRange(New Object() {"Disabled", "Variance AQ", "Variance-Hadamard AQ"})
        Me.cmbAQMode.Location = New System.Drawing.Point(62, 3)
        Me.cmbAQMode.MaxDropDownItems = 20
        Me.cmbAQMode.Name = "cmbAQMode"
        Me.cmbAQMode.Size = New System.Drawing.Size(140, 21)
        Me.cmbAQMode.TabIndex = 179
        '
        'grpMatrix
        '
        Me.grpMatrix.Controls.Add(Me.cmdMatrixBrowse)
        Me.grpMatrix.Controls.Add(Me.txtMatrix)
        Me.grpMatrix.Location = New System.Drawing.Point(3, 155)
        Me.grpMatrix.Name = "grpMatrix"
        Me.grpMatrix.Size = New System.Drawing.Size(373, 60)
        Me.grpMatrix.TabIndex = 153
        Me.grpMatrix.TabStop = False
        Me.grpMatrix.Text = "Quantization Matrix"
        '
        'cmdMatrixBrowse
        '
        Me.cmdMatrixBrowse.ContextMenuStrip = Me.cmsMatrix
        Me.cmdMatrixBrowse.Location = New System.Drawing.Point(284, 21)
        Me.cmdMatrixBrowse.Name = "cmdMatrixBrowse"
        Me.cmdMatrixBrowse.Size = New System.Drawing.Size(79, 25)
        Me.cmdMatrixBrowse.TabIndex = 179
        Me.cmdMatrixBrowse.Text = "Select"
        Me.cmdMatrixBrowse.UseVisualStyleBackColor = True
        '
        'cmsMatrix
        '
        Me.cmsMatrix.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miMatrixFlat, Me.miMatrixJVT, Me.ToolStripSeparator2, Me.miMatrixCustom})
        Me.cmsMatrix.Name = "cmsMatrix"
        Me.cmsMatrix.Size = New System.Drawing.Size(129, 76)
        '
        'miMatrixFlat
        '
        Me.miMatrixFlat.Name = "miMatrixFlat"
        Me.miMatrixFlat.Size = New System.Drawing.Size(128, 22)
        Me.miMatrixFlat.Tag = "Flat"
        Me.miMatrixFlat.Text = "Flat"
        '
        'miMatrixJVT
        '
        Me.miMatrixJVT.Name = "miMatrixJVT"
        Me.miMatrixJVT.Size = New System.Drawing.Size(128, 22)
        Me.miMatrixJVT.Tag = "JVT"
        Me.miMatrixJVT.Text = "JVT"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(125, 6)
        '
        'miMatrixCustom
        '
        Me.miMatrixCustom.Name = "miMatrixCustom"
        Me.miMatrixCustom.Size = New System.Drawing.Size(128, 22)
        Me.miMatrixCustom.Tag = "Custom"
        Me.miMatrixCustom.Text = "Load file..."
        '
        'txtMatrix
        '
        Me.txtMatrix.Location = New System.Drawing.Point(11, 24)
        Me.txtMatrix.Name = "txtMatrix"
        Me.txtMatrix.ReadOnly = True
        Me.txtMatrix.Size = New System.Drawing.Size(267, 21)
        Me.txtMatrix.TabIndex = 178
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel8)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 221)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(373, 50)
        Me.GroupBox1.TabIndex = 154
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Calculations"
        '
        'FlowLayoutPanel8
        '
        Me.FlowLayoutPanel8.Controls.Add(Me.chkPSNR)
        Me.FlowLayoutPanel8.Controls.Add(Me.chkSSIM)
        Me.FlowLayoutPanel8.Location = New System.Drawing.Point(5, 20)
        Me.FlowLayoutPanel8.Name = "FlowLayoutPanel8"
        Me.FlowLayoutPanel8.Size = New System.Drawing.Size(358, 25)
        Me.FlowLayoutPanel8.TabIndex = 0
        '
        'chkPSNR
        '
        Me.chkPSNR.AutoSize = True
        Me.chkPSNR.Location = New System.Drawing.Point(6, 3)
        Me.chkPSNR.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkPSNR.Name = "chkPSNR"
        Me.chkPSNR.Size = New System.Drawing.Size(52, 17)
        Me.chkPSNR.TabIndex = 0
        Me.chkPSNR.Text = "PSNR"
        Me.tt.SetToolTip(Me.chkPSNR, "Calculates PSNR value for encoded video." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This value is a measure of v" & _
                "ideo quality." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "After the file has been encoded," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "lo" & _
                "ok in the encoder log to see the PSNR value.")
        Me.chkPSNR.UseVisualStyleBackColor = True
        '
        'chkSSIM
        '
        Me.chkSSIM.AutoSize = True
        Me.chkSSIM.Location = New System.Drawing.Point(64, 3)
        Me.chkSSIM.Name = "chkSSIM"
        Me.chkSSIM.Size = New System.Drawing.Size(50, 17)
        Me.chkSSIM.TabIndex = 1
        Me.chkSSIM.Text = "SSIM"
        Me.tt.SetToolTip(Me.chkSSIM, resources.GetString("chkSSIM.ToolTip"))
        Me.chkSSIM.UseVisualStyleBackColor = True
        '
        'grpZones
        '
        Me.grpZones.Controls.Add(Me.cmdZonesClear)
        Me.grpZones.Controls.Add(Me.cmdZoneAdd)
        Me.grpZones.Controls.Add(Me.txtZones)
        Me.grpZones.Location = New System.Drawing.Point(3, 277)
        Me.grpZones.Name = "grpZones"
        Me.grpZones.Size = New System.Drawing.Size(373, 164)
        Me.grpZones.TabIndex = 155
        Me.grpZones.TabStop = False
        Me.grpZones.Text = "Zones"
        '
        'cmdZonesClear
        '
        Me.cmdZonesClear.Location = New System.Drawing.Point(112, 124)
        Me.cmdZonesClear.Name = "cmdZonesClear"
        Me.cmdZonesClear.Size = New System.Drawing.Size(95, 30)
        Me.cmdZonesClear.TabIndex = 176
        Me.cmdZonesClear.Text = "Clear"
        Me.cmdZonesClear.UseVisualStyleBackColor = True
        '
        'cmdZoneAdd
        '
        Me.cmdZoneAdd.Location = New System.Drawing.Point(11, 124)
        Me.cmdZoneAdd.Name = "cmdZoneAdd"
        Me.cmdZoneAdd.Size = New System.Drawing.Size(95, 30)
        Me.cmdZoneAdd.TabIndex = 175
        Me.cmdZoneAdd.Text = "Add"
        Me.cmdZoneAdd.UseVisualStyleBackColor = True
        '
        'txtZones
        '
        Me.txtZones.Location = New System.Drawing.Point(11, 22)
        Me.txtZones.Multiline = True
        Me.txtZones.Name = "txtZones"
        Me.txtZones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtZones.Size = New System.Drawing.Size(352, 96)
        Me.txtZones.TabIndex = 4
        '
        'imgInfo
        '
        Me.imgInfo.Image = My.Resources.Resources.Info
        Me.imgInfo.Location = New System.Drawing.Point(515, 408)
        Me.imgInfo.Name = "imgInfo"
        Me.imgInfo.Size = New System.Drawing.Size(34, 37)
        Me.imgInfo.TabIndex = 179
        Me.imgInfo.TabStop = False
        Me.tt.SetToolTip(Me.imgInfo, resources.GetString("imgInfo.ToolTip"))
        '
        'tt
        '
        Me.tt.AutomaticDelay = 300
        Me.tt.AutoPopDelay = 30000
        Me.tt.InitialDelay = 300
        Me.tt.IsBalloon = True
        Me.tt.ReshowDelay = 60
        Me.tt.ShowAlways = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 29)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 143
        Me.Label3.Text = "Chroma QP offset"
        Me.tt.SetToolTip(Me.Label3, "Use a different quantizer for chroma as compared to luma")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 23)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 13)
        Me.Label15.TabIndex = 173
        Me.Label15.Text = "Intra luma"
        Me.tt.SetToolTip(Me.Label15, resources.GetString("Label15.ToolTip"))
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 3)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 15)
        Me.Label16.TabIndex = 171
        Me.Label16.Text = "Inter luma"
        Me.tt.SetToolTip(Me.Label16, resources.GetString("Label16.ToolTip"))
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miFile, Me.miPreset, Me.miTune, Me.miClose})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(424, 24)
        Me.msMain.TabIndex = 156
        Me.msMain.Text = "MenuStrip1"
        '
        'miFile
        '
        Me.miFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miSave, Me.miLoad, Me.miImport, Me.ToolStripSeparator1, Me.miQuickLoad})
        Me.miFile.Name = "miFile"
        Me.miFile.Size = New System.Drawing.Size(51, 20)
        Me.miFile.Text = "Preset"
        '
        'miSave
        '
        Me.miSave.Name = "miSave"
        Me.miSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.miSave.Size = New System.Drawing.Size(191, 22)
        Me.miSave.Text = "Save preset..."
        '
        'miLoad
        '
        Me.miLoad.Name = "miLoad"
        Me.miLoad.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.miLoad.Size = New System.Drawing.Size(191, 22)
        Me.miLoad.Text = "Load preset..."
        '
        'miImport
        '
        Me.miImport.Name = "miImport"
        Me.miImport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.miImport.Size = New System.Drawing.Size(191, 22)
        Me.miImport.Text = "Import preset..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(188, 6)
        '
        'miQuickLoad
        '
        Me.miQuickLoad.Name = "miQuickLoad"
        Me.miQuickLoad.Size = New System.Drawing.Size(191, 22)
        Me.miQuickLoad.Text = "Quick load"
        '
        'miPreset
        '
        Me.miPreset.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miUltraFast, Me.miSuperFast, Me.miVeryFast, Me.miFaster, Me.miFast, Me.miMedium, Me.miSlow, Me.miSlower, Me.miVerySlow})
        Me.miPreset.Name = "miPreset"
        Me.miPreset.Size = New System.Drawing.Size(77, 20)
        Me.miPreset.Text = "x264 Preset"
        '
        'miUltraFast
        '
        Me.miUltraFast.Name = "miUltraFast"
        Me.miUltraFast.Size = New System.Drawing.Size(125, 22)
        Me.miUltraFast.Text = "UltraFast"
        '
        'miSuperFast
        '
        Me.miSuperFast.Name = "miSuperFast"
        Me.miSuperFast.Size = New System.Drawing.Size(125, 22)
        Me.miSuperFast.Text = "SuperFast"
        '
        'miVeryFast
        '
        Me.miVeryFast.Name = "miVeryFast"
        Me.miVeryFast.Size = New System.Drawing.Size(125, 22)
        Me.miVeryFast.Text = "VeryFast"
        '
        'miFaster
        '
        Me.miFaster.Name = "miFaster"
        Me.miFaster.Size = New System.Drawing.Size(125, 22)
        Me.miFaster.Text = "Faster"
        '
        'miFast
        '
        Me.miFast.Name = "miFast"
        Me.miFast.Size = New System.Drawing.Size(125, 22)
        Me.miFast.Text = "Fast"
        '
        'miMedium
        '
        Me.miMedium.Name = "miMedium"
        Me.miMedium.Size = New System.Drawing.Size(125, 22)
        Me.miMedium.Text = "Medium"
        '
        'miSlow
        '
        Me.miSlow.Name = "miSlow"
        Me.miSlow.Size = New System.Drawing.Size(125, 22)
        Me.miSlow.Text = "Slow"
        '
        'miSlower
        '
        Me.miSlower.Name = "miSlower"
        Me.miSlower.Size = New System.Drawing.Size(125, 22)
        Me.miSlower.Text = "Slower"
        '
        'miVerySlow
        '
        Me.miVerySlow.Name = "miVerySlow"
        Me.miVerySlow.Size = New System.Drawing.Size(125, 22)
        Me.miVerySlow.Text = "VerySlow"
        '
        'miTune
        '
        Me.miTune.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miDefault, Me.miAnimation, Me.miFastDecode, Me.miFilm, Me.miGrain, Me.miPSNR, Me.miSSIM, Me.miTouhou})
        Me.miTune.Name = "miTune"
        Me.miTune.Size = New System.Drawing.Size(46, 20)
        Me.miTune.Text = "Tune"
        '
        'miDefault
        '
        Me.miDefault.Name = "miDefault"
        Me.miDefault.Size = New System.Drawing.Size(138, 22)
        Me.miDefault.Text = "Default"
        '
        'miAnimation
        '
        Me.miAnimation.Name = "miAnimation"
        Me.miAnimation.Size = New System.Drawing.Size(138, 22)
        Me.miAnimation.Text = "Animation"
        Me.miAnimation.ToolTipText = "Optimize for animated content"
        '
        'miFastDecode
        '
        Me.miFastDecode.Name = "miFastDecode"
        Me.miFastDecode.Size = New System.Drawing.Size(138, 22)
        Me.miFastDecode.Text = "Fast Decode"
        Me.miFastDecode.ToolTipText = "Optimize for fast decoding of content"
        '
        'miFilm
        '
        Me.miFilm.Name = "miFilm"
        Me.miFilm.Size = New System.Drawing.Size(138, 22)
        Me.miFilm.Text = "Film"
        Me.miFilm.ToolTipText = "Optimize for film content"
        '
        'miGrain
        '
        Me.miGrain.Name = "miGrain"
        Me.miGrain.Size = New System.Drawing.Size(138, 22)
        Me.miGrain.Text = "Grain"
        Me.miGrain.ToolTipText = "Optimize for grainy content"
        '
        'miPSNR
        '
        Me.miPSNR.Name = "miPSNR"
        Me.miPSNR.Size = New System.Drawing.Size(138, 22)
        Me.miPSNR.Text = "PSNR"
        Me.miPSNR.ToolTipText = "Optimize for PSNR"
        '
        'miSSIM
        '
        Me.miSSIM.Name = "miSSIM"
        Me.miSSIM.Size = New System.Drawing.Size(138, 22)
        Me.miSSIM.Text = "SSIM"
        Me.miSSIM.ToolTipText = "Optimize for SSIM"
        '
        'miTouhou
        '
        Me.miTouhou.Name = "miTouhou"
        Me.miTouhou.Size = New System.Drawing.Size(138, 22)
        Me.miTouhou.Text = "Touhou"
        Me.miTouhou.ToolTipText = "Optimize for Touhou captures"
        '
        'miClose
        '
        Me.miClose.Name = "miClose"
        Me.miClose.Size = New System.Drawing.Size(48, 20)
        Me.miClose.Text = "Close"
        Me.miClose.Visible = False
        '
        'dlgPresetSave
        '
        Me.dlgPresetSave.DefaultExt = "xml"
        Me.dlgPresetSave.Filter = "FFCoder preset file (*.xml)|*.xml"
        '
        'dlgPresetOpen
        '
        Me.dlgPresetOpen.DefaultExt = "xml"
        Me.dlgPresetOpen.Filter = "x264 preset file (*.xml)|*.xml"
        '
        'dlgLoadMatrix
        '
        Me.dlgLoadMatrix.Filter = "JM format matrix file (*.*)|*.*"
        '
        'dlgPresetImport
        '
        Me.dlgPresetImport.Filter = "MeGUI x264 preset file (*.xml)|*.xml"
        Me.dlgPresetImport.Multiselect = True
        '
        'cmdRestoreDefaults
        '
        Me.cmdRestoreDefaults.Location = New System.Drawing.Point(10, 538)
        Me.cmdRestoreDefaults.Name = "cmdRestoreDefaults"
        Me.cmdRestoreDefaults.Size = New System.Drawing.Size(173, 27)
        Me.cmdRestoreDefaults.TabIndex = 171
        Me.cmdRestoreDefaults.Text = "Defaults"
        Me.cmdRestoreDefaults.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(305, 538)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(110, 27)
        Me.cmdCancel.TabIndex = 170
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(189, 538)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(110, 27)
        Me.cmdOK.TabIndex = 169
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.AutoSize = True
        Me.FlowLayoutPanel10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel10.SetColumnSpan(Me.FlowLayoutPanel10, 3)
        Me.FlowLayoutPanel10.Controls.Add(Me.optProgressive)
        Me.FlowLayoutPanel10.Controls.Add(Me.optInterlaced)
        Me.FlowLayoutPanel10.Controls.Add(Me.cmbFieldOrder)
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(334, 27)
        Me.FlowLayoutPanel10.TabIndex = 175
        '
        'frmLibx264
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(424, 570)
        Me.Controls.Add(Me.imgInfo)
        Me.Controls.Add(Me.cmdRestoreDefaults)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.tcMain)
        Me.Controls.Add(Me.msMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MainMenuStrip = Me.msMain
        Me.Name = "frmLibx264"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "H.264"
        Me.tcMain.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.pSlider.ResumeLayout(False)
        Me.pSlider.PerformLayout()
        CType(Me.trbQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pEncodingMode.ResumeLayout(False)
        Me.pEncodingMode.PerformLayout()
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQuantizer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.imgX264Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRC.ResumeLayout(False)
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.grpRC.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.numBitrateTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numInitialOccupancy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVBVMaxrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVBVBufferSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCC.ResumeLayout(False)
        Me.p2pass1.ResumeLayout(False)
        Me.p2pass1.PerformLayout()
        CType(Me.numQScaleBlur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numComplexityBlur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQComp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMBTree.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        CType(Me.numRCLookahead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFrames.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.numKeyFrameThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKeyIntMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKeyIntMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        CType(Me.numReferenceFrames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDeblockAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDeblockBeta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.FlowLayoutPanel9.ResumeLayout(False)
        Me.grpBFrames.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.numBFrameMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBFrameBias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabME.ResumeLayout(False)
        Me.FlowLayoutPanel7.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.numSubME, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMV.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        CType(Me.numMVLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMERange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMVBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPartitions.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.tabQP.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.grpQuantizers.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        CType(Me.numChromaOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIPRatio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQDelta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPBRatio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel18.PerformLayout()
        CType(Me.numDeadzoneIntra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDeadzoneInter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tabMisc.ResumeLayout(False)
        Me.FlowLayoutPanel6.ResumeLayout(False)
        Me.grpPsy.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        CType(Me.numPsyRD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPsyTrellis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAQ.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.numAQStrength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMatrix.ResumeLayout(False)
        Me.grpMatrix.PerformLayout()
        Me.cmsMatrix.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.FlowLayoutPanel8.ResumeLayout(False)
        Me.FlowLayoutPanel8.PerformLayout()
        Me.grpZones.ResumeLayout(False)
        Me.grpZones.PerformLayout()
        CType(Me.imgInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.FlowLayoutPanel10.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
