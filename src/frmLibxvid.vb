Partial Public Class frmLibxvid
    Inherits System.Windows.Forms.Form

#Region " Windows Form Generated Code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLibxvid))
        Me.pForm = New System.Windows.Forms.Panel()
        Me.cmdRestoreDefaults = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.miFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.miLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.miImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.miQuickLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.tcMain = New System.Windows.Forms.TabControl()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lblTargetSizeEnabled = New System.Windows.Forms.Label()
        Me.pSlider = New System.Windows.Forms.Panel()
        Me.lblSlider1 = New System.Windows.Forms.Label()
        Me.lblSlider2 = New System.Windows.Forms.Label()
        Me.trbQuality = New Dotnetrix.Controls.TrackBar()
        Me.pEncodingMode = New System.Windows.Forms.TableLayoutPanel()
        Me.numBitrate = New System.Windows.Forms.NumericUpDown()
        Me.numQuantizer = New System.Windows.Forms.NumericUpDown()
        Me.lblQuantizer = New System.Windows.Forms.Label()
        Me.lblBitrate = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbVideoMode = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.imgXVIDLogo = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.numVBVPeakRate = New System.Windows.Forms.NumericUpDown()
        Me.cmbProfile = New System.Windows.Forms.ComboBox()
        Me.lblVBVPeakRate = New System.Windows.Forms.Label()
        Me.numVBVBufferSize = New System.Windows.Forms.NumericUpDown()
        Me.numVBVMaxrate = New System.Windows.Forms.NumericUpDown()
        Me.lblVBVBuffer = New System.Windows.Forms.Label()
        Me.lblVBVMaxrate = New System.Windows.Forms.Label()
        Me.lblProfile = New System.Windows.Forms.Label()
        Me.cmbFourCC = New System.Windows.Forms.ComboBox()
        Me.lblFourCC = New System.Windows.Forms.Label()
        Me.tabRC = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.grpRC = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.numAveragingPeriod = New System.Windows.Forms.NumericUpDown()
        Me.numReactionDelayFactor = New System.Windows.Forms.NumericUpDown()
        Me.numSmoothingBufferSize = New System.Windows.Forms.NumericUpDown()
        Me.grpOverflow = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.numOverflowMaxDegradation = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.numOverflowMaxImprovement = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.numOverflowStrength = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grpIFrameTuning = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblKFReduction = New System.Windows.Forms.Label()
        Me.lblKFBoost = New System.Windows.Forms.Label()
        Me.numKeyframeBoost = New System.Windows.Forms.NumericUpDown()
        Me.lblKFReductionThreshold = New System.Windows.Forms.Label()
        Me.numKeyframeReduction = New System.Windows.Forms.NumericUpDown()
        Me.numKeyframeThreshold = New System.Windows.Forms.NumericUpDown()
        Me.grpCC = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numCurveCompressionLow = New System.Windows.Forms.NumericUpDown()
        Me.numCurveCompressionHigh = New System.Windows.Forms.NumericUpDown()
        Me.tabFrames = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.numKeyIntMax = New System.Windows.Forms.NumericUpDown()
        Me.chkClosedGOP = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.numKeyIntMin = New System.Windows.Forms.NumericUpDown()
        Me.lblKFMin = New System.Windows.Forms.Label()
        Me.grpBFrames = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkBFrames = New System.Windows.Forms.CheckBox()
        Me.numBFrameMax = New System.Windows.Forms.NumericUpDown()
        Me.chkBVHQ = New System.Windows.Forms.CheckBox()
        Me.lblBFrames = New System.Windows.Forms.Label()
        Me.numBFrameThreshold = New System.Windows.Forms.NumericUpDown()
        Me.lblBFrameStrategy = New System.Windows.Forms.Label()
        Me.tabME = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkLumiMask = New System.Windows.Forms.CheckBox()
        Me.chkHQAC = New System.Windows.Forms.CheckBox()
        Me.chkChromaOpt = New System.Windows.Forms.CheckBox()
        Me.chkChromaME = New System.Windows.Forms.CheckBox()
        Me.chkGMC = New System.Windows.Forms.CheckBox()
        Me.chkMV4 = New System.Windows.Forms.CheckBox()
        Me.chkQPEL = New System.Windows.Forms.CheckBox()
        Me.cmbVHQ = New System.Windows.Forms.ComboBox()
        Me.lblVHQ = New System.Windows.Forms.Label()
        Me.lblMECmp = New System.Windows.Forms.Label()
        Me.cmbMEQuality = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbFieldOrder = New System.Windows.Forms.ComboBox()
        Me.chkPacked = New System.Windows.Forms.CheckBox()
        Me.chkInterlaced = New System.Windows.Forms.CheckBox()
        Me.chkGRAY = New System.Windows.Forms.CheckBox()
        Me.chkCartoon = New System.Windows.Forms.CheckBox()
        Me.tabQuantization = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.pQuantType = New System.Windows.Forms.FlowLayoutPanel()
        Me.optH263 = New System.Windows.Forms.RadioButton()
        Me.optMPEG = New System.Windows.Forms.RadioButton()
        Me.chkTrellis = New System.Windows.Forms.CheckBox()
        Me.lblQuantType = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.numQMaxBFrame = New System.Windows.Forms.NumericUpDown()
        Me.numBFrameQOffset = New System.Windows.Forms.NumericUpDown()
        Me.numQMaxPFrame = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.numBFrameQRatio = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.numQMaxIFrame = New System.Windows.Forms.NumericUpDown()
        Me.lblQPMinMaxP = New System.Windows.Forms.Label()
        Me.lblQPMinMaxB = New System.Windows.Forms.Label()
        Me.numQMinIFrame = New System.Windows.Forms.NumericUpDown()
        Me.numQMinPFrame = New System.Windows.Forms.NumericUpDown()
        Me.numQMinBFrame = New System.Windows.Forms.NumericUpDown()
        Me.tabZones = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.grpZones = New System.Windows.Forms.GroupBox()
        Me.cmdZonesClear = New System.Windows.Forms.Button()
        Me.cmdZoneAdd = New System.Windows.Forms.Button()
        Me.txtZones = New System.Windows.Forms.TextBox()
        Me.dlgPresetOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgPresetSave = New System.Windows.Forms.SaveFileDialog()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgPresetImport = New System.Windows.Forms.OpenFileDialog()
        Me.pForm.SuspendLayout()
        Me.msMain.SuspendLayout()
        Me.tcMain.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.pSlider.SuspendLayout()
        CType(Me.trbQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pEncodingMode.SuspendLayout()
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQuantizer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.imgXVIDLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.numVBVPeakRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVBVBufferSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVBVMaxrate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRC.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.grpRC.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.numAveragingPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numReactionDelayFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSmoothingBufferSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOverflow.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.numOverflowMaxDegradation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOverflowMaxImprovement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOverflowStrength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpIFrameTuning.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.numKeyframeBoost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKeyframeReduction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKeyframeThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCC.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.numCurveCompressionLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCurveCompressionHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFrames.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.numKeyIntMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKeyIntMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBFrames.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.numBFrameMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBFrameThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabME.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.tabQuantization.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.pQuantType.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.numQMaxBFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBFrameQOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQMaxPFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBFrameQRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQMaxIFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQMinIFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQMinPFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQMinBFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabZones.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.grpZones.SuspendLayout()
        Me.SuspendLayout()
        '
        'pForm
        '
        Me.pForm.Controls.Add(Me.cmdRestoreDefaults)
        Me.pForm.Controls.Add(Me.cmdCancel)
        Me.pForm.Controls.Add(Me.cmdOK)
        Me.pForm.Controls.Add(Me.msMain)
        Me.pForm.Controls.Add(Me.tcMain)
        Me.pForm.Location = New System.Drawing.Point(0, 0)
        Me.pForm.Name = "pForm"
        Me.pForm.Size = New System.Drawing.Size(423, 600)
        Me.pForm.TabIndex = 0
        '
        'cmdRestoreDefaults
        '
        Me.cmdRestoreDefaults.Location = New System.Drawing.Point(9, 563)
        Me.cmdRestoreDefaults.Name = "cmdRestoreDefaults"
        Me.cmdRestoreDefaults.Size = New System.Drawing.Size(149, 30)
        Me.cmdRestoreDefaults.TabIndex = 174
        Me.cmdRestoreDefaults.Text = "Defaults"
        Me.cmdRestoreDefaults.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(290, 563)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 30)
        Me.cmdCancel.TabIndex = 173
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(164, 563)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(120, 30)
        Me.cmdOK.TabIndex = 172
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miFile})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(423, 24)
        Me.msMain.TabIndex = 160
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
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tabGeneral)
        Me.tcMain.Controls.Add(Me.tabRC)
        Me.tcMain.Controls.Add(Me.tabFrames)
        Me.tcMain.Controls.Add(Me.tabME)
        Me.tcMain.Controls.Add(Me.tabQuantization)
        Me.tcMain.Controls.Add(Me.tabZones)
        Me.tcMain.Location = New System.Drawing.Point(9, 37)
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(405, 515)
        Me.tcMain.TabIndex = 3
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.FlowLayoutPanel6)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 24)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(397, 487)
        Me.tabGeneral.TabIndex = 7
        Me.tabGeneral.Text = "General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.Controls.Add(Me.GroupBox10)
        Me.FlowLayoutPanel6.Controls.Add(Me.GroupBox3)
        Me.FlowLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel6.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(391, 481)
        Me.FlowLayoutPanel6.TabIndex = 0
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lblTargetSizeEnabled)
        Me.GroupBox10.Controls.Add(Me.pSlider)
        Me.GroupBox10.Controls.Add(Me.pEncodingMode)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox10.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(375, 200)
        Me.GroupBox10.TabIndex = 133
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Encoding Mode"
        '
        'lblTargetSizeEnabled
        '
        Me.lblTargetSizeEnabled.Location = New System.Drawing.Point(5, 182)
        Me.lblTargetSizeEnabled.Name = "lblTargetSizeEnabled"
        Me.lblTargetSizeEnabled.Size = New System.Drawing.Size(356, 13)
        Me.lblTargetSizeEnabled.TabIndex = 146
        Me.lblTargetSizeEnabled.Text = "Target size is selected in the main window." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Video will be encoded in two " & _
            "passes." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Video bitrate will be calculated automatically."
        Me.lblTargetSizeEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pSlider
        '
        Me.pSlider.Controls.Add(Me.lblSlider1)
        Me.pSlider.Controls.Add(Me.lblSlider2)
        Me.pSlider.Controls.Add(Me.trbQuality)
        Me.pSlider.Location = New System.Drawing.Point(6, 120)
        Me.pSlider.Name = "pSlider"
        Me.pSlider.Size = New System.Drawing.Size(355, 59)
        Me.pSlider.TabIndex = 167
        '
        'lblSlider1
        '
        Me.lblSlider1.AutoSize = True
        Me.lblSlider1.Location = New System.Drawing.Point(5, 40)
        Me.lblSlider1.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSlider1.Name = "lblSlider1"
        Me.lblSlider1.Size = New System.Drawing.Size(87, 15)
        Me.lblSlider1.TabIndex = 168
        Me.lblSlider1.Text = "Higher Quality "
        '
        'lblSlider2
        '
        Me.lblSlider2.AutoSize = True
        Me.lblSlider2.Location = New System.Drawing.Point(260, 40)
        Me.lblSlider2.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSlider2.Name = "lblSlider2"
        Me.lblSlider2.Size = New System.Drawing.Size(67, 15)
        Me.lblSlider2.TabIndex = 847
        Me.lblSlider2.Text = "Smaller File"
        '
        'trbQuality
        '
        Me.trbQuality.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trbQuality.Location = New System.Drawing.Point(0, 0)
        Me.trbQuality.Maximum = 31
        Me.trbQuality.Minimum = 1
        Me.trbQuality.Name = "trbQuality"
        Me.trbQuality.Size = New System.Drawing.Size(355, 59)
        Me.trbQuality.TabIndex = 846
        Me.trbQuality.Value = 4
        '
        'pEncodingMode
        '
        Me.pEncodingMode.ColumnCount = 3
        Me.pEncodingMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pEncodingMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pEncodingMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pEncodingMode.Controls.Add(Me.numBitrate, 1, 1)
        Me.pEncodingMode.Controls.Add(Me.numQuantizer, 1, 2)
        Me.pEncodingMode.Controls.Add(Me.lblQuantizer, 0, 2)
        Me.pEncodingMode.Controls.Add(Me.lblBitrate, 0, 1)
        Me.pEncodingMode.Controls.Add(Me.Label15, 0, 0)
        Me.pEncodingMode.Controls.Add(Me.cmbVideoMode, 1, 0)
        Me.pEncodingMode.Location = New System.Drawing.Point(5, 20)
        Me.pEncodingMode.Name = "pEncodingMode"
        Me.pEncodingMode.RowCount = 3
        Me.pEncodingMode.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pEncodingMode.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pEncodingMode.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pEncodingMode.Size = New System.Drawing.Size(364, 98)
        Me.pEncodingMode.TabIndex = 0
        '
        'numBitrate
        '
        Me.numBitrate.Location = New System.Drawing.Point(89, 32)
        Me.numBitrate.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.numBitrate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBitrate.Name = "numBitrate"
        Me.numBitrate.Size = New System.Drawing.Size(80, 23)
        Me.numBitrate.TabIndex = 169
        Me.numBitrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBitrate.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'numQuantizer
        '
        Me.numQuantizer.Location = New System.Drawing.Point(89, 61)
        Me.numQuantizer.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQuantizer.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQuantizer.Name = "numQuantizer"
        Me.numQuantizer.Size = New System.Drawing.Size(80, 23)
        Me.numQuantizer.TabIndex = 168
        Me.numQuantizer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQuantizer.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'lblQuantizer
        '
        Me.lblQuantizer.AutoSize = True
        Me.lblQuantizer.Location = New System.Drawing.Point(3, 62)
        Me.lblQuantizer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblQuantizer.Name = "lblQuantizer"
        Me.lblQuantizer.Size = New System.Drawing.Size(61, 15)
        Me.lblQuantizer.TabIndex = 58
        Me.lblQuantizer.Text = "Quantizer:"
        '
        'lblBitrate
        '
        Me.lblBitrate.AutoSize = True
        Me.lblBitrate.Location = New System.Drawing.Point(3, 33)
        Me.lblBitrate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblBitrate.Name = "lblBitrate"
        Me.lblBitrate.Size = New System.Drawing.Size(80, 15)
        Me.lblBitrate.TabIndex = 58
        Me.lblBitrate.Text = "Bitrate (kbps):"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 4)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 15)
        Me.Label15.TabIndex = 58
        Me.Label15.Text = "Mode:"
        '
        'cmbVideoMode
        '
        Me.pEncodingMode.SetColumnSpan(Me.cmbVideoMode, 2)
        Me.cmbVideoMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVideoMode.FormattingEnabled = True
        Me.cmbVideoMode.Items.AddRange(New Object() {"Constant Bitrate (Single Pass)", "Constant Quantizer (Single Pass)", "Average Bitrate (Two Pass)"})
        Me.cmbVideoMode.Location = New System.Drawing.Point(89, 3)
        Me.cmbVideoMode.MaxDropDownItems = 25
        Me.cmbVideoMode.Name = "cmbVideoMode"
        Me.cmbVideoMode.Size = New System.Drawing.Size(235, 23)
        Me.cmbVideoMode.TabIndex = 24
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.imgXVIDLogo)
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel9)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 209)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(375, 260)
        Me.GroupBox3.TabIndex = 130
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "General"
        '
        'imgXVIDLogo
        '
        Me.imgXVIDLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgXVIDLogo.Image = My.Resources.Resources.Xvid_logo
        Me.imgXVIDLogo.Location = New System.Drawing.Point(126, 199)
        Me.imgXVIDLogo.Name = "imgXVIDLogo"
        Me.imgXVIDLogo.Size = New System.Drawing.Size(139, 50)
        Me.imgXVIDLogo.TabIndex = 145
        Me.imgXVIDLogo.TabStop = False
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.Controls.Add(Me.numVBVPeakRate, 1, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.cmbProfile, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.lblVBVPeakRate, 0, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.numVBVBufferSize, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.numVBVMaxrate, 1, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.lblVBVBuffer, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.lblVBVMaxrate, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.lblProfile, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.cmbFourCC, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.lblFourCC, 0, 0)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(6, 21)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 11
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(356, 152)
        Me.TableLayoutPanel9.TabIndex = 144
        '
        'numVBVPeakRate
        '
        Me.numVBVPeakRate.Location = New System.Drawing.Point(138, 119)
        Me.numVBVPeakRate.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.numVBVPeakRate.Name = "numVBVPeakRate"
        Me.numVBVPeakRate.Size = New System.Drawing.Size(80, 23)
        Me.numVBVPeakRate.TabIndex = 169
        Me.numVBVPeakRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbProfile
        '
        Me.cmbProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProfile.FormattingEnabled = True
        Me.cmbProfile.Items.AddRange(New Object() {"Unrestricted", "sp0 - Simple profile Level 0", "sp1 - Simple profile Level 1", "sp2 - Simple profile Level 2", "sp3 - Simple profile Level 3", "asp0 - Advanced Simple profile Level 0", "asp1 - Advanced Simple profile Level 1", "asp2 - Advanced Simple profile Level 2", "asp3 - Advanced Simple profile Level 3", "asp4 - Advanced Simple profile Level 4", "asp5 - Advanced Simple profile Level 5", "dxnhandheld - DivX handheld profile", "dxnportntsc - DivX portable NTSC profile", "dxnportpal" & _
                    " - DivX portable PAL profile", "dxnhtntsc - DivX Home Theater NTSC profile", "dxnhtpal - DivX Home Theater PAL profile", "dxnhdtv - DivX HDTV profile"})
        Me.cmbProfile.Location = New System.Drawing.Point(138, 32)
        Me.cmbProfile.MaxDropDownItems = 20
        Me.cmbProfile.Name = "cmbProfile"
        Me.cmbProfile.Size = New System.Drawing.Size(185, 23)
        Me.cmbProfile.TabIndex = 169
        '
        'lblVBVPeakRate
        '
        Me.lblVBVPeakRate.AutoSize = True
        Me.lblVBVPeakRate.Location = New System.Drawing.Point(3, 120)
        Me.lblVBVPeakRate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblVBVPeakRate.Name = "lblVBVPeakRate"
        Me.lblVBVPeakRate.Size = New System.Drawing.Size(123, 15)
        Me.lblVBVPeakRate.TabIndex = 160
        Me.lblVBVPeakRate.Text = "VBV Peak bitrate (bits)"
        '
        'numVBVBufferSize
        '
        Me.numVBVBufferSize.Location = New System.Drawing.Point(138, 61)
        Me.numVBVBufferSize.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.numVBVBufferSize.Name = "numVBVBufferSize"
        Me.numVBVBufferSize.Size = New System.Drawing.Size(80, 23)
        Me.numVBVBufferSize.TabIndex = 172
        Me.numVBVBufferSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numVBVMaxrate
        '
        Me.numVBVMaxrate.Location = New System.Drawing.Point(138, 90)
        Me.numVBVMaxrate.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.numVBVMaxrate.Name = "numVBVMaxrate"
        Me.numVBVMaxrate.Size = New System.Drawing.Size(80, 23)
        Me.numVBVMaxrate.TabIndex = 173
        Me.numVBVMaxrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblVBVBuffer
        '
        Me.lblVBVBuffer.AutoSize = True
        Me.lblVBVBuffer.Location = New System.Drawing.Point(3, 62)
        Me.lblVBVBuffer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblVBVBuffer.Name = "lblVBVBuffer"
        Me.lblVBVBuffer.Size = New System.Drawing.Size(118, 15)
        Me.lblVBVBuffer.TabIndex = 174
        Me.lblVBVBuffer.Text = "VBV Buffer size (bits):"
        '
        'lblVBVMaxrate
        '
        Me.lblVBVMaxrate.AutoSize = True
        Me.lblVBVMaxrate.Location = New System.Drawing.Point(3, 91)
        Me.lblVBVMaxrate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblVBVMaxrate.Name = "lblVBVMaxrate"
        Me.lblVBVMaxrate.Size = New System.Drawing.Size(129, 15)
        Me.lblVBVMaxrate.TabIndex = 175
        Me.lblVBVMaxrate.Text = "VBV Max bitrate (kbps):"
        '
        'lblProfile
        '
        Me.lblProfile.AutoSize = True
        Me.lblProfile.Location = New System.Drawing.Point(3, 33)
        Me.lblProfile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblProfile.Name = "lblProfile"
        Me.lblProfile.Size = New System.Drawing.Size(44, 15)
        Me.lblProfile.TabIndex = 176
        Me.lblProfile.Text = "Profile:"
        '
        'cmbFourCC
        '
        Me.cmbFourCC.FormattingEnabled = True
        Me.cmbFourCC.Items.AddRange(New Object() {"XVID", "DIVX", "DX50", "DIV3", "DIV4", "DIV5"})
        Me.cmbFourCC.Location = New System.Drawing.Point(138, 3)
        Me.cmbFourCC.MaxDropDownItems = 20
        Me.cmbFourCC.Name = "cmbFourCC"
        Me.cmbFourCC.Size = New System.Drawing.Size(101, 23)
        Me.cmbFourCC.TabIndex = 177
        '
        'lblFourCC
        '
        Me.lblFourCC.AutoSize = True
        Me.lblFourCC.Location = New System.Drawing.Point(3, 4)
        Me.lblFourCC.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblFourCC.Name = "lblFourCC"
        Me.lblFourCC.Size = New System.Drawing.Size(70, 15)
        Me.lblFourCC.TabIndex = 178
        Me.lblFourCC.Text = "FourCC tag:"
        '
        'tabRC
        '
        Me.tabRC.Controls.Add(Me.FlowLayoutPanel2)
        Me.tabRC.Location = New System.Drawing.Point(4, 24)
        Me.tabRC.Name = "tabRC"
        Me.tabRC.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRC.Size = New System.Drawing.Size(397, 487)
        Me.tabRC.TabIndex = 0
        Me.tabRC.Text = "RC"
        Me.tabRC.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.grpRC)
        Me.FlowLayoutPanel2.Controls.Add(Me.grpOverflow)
        Me.FlowLayoutPanel2.Controls.Add(Me.grpIFrameTuning)
        Me.FlowLayoutPanel2.Controls.Add(Me.grpCC)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Padding = New System.Windows.Forms.Padding(3)
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(391, 481)
        Me.FlowLayoutPanel2.TabIndex = 134
        '
        'grpRC
        '
        Me.grpRC.Controls.Add(Me.TableLayoutPanel4)
        Me.grpRC.Location = New System.Drawing.Point(6, 6)
        Me.grpRC.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.grpRC.Name = "grpRC"
        Me.grpRC.Size = New System.Drawing.Size(375, 115)
        Me.grpRC.TabIndex = 98
        Me.grpRC.TabStop = False
        Me.grpRC.Text = "CBR Rate Control (One Pass Only)"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label16, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label17, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.numAveragingPeriod, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.numReactionDelayFactor, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.numSmoothingBufferSize, 1, 2)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(364, 92)
        Me.TableLayoutPanel4.TabIndex = 127
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 4)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 15)
        Me.Label3.TabIndex = 170
        Me.Label3.Text = "Averaging period:"
        Me.tt.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 33)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(121, 15)
        Me.Label16.TabIndex = 171
        Me.Label16.Text = "Reaction delay factor:"
        Me.tt.SetToolTip(Me.Label16, resources.GetString("Label16.ToolTip"))
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 62)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(150, 15)
        Me.Label17.TabIndex = 172
        Me.Label17.Text = "Smoothing buffer size (kb):"
        Me.tt.SetToolTip(Me.Label17, "Size of the rate control buffer")
        '
        'numAveragingPeriod
        '
        Me.numAveragingPeriod.Location = New System.Drawing.Point(159, 3)
        Me.numAveragingPeriod.Name = "numAveragingPeriod"
        Me.numAveragingPeriod.Size = New System.Drawing.Size(80, 23)
        Me.numAveragingPeriod.TabIndex = 176
        Me.numAveragingPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numAveragingPeriod.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'numReactionDelayFactor
        '
        Me.numReactionDelayFactor.Location = New System.Drawing.Point(159, 32)
        Me.numReactionDelayFactor.Name = "numReactionDelayFactor"
        Me.numReactionDelayFactor.Size = New System.Drawing.Size(80, 23)
        Me.numReactionDelayFactor.TabIndex = 177
        Me.numReactionDelayFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numReactionDelayFactor.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'numSmoothingBufferSize
        '
        Me.numSmoothingBufferSize.Location = New System.Drawing.Point(159, 61)
        Me.numSmoothingBufferSize.Name = "numSmoothingBufferSize"
        Me.numSmoothingBufferSize.Size = New System.Drawing.Size(80, 23)
        Me.numSmoothingBufferSize.TabIndex = 178
        Me.numSmoothingBufferSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSmoothingBufferSize.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'grpOverflow
        '
        Me.grpOverflow.Controls.Add(Me.TableLayoutPanel5)
        Me.grpOverflow.Location = New System.Drawing.Point(6, 127)
        Me.grpOverflow.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.grpOverflow.Name = "grpOverflow"
        Me.grpOverflow.Size = New System.Drawing.Size(375, 115)
        Me.grpOverflow.TabIndex = 126
        Me.grpOverflow.TabStop = False
        Me.grpOverflow.Text = "Overflow Control  (Second Pass Only)"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel5.Controls.Add(Me.numOverflowMaxDegradation, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.numOverflowMaxImprovement, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label6, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.numOverflowStrength, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(364, 90)
        Me.TableLayoutPanel5.TabIndex = 127
        '
        'numOverflowMaxDegradation
        '
        Me.numOverflowMaxDegradation.Location = New System.Drawing.Point(116, 61)
        Me.numOverflowMaxDegradation.Name = "numOverflowMaxDegradation"
        Me.numOverflowMaxDegradation.Size = New System.Drawing.Size(80, 23)
        Me.numOverflowMaxDegradation.TabIndex = 169
        Me.numOverflowMaxDegradation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numOverflowMaxDegradation.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 15)
        Me.Label7.TabIndex = 121
        Me.Label7.Text = "Strength:"
        Me.tt.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'numOverflowMaxImprovement
        '
        Me.numOverflowMaxImprovement.Location = New System.Drawing.Point(116, 32)
        Me.numOverflowMaxImprovement.Name = "numOverflowMaxImprovement"
        Me.numOverflowMaxImprovement.Size = New System.Drawing.Size(80, 23)
        Me.numOverflowMaxImprovement.TabIndex = 168
        Me.numOverflowMaxImprovement.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numOverflowMaxImprovement.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 33)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 15)
        Me.Label6.TabIndex = 122
        Me.Label6.Text = "Max improvement:"
        Me.tt.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'numOverflowStrength
        '
        Me.numOverflowStrength.Location = New System.Drawing.Point(116, 3)
        Me.numOverflowStrength.Name = "numOverflowStrength"
        Me.numOverflowStrength.Size = New System.Drawing.Size(80, 23)
        Me.numOverflowStrength.TabIndex = 167
        Me.numOverflowStrength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numOverflowStrength.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 62)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 15)
        Me.Label8.TabIndex = 124
        Me.Label8.Text = "Max degradation:"
        Me.tt.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'grpIFrameTuning
        '
        Me.grpIFrameTuning.Controls.Add(Me.TableLayoutPanel10)
        Me.grpIFrameTuning.Location = New System.Drawing.Point(6, 248)
        Me.grpIFrameTuning.Name = "grpIFrameTuning"
        Me.grpIFrameTuning.Size = New System.Drawing.Size(375, 115)
        Me.grpIFrameTuning.TabIndex = 127
        Me.grpIFrameTuning.TabStop = False
        Me.grpIFrameTuning.Text = "I-frame Tuning (Second Pass Only)"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.Controls.Add(Me.lblKFReduction, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lblKFBoost, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.numKeyframeBoost, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblKFReductionThreshold, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.numKeyframeReduction, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.numKeyframeThreshold, 1, 1)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 4
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(359, 97)
        Me.TableLayoutPanel10.TabIndex = 0
        '
        'lblKFReduction
        '
        Me.lblKFReduction.AutoSize = True
        Me.lblKFReduction.Location = New System.Drawing.Point(3, 62)
        Me.lblKFReduction.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblKFReduction.Name = "lblKFReduction"
        Me.lblKFReduction.Size = New System.Drawing.Size(121, 15)
        Me.lblKFReduction.TabIndex = 166
        Me.lblKFReduction.Text = "... are reduced by (%):"
        Me.tt.SetToolTip(Me.lblKFReduction, resources.GetString("lblKFReduction.ToolTip"))
        '
        'lblKFBoost
        '
        Me.lblKFBoost.AutoSize = True
        Me.lblKFBoost.Location = New System.Drawing.Point(3, 4)
        Me.lblKFBoost.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblKFBoost.Name = "lblKFBoost"
        Me.lblKFBoost.Size = New System.Drawing.Size(103, 15)
        Me.lblKFBoost.TabIndex = 131
        Me.lblKFBoost.Text = "I-frame boost (%):"
        Me.tt.SetToolTip(Me.lblKFBoost, resources.GetString("lblKFBoost.ToolTip"))
        '
        'numKeyframeBoost
        '
        Me.numKeyframeBoost.Location = New System.Drawing.Point(175, 3)
        Me.numKeyframeBoost.Name = "numKeyframeBoost"
        Me.numKeyframeBoost.Size = New System.Drawing.Size(80, 23)
        Me.numKeyframeBoost.TabIndex = 165
        Me.numKeyframeBoost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numKeyframeBoost, "Two pass only")
        Me.numKeyframeBoost.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblKFReductionThreshold
        '
        Me.lblKFReductionThreshold.AutoSize = True
        Me.lblKFReductionThreshold.Location = New System.Drawing.Point(3, 33)
        Me.lblKFReductionThreshold.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblKFReductionThreshold.Name = "lblKFReductionThreshold"
        Me.lblKFReductionThreshold.Size = New System.Drawing.Size(166, 15)
        Me.lblKFReductionThreshold.TabIndex = 133
        Me.lblKFReductionThreshold.Text = "I-frames closer than ... frames:"
        Me.tt.SetToolTip(Me.lblKFReductionThreshold, resources.GetString("lblKFReductionThreshold.ToolTip"))
        '
        'numKeyframeReduction
        '
        Me.numKeyframeReduction.Location = New System.Drawing.Point(175, 61)
        Me.numKeyframeReduction.Name = "numKeyframeReduction"
        Me.numKeyframeReduction.Size = New System.Drawing.Size(80, 23)
        Me.numKeyframeReduction.TabIndex = 163
        Me.numKeyframeReduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numKeyframeReduction, "Two pass only")
        Me.numKeyframeReduction.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'numKeyframeThreshold
        '
        Me.numKeyframeThreshold.Location = New System.Drawing.Point(175, 32)
        Me.numKeyframeThreshold.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.numKeyframeThreshold.Name = "numKeyframeThreshold"
        Me.numKeyframeThreshold.Size = New System.Drawing.Size(80, 23)
        Me.numKeyframeThreshold.TabIndex = 164
        Me.numKeyframeThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numKeyframeThreshold, "Two pass only")
        Me.numKeyframeThreshold.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'grpCC
        '
        Me.grpCC.Controls.Add(Me.TableLayoutPanel11)
        Me.grpCC.Location = New System.Drawing.Point(6, 369)
        Me.grpCC.Name = "grpCC"
        Me.grpCC.Size = New System.Drawing.Size(375, 85)
        Me.grpCC.TabIndex = 128
        Me.grpCC.TabStop = False
        Me.grpCC.Text = "Curve Compression (Second Pass Only)"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 2
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel11.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.numCurveCompressionLow, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.numCurveCompressionHigh, 1, 0)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(360, 59)
        Me.TableLayoutPanel11.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 33)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(198, 15)
        Me.Label9.TabIndex = 168
        Me.Label9.Text = "Low bitrate scene improvement (%):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 4)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(194, 15)
        Me.Label5.TabIndex = 167
        Me.Label5.Text = "High bitrate scene degradation (%):"
        '
        'numCurveCompressionLow
        '
        Me.numCurveCompressionLow.Location = New System.Drawing.Point(207, 32)
        Me.numCurveCompressionLow.Name = "numCurveCompressionLow"
        Me.numCurveCompressionLow.Size = New System.Drawing.Size(80, 23)
        Me.numCurveCompressionLow.TabIndex = 165
        Me.numCurveCompressionLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numCurveCompressionLow, resources.GetString("numCurveCompressionLow.ToolTip"))
        '
        'numCurveCompressionHigh
        '
        Me.numCurveCompressionHigh.Location = New System.Drawing.Point(207, 3)
        Me.numCurveCompressionHigh.Name = "numCurveCompressionHigh"
        Me.numCurveCompressionHigh.Size = New System.Drawing.Size(80, 23)
        Me.numCurveCompressionHigh.TabIndex = 166
        Me.numCurveCompressionHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numCurveCompressionHigh, resources.GetString("numCurveCompressionHigh.ToolTip"))
        '
        'tabFrames
        '
        Me.tabFrames.Controls.Add(Me.FlowLayoutPanel4)
        Me.tabFrames.Location = New System.Drawing.Point(4, 24)
        Me.tabFrames.Name = "tabFrames"
        Me.tabFrames.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFrames.Size = New System.Drawing.Size(397, 487)
        Me.tabFrames.TabIndex = 5
        Me.tabFrames.Text = "Frames"
        Me.tabFrames.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Controls.Add(Me.GroupBox25)
        Me.FlowLayoutPanel4.Controls.Add(Me.grpBFrames)
        Me.FlowLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel4.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(391, 481)
        Me.FlowLayoutPanel4.TabIndex = 0
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox25.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox25.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(378, 112)
        Me.GroupBox25.TabIndex = 3
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Keyframes (KF)"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.numKeyIntMax, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkClosedGOP, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.numKeyIntMin, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblKFMin, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(367, 89)
        Me.TableLayoutPanel1.TabIndex = 171
        '
        'numKeyIntMax
        '
        Me.numKeyIntMax.Location = New System.Drawing.Point(115, 3)
        Me.numKeyIntMax.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.numKeyIntMax.Name = "numKeyIntMax"
        Me.numKeyIntMax.Size = New System.Drawing.Size(80, 23)
        Me.numKeyIntMax.TabIndex = 161
        Me.numKeyIntMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numKeyIntMax.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'chkClosedGOP
        '
        Me.chkClosedGOP.AutoSize = True
        Me.chkClosedGOP.Checked = True
        Me.chkClosedGOP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkClosedGOP, 2)
        Me.chkClosedGOP.Location = New System.Drawing.Point(6, 64)
        Me.chkClosedGOP.Margin = New System.Windows.Forms.Padding(6, 6, 3, 3)
        Me.chkClosedGOP.Name = "chkClosedGOP"
        Me.chkClosedGOP.Size = New System.Drawing.Size(156, 19)
        Me.chkClosedGOP.TabIndex = 138
        Me.chkClosedGOP.Text = "Closed group of pictures"
        Me.tt.SetToolTip(Me.chkClosedGOP, resources.GetString("chkClosedGOP.ToolTip"))
        Me.chkClosedGOP.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 4)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 15)
        Me.Label10.TabIndex = 126
        Me.Label10.Text = "Maximum interval:"
        '
        'numKeyIntMin
        '
        Me.numKeyIntMin.Location = New System.Drawing.Point(115, 32)
        Me.numKeyIntMin.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.numKeyIntMin.Name = "numKeyIntMin"
        Me.numKeyIntMin.Size = New System.Drawing.Size(80, 23)
        Me.numKeyIntMin.TabIndex = 162
        Me.numKeyIntMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numKeyIntMin, "Two pass only")
        '
        'lblKFMin
        '
        Me.lblKFMin.AutoSize = True
        Me.lblKFMin.Location = New System.Drawing.Point(3, 33)
        Me.lblKFMin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblKFMin.Name = "lblKFMin"
        Me.lblKFMin.Size = New System.Drawing.Size(105, 15)
        Me.lblKFMin.TabIndex = 124
        Me.lblKFMin.Text = "Minimum interval:"
        Me.tt.SetToolTip(Me.lblKFMin, "Two Pass Only")
        '
        'grpBFrames
        '
        Me.grpBFrames.Controls.Add(Me.TableLayoutPanel3)
        Me.grpBFrames.Location = New System.Drawing.Point(3, 121)
        Me.grpBFrames.Name = "grpBFrames"
        Me.grpBFrames.Size = New System.Drawing.Size(378, 148)
        Me.grpBFrames.TabIndex = 4
        Me.grpBFrames.TabStop = False
        Me.grpBFrames.Text = "B-Frames"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.Controls.Add(Me.chkBFrames, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.numBFrameMax, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.chkBVHQ, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lblBFrames, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.numBFrameThreshold, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblBFrameStrategy, 0, 2)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(367, 123)
        Me.TableLayoutPanel3.TabIndex = 171
        '
        'chkBFrames
        '
        Me.chkBFrames.AutoSize = True
        Me.chkBFrames.Checked = True
        Me.chkBFrames.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBFrames.Location = New System.Drawing.Point(6, 3)
        Me.chkBFrames.Margin = New System.Windows.Forms.Padding(6, 3, 3, 6)
        Me.chkBFrames.Name = "chkBFrames"
        Me.chkBFrames.Size = New System.Drawing.Size(98, 19)
        Me.chkBFrames.TabIndex = 172
        Me.chkBFrames.Text = "Use B-Frames"
        Me.chkBFrames.UseVisualStyleBackColor = True
        '
        'numBFrameMax
        '
        Me.numBFrameMax.Location = New System.Drawing.Point(110, 31)
        Me.numBFrameMax.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numBFrameMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBFrameMax.Name = "numBFrameMax"
        Me.numBFrameMax.Size = New System.Drawing.Size(80, 23)
        Me.numBFrameMax.TabIndex = 166
        Me.numBFrameMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBFrameMax.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'chkBVHQ
        '
        Me.chkBVHQ.AutoSize = True
        Me.chkBVHQ.Checked = True
        Me.chkBVHQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel3.SetColumnSpan(Me.chkBVHQ, 2)
        Me.chkBVHQ.Location = New System.Drawing.Point(6, 96)
        Me.chkBVHQ.Margin = New System.Windows.Forms.Padding(6, 10, 3, 3)
        Me.chkBVHQ.Name = "chkBVHQ"
        Me.chkBVHQ.Size = New System.Drawing.Size(179, 19)
        Me.chkBVHQ.TabIndex = 141
        Me.chkBVHQ.Text = "Use RDO for B-frames (bvhq)"
        Me.tt.SetToolTip(Me.chkBVHQ, "Use Rate Distortion Optimizations for B-frames" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkBVHQ.UseVisualStyleBackColor = True
        '
        'lblBFrames
        '
        Me.lblBFrames.AutoSize = True
        Me.lblBFrames.Location = New System.Drawing.Point(3, 32)
        Me.lblBFrames.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblBFrames.Name = "lblBFrames"
        Me.lblBFrames.Size = New System.Drawing.Size(99, 15)
        Me.lblBFrames.TabIndex = 123
        Me.lblBFrames.Text = "Max consequtive:"
        '
        'numBFrameThreshold
        '
        Me.numBFrameThreshold.Location = New System.Drawing.Point(110, 60)
        Me.numBFrameThreshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numBFrameThreshold.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.numBFrameThreshold.Name = "numBFrameThreshold"
        Me.numBFrameThreshold.Size = New System.Drawing.Size(80, 23)
        Me.numBFrameThreshold.TabIndex = 163
        Me.numBFrameThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBFrameStrategy
        '
        Me.lblBFrameStrategy.AutoSize = True
        Me.lblBFrameStrategy.Location = New System.Drawing.Point(3, 61)
        Me.lblBFrameStrategy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblBFrameStrategy.Name = "lblBFrameStrategy"
        Me.lblBFrameStrategy.Size = New System.Drawing.Size(63, 15)
        Me.lblBFrameStrategy.TabIndex = 124
        Me.lblBFrameStrategy.Text = "Threshold:"
        Me.tt.SetToolTip(Me.lblBFrameStrategy, resources.GetString("lblBFrameStrategy.ToolTip"))
        '
        'tabME
        '
        Me.tabME.Controls.Add(Me.FlowLayoutPanel5)
        Me.tabME.Location = New System.Drawing.Point(4, 24)
        Me.tabME.Name = "tabME"
        Me.tabME.Padding = New System.Windows.Forms.Padding(3)
        Me.tabME.Size = New System.Drawing.Size(397, 487)
        Me.tabME.TabIndex = 6
        Me.tabME.Text = "ME"
        Me.tabME.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.Controls.Add(Me.GroupBox2)
        Me.FlowLayoutPanel5.Controls.Add(Me.GroupBox1)
        Me.FlowLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel5.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(391, 481)
        Me.FlowLayoutPanel5.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(373, 284)
        Me.GroupBox2.TabIndex = 130
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Motion Estimation"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.Controls.Add(Me.chkLumiMask, 0, 10)
        Me.TableLayoutPanel7.Controls.Add(Me.chkHQAC, 0, 9)
        Me.TableLayoutPanel7.Controls.Add(Me.chkChromaOpt, 0, 8)
        Me.TableLayoutPanel7.Controls.Add(Me.chkChromaME, 0, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.chkGMC, 0, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.chkMV4, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.chkQPEL, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.cmbVHQ, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lblVHQ, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lblMECmp, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.cmbMEQuality, 1, 0)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 12
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(350, 259)
        Me.TableLayoutPanel7.TabIndex = 131
        '
        'chkLumiMask
        '
        Me.chkLumiMask.AutoSize = True
        Me.TableLayoutPanel7.SetColumnSpan(Me.chkLumiMask, 2)
        Me.chkLumiMask.Location = New System.Drawing.Point(6, 220)
        Me.chkLumiMask.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkLumiMask.Name = "chkLumiMask"
        Me.chkLumiMask.Size = New System.Drawing.Size(299, 19)
        Me.chkLumiMask.TabIndex = 140
        Me.chkLumiMask.Text = "Adaptive quantization / Luminence masking             "
        Me.tt.SetToolTip(Me.chkLumiMask, resources.GetString("chkLumiMask.ToolTip"))
        Me.chkLumiMask.UseVisualStyleBackColor = True
        '
        'chkHQAC
        '
        Me.chkHQAC.AutoSize = True
        Me.chkHQAC.Checked = True
        Me.chkHQAC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel7.SetColumnSpan(Me.chkHQAC, 2)
        Me.chkHQAC.Location = New System.Drawing.Point(6, 194)
        Me.chkHQAC.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkHQAC.Name = "chkHQAC"
        Me.chkHQAC.Size = New System.Drawing.Size(201, 19)
        Me.chkHQAC.TabIndex = 135
        Me.chkHQAC.Text = "High quality AC prediction mode"
        Me.tt.SetToolTip(Me.chkHQAC, "Activates high-quality prediction of AC coefficients for intra frames from neighb" & _
                "or blocks (default: on).")
        Me.chkHQAC.UseVisualStyleBackColor = True
        '
        'chkChromaOpt
        '
        Me.chkChromaOpt.AutoSize = True
        Me.TableLayoutPanel7.SetColumnSpan(Me.chkChromaOpt, 2)
        Me.chkChromaOpt.Location = New System.Drawing.Point(6, 168)
        Me.chkChromaOpt.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkChromaOpt.Name = "chkChromaOpt"
        Me.chkChromaOpt.Size = New System.Drawing.Size(166, 19)
        Me.chkChromaOpt.TabIndex = 134
        Me.chkChromaOpt.Text = "Chroma optimiser prefilter"
        Me.tt.SetToolTip(Me.chkChromaOpt, resources.GetString("chkChromaOpt.ToolTip"))
        Me.chkChromaOpt.UseVisualStyleBackColor = True
        '
        'chkChromaME
        '
        Me.chkChromaME.AutoSize = True
        Me.chkChromaME.Checked = True
        Me.chkChromaME.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel7.SetColumnSpan(Me.chkChromaME, 2)
        Me.chkChromaME.Location = New System.Drawing.Point(6, 142)
        Me.chkChromaME.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkChromaME.Name = "chkChromaME"
        Me.chkChromaME.Size = New System.Drawing.Size(206, 19)
        Me.chkChromaME.TabIndex = 133
        Me.chkChromaME.Text = "Chroma motion estimation            "
        Me.tt.SetToolTip(Me.chkChromaME, resources.GetString("chkChromaME.ToolTip"))
        Me.chkChromaME.UseVisualStyleBackColor = True
        '
        'chkGMC
        '
        Me.chkGMC.AutoSize = True
        Me.TableLayoutPanel7.SetColumnSpan(Me.chkGMC, 2)
        Me.chkGMC.Location = New System.Drawing.Point(6, 116)
        Me.chkGMC.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkGMC.Name = "chkGMC"
        Me.chkGMC.Size = New System.Drawing.Size(219, 19)
        Me.chkGMC.TabIndex = 131
        Me.chkGMC.Text = "Global motion compensation (GMC)"
        Me.tt.SetToolTip(Me.chkGMC, resources.GetString("chkGMC.ToolTip"))
        Me.chkGMC.UseVisualStyleBackColor = True
        '
        'chkMV4
        '
        Me.chkMV4.AutoSize = True
        Me.TableLayoutPanel7.SetColumnSpan(Me.chkMV4, 2)
        Me.chkMV4.Location = New System.Drawing.Point(6, 90)
        Me.chkMV4.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkMV4.Name = "chkMV4"
        Me.chkMV4.Size = New System.Drawing.Size(254, 19)
        Me.chkMV4.TabIndex = 95
        Me.chkMV4.Text = "Four motion vectors per macroblock (4MV)"
        Me.chkMV4.UseVisualStyleBackColor = True
        '
        'chkQPEL
        '
        Me.chkQPEL.AutoSize = True
        Me.TableLayoutPanel7.SetColumnSpan(Me.chkQPEL, 2)
        Me.chkQPEL.Location = New System.Drawing.Point(6, 64)
        Me.chkQPEL.Margin = New System.Windows.Forms.Padding(6, 6, 3, 3)
        Me.chkQPEL.Name = "chkQPEL"
        Me.chkQPEL.Size = New System.Drawing.Size(152, 19)
        Me.chkQPEL.TabIndex = 97
        Me.chkQPEL.Text = "Quarter pixel ME (QPEL)"
        Me.tt.SetToolTip(Me.chkQPEL, resources.GetString("chkQPEL.ToolTip"))
        Me.chkQPEL.UseVisualStyleBackColor = True
        '
        'cmbVHQ
        '
        Me.cmbVHQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVHQ.FormattingEnabled = True
        Me.cmbVHQ.Items.AddRange(New Object() {"Off", "Mode decision", "Limited search", "Medium search", "Wide search"})
        Me.cmbVHQ.Location = New System.Drawing.Point(78, 32)
        Me.cmbVHQ.MaxDropDownItems = 20
        Me.cmbVHQ.Name = "cmbVHQ"
        Me.cmbVHQ.Size = New System.Drawing.Size(181, 23)
        Me.cmbVHQ.TabIndex = 136
        Me.tt.SetToolTip(Me.cmbVHQ, resources.GetString("cmbVHQ.ToolTip"))
        '
        'lblVHQ
        '
        Me.lblVHQ.AutoSize = True
        Me.lblVHQ.Location = New System.Drawing.Point(3, 33)
        Me.lblVHQ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblVHQ.Name = "lblVHQ"
        Me.lblVHQ.Size = New System.Drawing.Size(69, 15)
        Me.lblVHQ.TabIndex = 137
        Me.lblVHQ.Text = "VHQ mode:"
        Me.tt.SetToolTip(Me.lblVHQ, "Level of Rate Distortion Optimizations")
        '
        'lblMECmp
        '
        Me.lblMECmp.AutoSize = True
        Me.lblMECmp.Location = New System.Drawing.Point(3, 4)
        Me.lblMECmp.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblMECmp.Name = "lblMECmp"
        Me.lblMECmp.Size = New System.Drawing.Size(48, 15)
        Me.lblMECmp.TabIndex = 129
        Me.lblMECmp.Text = "Quality:"
        Me.tt.SetToolTip(Me.lblMECmp, resources.GetString("lblMECmp.ToolTip"))
        '
        'cmbMEQuality
        '
        Me.cmbMEQuality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMEQuality.FormattingEnabled = True
        Me.cmbMEQuality.Items.AddRange(New Object() {"None", "Very low", "Low", "Medium", "High", "Very high", "Maximum"})
        Me.cmbMEQuality.Location = New System.Drawing.Point(78, 3)
        Me.cmbMEQuality.MaxDropDownItems = 20
        Me.cmbMEQuality.Name = "cmbMEQuality"
        Me.cmbMEQuality.Size = New System.Drawing.Size(182, 23)
        Me.cmbMEQuality.TabIndex = 22
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel12)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 293)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(373, 142)
        Me.GroupBox1.TabIndex = 131
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Miscellaneous"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 2
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel12.Controls.Add(Me.cmbFieldOrder, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.chkPacked, 0, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.chkInterlaced, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.chkGRAY, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.chkCartoon, 0, 2)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 4
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(350, 115)
        Me.TableLayoutPanel12.TabIndex = 160
        '
        'cmbFieldOrder
        '
        Me.cmbFieldOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFieldOrder.Enabled = False
        Me.cmbFieldOrder.FormattingEnabled = True
        Me.cmbFieldOrder.Items.AddRange(New Object() {"Top Field First", "Bottom Field First"})
        Me.cmbFieldOrder.Location = New System.Drawing.Point(146, 3)
        Me.cmbFieldOrder.MaxDropDownItems = 20
        Me.cmbFieldOrder.Name = "cmbFieldOrder"
        Me.cmbFieldOrder.Size = New System.Drawing.Size(150, 23)
        Me.cmbFieldOrder.TabIndex = 161
        Me.tt.SetToolTip(Me.cmbFieldOrder, resources.GetString("cmbFieldOrder.ToolTip"))
        '
        'chkPacked
        '
        Me.chkPacked.AutoSize = True
        Me.TableLayoutPanel12.SetColumnSpan(Me.chkPacked, 2)
        Me.chkPacked.Location = New System.Drawing.Point(6, 85)
        Me.chkPacked.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkPacked.Name = "chkPacked"
        Me.chkPacked.Size = New System.Drawing.Size(117, 19)
        Me.chkPacked.TabIndex = 143
        Me.chkPacked.Text = "Packed bitstream"
        Me.tt.SetToolTip(Me.chkPacked, resources.GetString("chkPacked.ToolTip"))
        Me.chkPacked.UseVisualStyleBackColor = True
        '
        'chkInterlaced
        '
        Me.chkInterlaced.AutoSize = True
        Me.chkInterlaced.Location = New System.Drawing.Point(6, 4)
        Me.chkInterlaced.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkInterlaced.Name = "chkInterlaced"
        Me.chkInterlaced.Size = New System.Drawing.Size(134, 19)
        Me.chkInterlaced.TabIndex = 142
        Me.chkInterlaced.Text = "Interlaced encoding:"
        Me.tt.SetToolTip(Me.chkInterlaced, "Encode the fields of interlaced video material. Turn this option on for interlace" & _
                "d content.")
        Me.chkInterlaced.UseVisualStyleBackColor = True
        '
        'chkGRAY
        '
        Me.chkGRAY.AutoSize = True
        Me.TableLayoutPanel12.SetColumnSpan(Me.chkGRAY, 2)
        Me.chkGRAY.Location = New System.Drawing.Point(6, 33)
        Me.chkGRAY.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkGRAY.Name = "chkGRAY"
        Me.chkGRAY.Size = New System.Drawing.Size(110, 19)
        Me.chkGRAY.TabIndex = 141
        Me.chkGRAY.Text = "Grayscale mode"
        Me.tt.SetToolTip(Me.chkGRAY, "Make Xvid discard chroma planes so the encoded video is grayscale only." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note that this does not speed up encodi" & _
                "ng, it just prevents chroma data" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from being written in the last stage of encoding.")
        Me.chkGRAY.UseVisualStyleBackColor = True
        '
        'chkCartoon
        '
        Me.chkCartoon.AutoSize = True
        Me.TableLayoutPanel12.SetColumnSpan(Me.chkCartoon, 2)
        Me.chkCartoon.Location = New System.Drawing.Point(6, 59)
        Me.chkCartoon.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkCartoon.Name = "chkCartoon"
        Me.chkCartoon.Size = New System.Drawing.Size(211, 19)
        Me.chkCartoon.TabIndex = 140
        Me.chkCartoon.Text = "Cartoon mode (for cartoon/anime)"
        Me.tt.SetToolTip(Me.chkCartoon, "Activate this if your encoded sequence is an anime/cartoon." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It modifies some Xvid internal thres" & _
                "holds so Xvid takes better decisions" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on frame types and motion vectors for flat l" & _
                "ooking cartoons.")
        Me.chkCartoon.UseVisualStyleBackColor = True
        '
        'tabQuantization
        '
        Me.tabQuantization.Controls.Add(Me.FlowLayoutPanel3)
        Me.tabQuantization.Location = New System.Drawing.Point(4, 24)
        Me.tabQuantization.Name = "tabQuantization"
        Me.tabQuantization.Padding = New System.Windows.Forms.Padding(3)
        Me.tabQuantization.Size = New System.Drawing.Size(397, 487)
        Me.tabQuantization.TabIndex = 2
        Me.tabQuantization.Text = "Quantization"
        Me.tabQuantization.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.GroupBox15)
        Me.FlowLayoutPanel3.Controls.Add(Me.GroupBox6)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Padding = New System.Windows.Forms.Padding(3)
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(391, 481)
        Me.FlowLayoutPanel3.TabIndex = 132
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox15.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(375, 85)
        Me.GroupBox15.TabIndex = 3
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Quantization Type"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.pQuantType, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkTrellis, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblQuantType, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(357, 60)
        Me.TableLayoutPanel2.TabIndex = 160
        '
        'pQuantType
        '
        Me.pQuantType.Controls.Add(Me.optH263)
        Me.pQuantType.Controls.Add(Me.optMPEG)
        Me.pQuantType.Location = New System.Drawing.Point(110, 0)
        Me.pQuantType.Margin = New System.Windows.Forms.Padding(0)
        Me.pQuantType.Name = "pQuantType"
        Me.pQuantType.Size = New System.Drawing.Size(230, 24)
        Me.pQuantType.TabIndex = 160
        '
        'optH263
        '
        Me.optH263.AutoSize = True
        Me.optH263.Checked = True
        Me.optH263.Location = New System.Drawing.Point(3, 3)
        Me.optH263.Name = "optH263"
        Me.optH263.Size = New System.Drawing.Size(52, 19)
        Me.optH263.TabIndex = 0
        Me.optH263.TabStop = True
        Me.optH263.Tag = "h263"
        Me.optH263.Text = "H263"
        Me.tt.SetToolTip(Me.optH263, "Produces smoother video")
        Me.optH263.UseVisualStyleBackColor = True
        '
        'optMPEG
        '
        Me.optMPEG.AutoSize = True
        Me.optMPEG.Location = New System.Drawing.Point(61, 3)
        Me.optMPEG.Name = "optMPEG"
        Me.optMPEG.Size = New System.Drawing.Size(57, 19)
        Me.optMPEG.TabIndex = 1
        Me.optMPEG.Tag = "mpeg"
        Me.optMPEG.Text = "MPEG"
        Me.tt.SetToolTip(Me.optMPEG, "Preserves more detail")
        Me.optMPEG.UseVisualStyleBackColor = True
        '
        'chkTrellis
        '
        Me.chkTrellis.AutoSize = True
        Me.chkTrellis.Checked = True
        Me.chkTrellis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel2.SetColumnSpan(Me.chkTrellis, 2)
        Me.chkTrellis.Location = New System.Drawing.Point(6, 34)
        Me.chkTrellis.Margin = New System.Windows.Forms.Padding(6, 10, 3, 3)
        Me.chkTrellis.Name = "chkTrellis"
        Me.chkTrellis.Size = New System.Drawing.Size(176, 19)
        Me.chkTrellis.TabIndex = 125
        Me.chkTrellis.Text = "Trellis searched quantization"
        Me.tt.SetToolTip(Me.chkTrellis, resources.GetString("chkTrellis.ToolTip"))
        Me.chkTrellis.UseVisualStyleBackColor = True
        '
        'lblQuantType
        '
        Me.lblQuantType.AutoSize = True
        Me.lblQuantType.Location = New System.Drawing.Point(3, 4)
        Me.lblQuantType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblQuantType.Name = "lblQuantType"
        Me.lblQuantType.Size = New System.Drawing.Size(104, 15)
        Me.lblQuantType.TabIndex = 129
        Me.lblQuantType.Text = "Quantization type:"
        Me.tt.SetToolTip(Me.lblQuantType, resources.GetString("lblQuantType.ToolTip"))
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TableLayoutPanel8)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 97)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(375, 179)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Quantizers"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 3
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.Controls.Add(Me.numQMaxBFrame, 2, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.numBFrameQOffset, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.numQMaxPFrame, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.numBFrameQRatio, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label24, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label25, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.numQMaxIFrame, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblQPMinMaxP, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblQPMinMaxB, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.numQMinIFrame, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.numQMinPFrame, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.numQMinBFrame, 1, 2)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 5
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(357, 150)
        Me.TableLayoutPanel8.TabIndex = 166
        '
        'numQMaxBFrame
        '
        Me.numQMaxBFrame.Location = New System.Drawing.Point(209, 61)
        Me.numQMaxBFrame.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQMaxBFrame.Name = "numQMaxBFrame"
        Me.numQMaxBFrame.Size = New System.Drawing.Size(80, 23)
        Me.numQMaxBFrame.TabIndex = 166
        Me.numQMaxBFrame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQMaxBFrame.Value = New Decimal(New Integer() {31, 0, 0, 0})
        '
        'numBFrameQOffset
        '
        Me.numBFrameQOffset.Location = New System.Drawing.Point(123, 119)
        Me.numBFrameQOffset.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numBFrameQOffset.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.numBFrameQOffset.Name = "numBFrameQOffset"
        Me.numBFrameQOffset.Size = New System.Drawing.Size(80, 23)
        Me.numBFrameQOffset.TabIndex = 165
        Me.numBFrameQOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBFrameQOffset.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'numQMaxPFrame
        '
        Me.numQMaxPFrame.Location = New System.Drawing.Point(209, 32)
        Me.numQMaxPFrame.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQMaxPFrame.Name = "numQMaxPFrame"
        Me.numQMaxPFrame.Size = New System.Drawing.Size(80, 23)
        Me.numQMaxPFrame.TabIndex = 165
        Me.numQMaxPFrame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQMaxPFrame.Value = New Decimal(New Integer() {31, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 3)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 15)
        Me.Label12.TabIndex = 135
        Me.Label12.Text = "I-Frame (Min/Max):"
        '
        'numBFrameQRatio
        '
        Me.numBFrameQRatio.Location = New System.Drawing.Point(123, 90)
        Me.numBFrameQRatio.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numBFrameQRatio.Name = "numBFrameQRatio"
        Me.numBFrameQRatio.Size = New System.Drawing.Size(80, 23)
        Me.numBFrameQRatio.TabIndex = 164
        Me.numBFrameQRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBFrameQRatio.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 91)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(104, 15)
        Me.Label24.TabIndex = 145
        Me.Label24.Text = "B-Frame QP Ratio:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 120)
        Me.Label25.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(109, 15)
        Me.Label25.TabIndex = 147
        Me.Label25.Text = "B-Frame QP Offset:"
        '
        'numQMaxIFrame
        '
        Me.numQMaxIFrame.Location = New System.Drawing.Point(209, 3)
        Me.numQMaxIFrame.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQMaxIFrame.Name = "numQMaxIFrame"
        Me.numQMaxIFrame.Size = New System.Drawing.Size(80, 23)
        Me.numQMaxIFrame.TabIndex = 164
        Me.numQMaxIFrame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQMaxIFrame.Value = New Decimal(New Integer() {31, 0, 0, 0})
        '
        'lblQPMinMaxP
        '
        Me.lblQPMinMaxP.AutoSize = True
        Me.lblQPMinMaxP.Location = New System.Drawing.Point(3, 32)
        Me.lblQPMinMaxP.Margin = New System.Windows.Forms.Padding(3)
        Me.lblQPMinMaxP.Name = "lblQPMinMaxP"
        Me.lblQPMinMaxP.Size = New System.Drawing.Size(114, 15)
        Me.lblQPMinMaxP.TabIndex = 136
        Me.lblQPMinMaxP.Text = "P-Frame (Min/Max):"
        '
        'lblQPMinMaxB
        '
        Me.lblQPMinMaxB.AutoSize = True
        Me.lblQPMinMaxB.Location = New System.Drawing.Point(3, 61)
        Me.lblQPMinMaxB.Margin = New System.Windows.Forms.Padding(3)
        Me.lblQPMinMaxB.Name = "lblQPMinMaxB"
        Me.lblQPMinMaxB.Size = New System.Drawing.Size(114, 15)
        Me.lblQPMinMaxB.TabIndex = 137
        Me.lblQPMinMaxB.Text = "B-Frame (Min/Max):"
        '
        'numQMinIFrame
        '
        Me.numQMinIFrame.Location = New System.Drawing.Point(123, 3)
        Me.numQMinIFrame.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQMinIFrame.Name = "numQMinIFrame"
        Me.numQMinIFrame.Size = New System.Drawing.Size(80, 23)
        Me.numQMinIFrame.TabIndex = 163
        Me.numQMinIFrame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQMinIFrame.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'numQMinPFrame
        '
        Me.numQMinPFrame.Location = New System.Drawing.Point(123, 32)
        Me.numQMinPFrame.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQMinPFrame.Name = "numQMinPFrame"
        Me.numQMinPFrame.Size = New System.Drawing.Size(80, 23)
        Me.numQMinPFrame.TabIndex = 164
        Me.numQMinPFrame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQMinPFrame.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'numQMinBFrame
        '
        Me.numQMinBFrame.Location = New System.Drawing.Point(123, 61)
        Me.numQMinBFrame.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQMinBFrame.Name = "numQMinBFrame"
        Me.numQMinBFrame.Size = New System.Drawing.Size(80, 23)
        Me.numQMinBFrame.TabIndex = 165
        Me.numQMinBFrame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQMinBFrame.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'tabZones
        '
        Me.tabZones.Controls.Add(Me.FlowLayoutPanel1)
        Me.tabZones.Location = New System.Drawing.Point(4, 24)
        Me.tabZones.Name = "tabZones"
        Me.tabZones.Size = New System.Drawing.Size(397, 487)
        Me.tabZones.TabIndex = 8
        Me.tabZones.Text = "Zones"
        Me.tabZones.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.grpZones)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(397, 487)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'grpZones
        '
        Me.grpZones.Controls.Add(Me.cmdZonesClear)
        Me.grpZones.Controls.Add(Me.cmdZoneAdd)
        Me.grpZones.Controls.Add(Me.txtZones)
        Me.grpZones.Location = New System.Drawing.Point(3, 3)
        Me.grpZones.Name = "grpZones"
        Me.grpZones.Size = New System.Drawing.Size(373, 177)
        Me.grpZones.TabIndex = 156
        Me.grpZones.TabStop = False
        Me.grpZones.Text = "Zones (For CBR or 2-Pass mode only)"
        '
        'cmdZonesClear
        '
        Me.cmdZonesClear.Location = New System.Drawing.Point(112, 134)
        Me.cmdZonesClear.Name = "cmdZonesClear"
        Me.cmdZonesClear.Size = New System.Drawing.Size(95, 30)
        Me.cmdZonesClear.TabIndex = 174
        Me.cmdZonesClear.Text = "Clear"
        Me.cmdZonesClear.UseVisualStyleBackColor = True
        '
        'cmdZoneAdd
        '
        Me.cmdZoneAdd.Location = New System.Drawing.Point(11, 134)
        Me.cmdZoneAdd.Name = "cmdZoneAdd"
        Me.cmdZoneAdd.Size = New System.Drawing.Size(95, 30)
        Me.cmdZoneAdd.TabIndex = 173
        Me.cmdZoneAdd.Text = "Add"
        Me.cmdZoneAdd.UseVisualStyleBackColor = True
        '
        'txtZones
        '
        Me.txtZones.Location = New System.Drawing.Point(11, 22)
        Me.txtZones.Multiline = True
        Me.txtZones.Name = "txtZones"
        Me.txtZones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtZones.Size = New System.Drawing.Size(352, 106)
        Me.txtZones.TabIndex = 4
        '
        'dlgPresetOpen
        '
        Me.dlgPresetOpen.DefaultExt = "xml"
        Me.dlgPresetOpen.Filter = "FFCoder preset file (*.xml)|*.xml"
        '
        'dlgPresetSave
        '
        Me.dlgPresetSave.DefaultExt = "xml"
        Me.dlgPresetSave.Filter = "FFCoder preset file (*.xml)|*.xml"
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'dlgPresetImport
        '
        Me.dlgPresetImport.Filter = "MeGUI Xvid preset file (*.xml)|*.xml"
        Me.dlgPresetImport.Multiselect = True
        '
        'frmLibxvid
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(440, 615)
        Me.Controls.Add(Me.pForm)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLibxvid"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XVID  (libxvidcore)"
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.tcMain.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.FlowLayoutPanel6.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.pSlider.ResumeLayout(False)
        Me.pSlider.PerformLayout()
        CType(Me.trbQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pEncodingMode.ResumeLayout(False)
        Me.pEncodingMode.PerformLayout()
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQuantizer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.imgXVIDLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.numVBVPeakRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVBVBufferSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVBVMaxrate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRC.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.grpRC.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.numAveragingPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numReactionDelayFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSmoothingBufferSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOverflow.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.numOverflowMaxDegradation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOverflowMaxImprovement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOverflowStrength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpIFrameTuning.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        CType(Me.numKeyframeBoost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKeyframeReduction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKeyframeThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCC.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.numCurveCompressionLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCurveCompressionHigh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFrames.ResumeLayout(False)
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.numKeyIntMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKeyIntMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBFrames.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.numBFrameMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBFrameThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabME.ResumeLayout(False)
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.tabQuantization.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.pQuantType.ResumeLayout(False)
        Me.pQuantType.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.numQMaxBFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBFrameQOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQMaxPFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBFrameQRatio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQMaxIFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQMinIFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQMinPFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQMinBFrame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabZones.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.grpZones.ResumeLayout(False)
        Me.grpZones.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
