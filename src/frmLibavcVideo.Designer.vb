<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLibavcVideo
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

    Private components As System.ComponentModel.IContainer
    Friend WithEvents cmdRestoreDefaults As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents miFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miQuickLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTargetSizeEnabled As System.Windows.Forms.Label
    Friend WithEvents pSlider As System.Windows.Forms.Panel
    Friend WithEvents lblSlider1 As System.Windows.Forms.Label
    Friend WithEvents lblSlider2 As System.Windows.Forms.Label
    Friend WithEvents trbQuality As Dotnetrix.Controls.TrackBar
    Friend WithEvents pEncodingMode As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblQuantizer As System.Windows.Forms.Label
    Friend WithEvents lblBitrate As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbFourCC As System.Windows.Forms.ComboBox
    Friend WithEvents chkFourCC As System.Windows.Forms.CheckBox
    Friend WithEvents chkAspect As System.Windows.Forms.CheckBox
    Friend WithEvents cmbAspect As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tabRC As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents optLavc As System.Windows.Forms.RadioButton
    Friend WithEvents optXVID As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tabFrames As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pFrames As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pBFrames1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabME As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents FlowLayoutPanel6 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tabQuantization As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel10 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents optH263 As System.Windows.Forms.RadioButton
    Friend WithEvents optMPEG As System.Windows.Forms.RadioButton
    Friend WithEvents tabAdvanced As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel11 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dlgPresetSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgPresetOpen As System.Windows.Forms.OpenFileDialog

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLibavcVideo))
        Me.pForm = New System.Windows.Forms.Panel()
        Me.cmdRestoreDefaults = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.miFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.miLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.miQuickLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.tcMain = New System.Windows.Forms.TabControl()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lblTargetSizeEnabled = New System.Windows.Forms.Label()
        Me.pSlider = New System.Windows.Forms.Panel()
        Me.lblSlider1 = New System.Windows.Forms.Label()
        Me.lblSlider2 = New System.Windows.Forms.Label()
        Me.trbQuality = New Dotnetrix.Controls.TrackBar()
        Me.pEncodingMode = New System.Windows.Forms.TableLayoutPanel()
        Me.numBitrate = New System.Windows.Forms.NumericUpDown()
        Me.cmbVideoMode = New System.Windows.Forms.ComboBox()
        Me.numQuantizer = New System.Windows.Forms.NumericUpDown()
        Me.lblQuantizer = New System.Windows.Forms.Label()
        Me.lblBitrate = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbFourCC = New System.Windows.Forms.ComboBox()
        Me.chkFourCC = New System.Windows.Forms.CheckBox()
        Me.numVStrict = New System.Windows.Forms.NumericUpDown()
        Me.chkAspect = New System.Windows.Forms.CheckBox()
        Me.cmbAspect = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tabRC = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.grpRC_2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.numInitialComplexity = New System.Windows.Forms.NumericUpDown()
        Me.numMaxrate = New System.Windows.Forms.NumericUpDown()
        Me.numMinrate = New System.Windows.Forms.NumericUpDown()
        Me.pRCStrategy = New System.Windows.Forms.FlowLayoutPanel()
        Me.optLavc = New System.Windows.Forms.RadioButton()
        Me.optXVID = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtRC_equation = New System.Windows.Forms.TextBox()
        Me.lblRC_eq = New System.Windows.Forms.Label()
        Me.lblRC_Init = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numBitrateTolerance = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblMaxrate = New System.Windows.Forms.Label()
        Me.lblMinrate = New System.Windows.Forms.Label()
        Me.numInitialOccupancy = New System.Windows.Forms.NumericUpDown()
        Me.numBufferSize = New System.Windows.Forms.NumericUpDown()
        Me.tabFrames = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.pFrames = New System.Windows.Forms.TableLayoutPanel()
        Me.chkCGOP = New System.Windows.Forms.CheckBox()
        Me.numSCFactor = New System.Windows.Forms.NumericUpDown()
        Me.lblGOP = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.numSCThreshold = New System.Windows.Forms.NumericUpDown()
        Me.numKeyInt = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grpBFrames = New System.Windows.Forms.GroupBox()
        Me.pBFrames1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkBFrames = New System.Windows.Forms.CheckBox()
        Me.numBFrameScale = New System.Windows.Forms.NumericUpDown()
        Me.numBFrameMax = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblBFrames = New System.Windows.Forms.Label()
        Me.lblB_strategy = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numBFrameRefine = New System.Windows.Forms.NumericUpDown()
        Me.numBFrameStrategy = New System.Windows.Forms.NumericUpDown()
        Me.numBFrameSensitivity = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tabME = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.numLastPredictorCount = New System.Windows.Forms.NumericUpDown()
        Me.numDiaSize = New System.Windows.Forms.NumericUpDown()
        Me.lblDiaSize = New System.Windows.Forms.Label()
        Me.cmbMEMethod = New System.Windows.Forms.ComboBox()
        Me.numMERange = New System.Windows.Forms.NumericUpDown()
        Me.lblME_method = New System.Windows.Forms.Label()
        Me.lblLastPredictor = New System.Windows.Forms.Label()
        Me.lblME_range = New System.Windows.Forms.Label()
        Me.grpMEPrepass = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkPreME = New System.Windows.Forms.CheckBox()
        Me.cmbPreME = New System.Windows.Forms.ComboBox()
        Me.numPreDiaSize = New System.Windows.Forms.NumericUpDown()
        Me.lblME_prepass = New System.Windows.Forms.Label()
        Me.lblPreDiaSize = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbSubCmp = New System.Windows.Forms.ComboBox()
        Me.cmbMECmp = New System.Windows.Forms.ComboBox()
        Me.cmbPreCmp = New System.Windows.Forms.ComboBox()
        Me.cmbMBCmp = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tabME2 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.grpMacroblock = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.pMBD = New System.Windows.Forms.FlowLayoutPanel()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.chk4MV = New System.Windows.Forms.CheckBox()
        Me.chkMV0 = New System.Windows.Forms.CheckBox()
        Me.chkQPRD = New System.Windows.Forms.CheckBox()
        Me.chkQPEL = New System.Windows.Forms.CheckBox()
        Me.lblMBD = New System.Windows.Forms.Label()
        Me.numQPelRefine = New System.Windows.Forms.NumericUpDown()
        Me.lblMV0Threshold = New System.Windows.Forms.Label()
        Me.numMV0Threshold = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkNON_LINEAR_Q = New System.Windows.Forms.CheckBox()
        Me.chkLOWDELAY = New System.Windows.Forms.CheckBox()
        Me.chkALT = New System.Windows.Forms.CheckBox()
        Me.chkPART = New System.Windows.Forms.CheckBox()
        Me.chkAIC = New System.Windows.Forms.CheckBox()
        Me.chkNAQ = New System.Windows.Forms.CheckBox()
        Me.chkBITEXACT = New System.Windows.Forms.CheckBox()
        Me.chkOBMC = New System.Windows.Forms.CheckBox()
        Me.chkAIV = New System.Windows.Forms.CheckBox()
        Me.chkUMV = New System.Windows.Forms.CheckBox()
        Me.chkSLICE = New System.Windows.Forms.CheckBox()
        Me.tabQuantization = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblI_QFactor = New System.Windows.Forms.Label()
        Me.numQBiasIntra = New System.Windows.Forms.NumericUpDown()
        Me.numQFactorPI = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numQScaleComp = New System.Windows.Forms.NumericUpDown()
        Me.numQScaleBlur = New System.Windows.Forms.NumericUpDown()
        Me.lblQComp = New System.Windows.Forms.Label()
        Me.lblQBlur = New System.Windows.Forms.Label()
        Me.numQMin = New System.Windows.Forms.NumericUpDown()
        Me.lblMinQ = New System.Windows.Forms.Label()
        Me.numQOffsetPI = New System.Windows.Forms.NumericUpDown()
        Me.numQMax = New System.Windows.Forms.NumericUpDown()
        Me.numQDiff = New System.Windows.Forms.NumericUpDown()
        Me.numQFactorPB = New System.Windows.Forms.NumericUpDown()
        Me.numQOffsetPB = New System.Windows.Forms.NumericUpDown()
        Me.numQBiasInter = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.pQuantType = New System.Windows.Forms.FlowLayoutPanel()
        Me.optH263 = New System.Windows.Forms.RadioButton()
        Me.optMPEG = New System.Windows.Forms.RadioButton()
        Me.chkCBP = New System.Windows.Forms.CheckBox()
        Me.chkTrellis = New System.Windows.Forms.CheckBox()
        Me.numQNS = New System.Windows.Forms.NumericUpDown()
        Me.lblDCT = New System.Windows.Forms.Label()
        Me.chkQNS = New System.Windows.Forms.CheckBox()
        Me.lblQuantType = New System.Windows.Forms.Label()
        Me.cmbDCT = New System.Windows.Forms.ComboBox()
        Me.tabAdvanced = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel11 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.numMaskPBlock = New System.Windows.Forms.NumericUpDown()
        Me.numMaskBorder = New System.Windows.Forms.NumericUpDown()
        Me.numMaskLumi = New System.Windows.Forms.NumericUpDown()
        Me.numMaskDarkness = New System.Windows.Forms.NumericUpDown()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.numMaskScplx = New System.Windows.Forms.NumericUpDown()
        Me.numMaskTcplx = New System.Windows.Forms.NumericUpDown()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.numElimChroma = New System.Windows.Forms.NumericUpDown()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.numElimLuma = New System.Windows.Forms.NumericUpDown()
        Me.grpRC_1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.numMBLMax = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.numLMin = New System.Windows.Forms.NumericUpDown()
        Me.numMBLMin = New System.Windows.Forms.NumericUpDown()
        Me.numLMax = New System.Windows.Forms.NumericUpDown()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgPresetSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgPresetOpen = New System.Windows.Forms.OpenFileDialog()
        Me.pForm.SuspendLayout()
        Me.msMain.SuspendLayout()
        Me.tcMain.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.pSlider.SuspendLayout()
        CType(Me.trbQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pEncodingMode.SuspendLayout()
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQuantizer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.numVStrict, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRC.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.grpRC_2.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        CType(Me.numInitialComplexity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMaxrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMinrate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pRCStrategy.SuspendLayout()
        CType(Me.numBitrateTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numInitialOccupancy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBufferSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFrames.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.pFrames.SuspendLayout()
        CType(Me.numSCFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSCThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKeyInt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBFrames.SuspendLayout()
        Me.pBFrames1.SuspendLayout()
        CType(Me.numBFrameScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBFrameMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBFrameRefine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBFrameStrategy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBFrameSensitivity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabME.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.numLastPredictorCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDiaSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMERange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMEPrepass.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.numPreDiaSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.tabME2.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.grpMacroblock.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.pMBD.SuspendLayout()
        CType(Me.numQPelRefine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMV0Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.tabQuantization.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.numQBiasIntra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQFactorPI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQScaleComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQScaleBlur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQOffsetPI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQDiff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQFactorPB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQOffsetPB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQBiasInter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.pQuantType.SuspendLayout()
        CType(Me.numQNS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAdvanced.SuspendLayout()
        Me.FlowLayoutPanel11.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.numMaskPBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMaskBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMaskLumi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMaskDarkness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMaskScplx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMaskTcplx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        CType(Me.numElimChroma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numElimLuma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRC_1.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.numMBLMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMBLMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'pForm
        Me.pForm.Controls.Add(Me.cmdRestoreDefaults)
        Me.pForm.Controls.Add(Me.cmdCancel)
        Me.pForm.Controls.Add(Me.cmdOK)
        Me.pForm.Controls.Add(Me.msMain)
        Me.pForm.Controls.Add(Me.tcMain)
        Me.pForm.Location = New System.Drawing.Point(0, 0)
        Me.pForm.Name = "pForm"
        Me.pForm.Size = New System.Drawing.Size(446, 579)
        Me.pForm.TabIndex = 1
        'cmdRestoreDefaults
        Me.cmdRestoreDefaults.Location = New System.Drawing.Point(7, 543)
        Me.cmdRestoreDefaults.Name = "cmdRestoreDefaults"
        Me.cmdRestoreDefaults.Size = New System.Drawing.Size(175, 30)
        Me.cmdRestoreDefaults.TabIndex = 168
        Me.cmdRestoreDefaults.Text = "Defaults"
        Me.cmdRestoreDefaults.UseVisualStyleBackColor = True
        'cmdCancel
        Me.cmdCancel.Location = New System.Drawing.Point(314, 543)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 30)
        Me.cmdCancel.TabIndex = 167
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        'cmdOK
        Me.cmdOK.Location = New System.Drawing.Point(188, 543)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(120, 30)
        Me.cmdOK.TabIndex = 165
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        'msMain
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miFile})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(446, 24)
        Me.msMain.TabIndex = 166
        Me.msMain.Text = "MenuStrip1"
        'miFile
        Me.miFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miSave, Me.miLoad, Me.ToolStripSeparator1, Me.miQuickLoad})
        Me.miFile.Name = "miFile"
        Me.miFile.Size = New System.Drawing.Size(51, 20)
        Me.miFile.Text = "Preset"
        'miSave
        Me.miSave.Name = "miSave"
        Me.miSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.miSave.Size = New System.Drawing.Size(184, 22)
        Me.miSave.Text = "Save preset..."
        'miLoad
        Me.miLoad.Name = "miLoad"
        Me.miLoad.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.miLoad.Size = New System.Drawing.Size(184, 22)
        Me.miLoad.Text = "Load preset..."
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(181, 6)
        'miQuickLoad
        Me.miQuickLoad.Name = "miQuickLoad"
        Me.miQuickLoad.Size = New System.Drawing.Size(184, 22)
        Me.miQuickLoad.Text = "Quick load"
        'tcMain
        Me.tcMain.Controls.Add(Me.tabGeneral)
        Me.tcMain.Controls.Add(Me.tabRC)
        Me.tcMain.Controls.Add(Me.tabFrames)
        Me.tcMain.Controls.Add(Me.tabME)
        Me.tcMain.Controls.Add(Me.tabME2)
        Me.tcMain.Controls.Add(Me.tabQuantization)
        Me.tcMain.Controls.Add(Me.tabAdvanced)
        Me.tcMain.Location = New System.Drawing.Point(8, 33)
        Me.tcMain.Multiline = True
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.ShowToolTips = True
        Me.tcMain.Size = New System.Drawing.Size(430, 495)
        Me.tcMain.TabIndex = 0
        'tabGeneral
        Me.tabGeneral.Controls.Add(Me.FlowLayoutPanel1)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 24)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(422, 467)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        'FlowLayoutPanel1
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox10)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox3)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(416, 461)
        Me.FlowLayoutPanel1.TabIndex = 133
        'GroupBox10
        Me.GroupBox10.Controls.Add(Me.lblTargetSizeEnabled)
        Me.GroupBox10.Controls.Add(Me.pSlider)
        Me.GroupBox10.Controls.Add(Me.pEncodingMode)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(400, 200)
        Me.GroupBox10.TabIndex = 132
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Encoding Mode"
        'lblTargetSizeEnabled
        Me.lblTargetSizeEnabled.Location = New System.Drawing.Point(5, 181)
        Me.lblTargetSizeEnabled.Name = "lblTargetSizeEnabled"
        Me.lblTargetSizeEnabled.Size = New System.Drawing.Size(383, 45)
        Me.lblTargetSizeEnabled.TabIndex = 167
        Me.lblTargetSizeEnabled.Text = "Target size is selected in the main window." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Video will be encoded in two passes." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Video bitrate will be calculated automatically" & _
            "."
        Me.lblTargetSizeEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'pSlider
        Me.pSlider.Controls.Add(Me.lblSlider1)
        Me.pSlider.Controls.Add(Me.lblSlider2)
        Me.pSlider.Controls.Add(Me.trbQuality)
        Me.pSlider.Location = New System.Drawing.Point(6, 120)
        Me.pSlider.Name = "pSlider"
        Me.pSlider.Size = New System.Drawing.Size(385, 64)
        Me.pSlider.TabIndex = 166
        'lblSlider1
        Me.lblSlider1.AutoSize = True
        Me.lblSlider1.Location = New System.Drawing.Point(3, 40)
        Me.lblSlider1.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSlider1.Name = "lblSlider1"
        Me.lblSlider1.Size = New System.Drawing.Size(87, 15)
        Me.lblSlider1.TabIndex = 169
        Me.lblSlider1.Text = "Higher Quality "
        'lblSlider2
        Me.lblSlider2.AutoSize = True
        Me.lblSlider2.Location = New System.Drawing.Point(293, 40)
        Me.lblSlider2.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSlider2.Name = "lblSlider2"
        Me.lblSlider2.Size = New System.Drawing.Size(67, 15)
        Me.lblSlider2.TabIndex = 848
        Me.lblSlider2.Text = "Smaller File"
        'trbQuality
        Me.trbQuality.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trbQuality.Location = New System.Drawing.Point(0, 0)
        Me.trbQuality.Maximum = 31
        Me.trbQuality.Minimum = 1
        Me.trbQuality.Name = "trbQuality"
        Me.trbQuality.Size = New System.Drawing.Size(385, 64)
        Me.trbQuality.TabIndex = 846
        Me.trbQuality.Value = 4
        'pEncodingMode
        Me.pEncodingMode.ColumnCount = 3
        Me.pEncodingMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pEncodingMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pEncodingMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pEncodingMode.Controls.Add(Me.numBitrate, 1, 1)
        Me.pEncodingMode.Controls.Add(Me.cmbVideoMode, 1, 0)
        Me.pEncodingMode.Controls.Add(Me.numQuantizer, 1, 2)
        Me.pEncodingMode.Controls.Add(Me.lblQuantizer, 0, 2)
        Me.pEncodingMode.Controls.Add(Me.lblBitrate, 0, 1)
        Me.pEncodingMode.Controls.Add(Me.Label15, 0, 0)
        Me.pEncodingMode.Location = New System.Drawing.Point(5, 20)
        Me.pEncodingMode.Name = "pEncodingMode"
        Me.pEncodingMode.RowCount = 4
        Me.pEncodingMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pEncodingMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pEncodingMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pEncodingMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pEncodingMode.Size = New System.Drawing.Size(386, 94)
        Me.pEncodingMode.TabIndex = 0
        'numBitrate
        Me.numBitrate.Location = New System.Drawing.Point(89, 32)
        Me.numBitrate.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.numBitrate.Name = "numBitrate"
        Me.numBitrate.Size = New System.Drawing.Size(80, 23)
        Me.numBitrate.TabIndex = 169
        Me.numBitrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBitrate.Value = New Decimal(New Integer() {1200, 0, 0, 0})
        'cmbVideoMode
        Me.pEncodingMode.SetColumnSpan(Me.cmbVideoMode, 2)
        Me.cmbVideoMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVideoMode.FormattingEnabled = True
        Me.cmbVideoMode.Items.AddRange(New Object() {"Average Bitrate (Single Pass)", "Constant Quantizer (Single Pass)", "Average Bitrate (Two Pass)"})
        Me.cmbVideoMode.Location = New System.Drawing.Point(89, 3)
        Me.cmbVideoMode.MaxDropDownItems = 25
        Me.cmbVideoMode.Name = "cmbVideoMode"
        Me.cmbVideoMode.Size = New System.Drawing.Size(234, 23)
        Me.cmbVideoMode.TabIndex = 24
        'numQuantizer
        Me.numQuantizer.Location = New System.Drawing.Point(89, 61)
        Me.numQuantizer.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQuantizer.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQuantizer.Name = "numQuantizer"
        Me.numQuantizer.Size = New System.Drawing.Size(80, 23)
        Me.numQuantizer.TabIndex = 168
        Me.numQuantizer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQuantizer.Value = New Decimal(New Integer() {4, 0, 0, 0})
        'lblQuantizer
        Me.lblQuantizer.AutoSize = True
        Me.lblQuantizer.Location = New System.Drawing.Point(3, 62)
        Me.lblQuantizer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblQuantizer.Name = "lblQuantizer"
        Me.lblQuantizer.Size = New System.Drawing.Size(61, 15)
        Me.lblQuantizer.TabIndex = 58
        Me.lblQuantizer.Text = "Quantizer:"
        'lblBitrate
        Me.lblBitrate.AutoSize = True
        Me.lblBitrate.Location = New System.Drawing.Point(3, 33)
        Me.lblBitrate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblBitrate.Name = "lblBitrate"
        Me.lblBitrate.Size = New System.Drawing.Size(80, 15)
        Me.lblBitrate.TabIndex = 58
        Me.lblBitrate.Text = "Bitrate (kbps):"
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 4)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 15)
        Me.Label15.TabIndex = 58
        Me.Label15.Text = "Mode:"
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel8)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 209)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(400, 235)
        Me.GroupBox3.TabIndex = 133
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "General"
        'TableLayoutPanel8
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.Controls.Add(Me.cmbFourCC, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.chkFourCC, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.numVStrict, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.chkAspect, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbAspect, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label19, 0, 2)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 4
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(361, 163)
        Me.TableLayoutPanel8.TabIndex = 134
        'cmbFourCC
        Me.cmbFourCC.Enabled = False
        Me.cmbFourCC.FormattingEnabled = True
        Me.cmbFourCC.Items.AddRange(New Object() {"XVID", "DIVX", "DX50", "DIV3", "DIV4", "DIV5", "MP4V", "FMP4"})
        Me.cmbFourCC.Location = New System.Drawing.Point(136, 3)
        Me.cmbFourCC.MaxDropDownItems = 20
        Me.cmbFourCC.Name = "cmbFourCC"
        Me.cmbFourCC.Size = New System.Drawing.Size(80, 23)
        Me.cmbFourCC.TabIndex = 136
        'chkFourCC
        Me.chkFourCC.AutoSize = True
        Me.chkFourCC.Location = New System.Drawing.Point(6, 4)
        Me.chkFourCC.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkFourCC.Name = "chkFourCC"
        Me.chkFourCC.Size = New System.Drawing.Size(121, 19)
        Me.chkFourCC.TabIndex = 135
        Me.chkFourCC.Text = "Force FourCC tag:"
        Me.chkFourCC.UseVisualStyleBackColor = True
        'numVStrict
        Me.numVStrict.Location = New System.Drawing.Point(136, 61)
        Me.numVStrict.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numVStrict.Minimum = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.numVStrict.Name = "numVStrict"
        Me.numVStrict.Size = New System.Drawing.Size(80, 23)
        Me.numVStrict.TabIndex = 169
        Me.numVStrict.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numVStrict.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        'chkAspect
        Me.chkAspect.AutoSize = True
        Me.chkAspect.Location = New System.Drawing.Point(6, 33)
        Me.chkAspect.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkAspect.Name = "chkAspect"
        Me.chkAspect.Size = New System.Drawing.Size(84, 19)
        Me.chkAspect.TabIndex = 171
        Me.chkAspect.Text = "Set Aspect:"
        Me.tt.SetToolTip(Me.chkAspect, "Store movie aspect internally, just like with MPEG files." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Much nicer than rescaling, because quality is not decreas" & _
                "ed.")
        Me.chkAspect.UseVisualStyleBackColor = True
        'cmbAspect
        Me.cmbAspect.Enabled = False
        Me.cmbAspect.FormattingEnabled = True
        Me.cmbAspect.Items.AddRange(New Object() {"1/1", "4/3", "16/9"})
        Me.cmbAspect.Location = New System.Drawing.Point(136, 32)
        Me.cmbAspect.MaxDropDownItems = 20
        Me.cmbAspect.Name = "cmbAspect"
        Me.cmbAspect.Size = New System.Drawing.Size(80, 23)
        Me.cmbAspect.TabIndex = 172
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 62)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(127, 15)
        Me.Label19.TabIndex = 173
        Me.Label19.Text = "Standards compliance:"
        'tabRC
        Me.tabRC.Controls.Add(Me.FlowLayoutPanel5)
        Me.tabRC.Location = New System.Drawing.Point(4, 24)
        Me.tabRC.Name = "tabRC"
        Me.tabRC.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRC.Size = New System.Drawing.Size(422, 467)
        Me.tabRC.TabIndex = 10
        Me.tabRC.Text = "RC"
        Me.tabRC.UseVisualStyleBackColor = True
        'FlowLayoutPanel5
        Me.FlowLayoutPanel5.Controls.Add(Me.grpRC_2)
        Me.FlowLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel5.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(416, 461)
        Me.FlowLayoutPanel5.TabIndex = 0
        'grpRC_2
        Me.grpRC_2.Controls.Add(Me.TableLayoutPanel18)
        Me.grpRC_2.Location = New System.Drawing.Point(3, 3)
        Me.grpRC_2.Name = "grpRC_2"
        Me.grpRC_2.Size = New System.Drawing.Size(400, 265)
        Me.grpRC_2.TabIndex = 98
        Me.grpRC_2.TabStop = False
        Me.grpRC_2.Text = "Rate Control"
        'TableLayoutPanel18
        Me.TableLayoutPanel18.ColumnCount = 3
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel18.Controls.Add(Me.numInitialComplexity, 2, 8)
        Me.TableLayoutPanel18.Controls.Add(Me.numMaxrate, 2, 5)
        Me.TableLayoutPanel18.Controls.Add(Me.numMinrate, 2, 4)
        Me.TableLayoutPanel18.Controls.Add(Me.pRCStrategy, 2, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.Label10, 0, 6)
        Me.TableLayoutPanel18.Controls.Add(Me.txtRC_equation, 2, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.lblRC_eq, 0, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.lblRC_Init, 0, 7)
        Me.TableLayoutPanel18.Controls.Add(Me.Label6, 0, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.Label1, 0, 3)
        Me.TableLayoutPanel18.Controls.Add(Me.numBitrateTolerance, 2, 3)
        Me.TableLayoutPanel18.Controls.Add(Me.Label12, 0, 8)
        Me.TableLayoutPanel18.Controls.Add(Me.lblMaxrate, 0, 5)
        Me.TableLayoutPanel18.Controls.Add(Me.lblMinrate, 0, 4)
        Me.TableLayoutPanel18.Controls.Add(Me.numInitialOccupancy, 1, 7)
        Me.TableLayoutPanel18.Controls.Add(Me.numBufferSize, 2, 6)
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 9
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(361, 239)
        Me.TableLayoutPanel18.TabIndex = 0
        'numInitialComplexity
        Me.numInitialComplexity.Location = New System.Drawing.Point(165, 205)
        Me.numInitialComplexity.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numInitialComplexity.Name = "numInitialComplexity"
        Me.numInitialComplexity.Size = New System.Drawing.Size(80, 23)
        Me.numInitialComplexity.TabIndex = 175
        Me.numInitialComplexity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numInitialComplexity, "0-1000")
        'numMaxrate
        Me.numMaxrate.Location = New System.Drawing.Point(165, 118)
        Me.numMaxrate.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numMaxrate.Name = "numMaxrate"
        Me.numMaxrate.Size = New System.Drawing.Size(80, 23)
        Me.numMaxrate.TabIndex = 173
        Me.numMaxrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'numMinrate
        Me.numMinrate.Location = New System.Drawing.Point(165, 89)
        Me.numMinrate.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numMinrate.Name = "numMinrate"
        Me.numMinrate.Size = New System.Drawing.Size(80, 23)
        Me.numMinrate.TabIndex = 170
        Me.numMinrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'pRCStrategy
        Me.pRCStrategy.Controls.Add(Me.optLavc)
        Me.pRCStrategy.Controls.Add(Me.optXVID)
        Me.pRCStrategy.Location = New System.Drawing.Point(162, 29)
        Me.pRCStrategy.Margin = New System.Windows.Forms.Padding(0)
        Me.pRCStrategy.Name = "pRCStrategy"
        Me.pRCStrategy.Size = New System.Drawing.Size(181, 28)
        Me.pRCStrategy.TabIndex = 167
        'optLavc
        Me.optLavc.AutoSize = True
        Me.optLavc.Checked = True
        Me.optLavc.Location = New System.Drawing.Point(3, 3)
        Me.optLavc.Name = "optLavc"
        Me.optLavc.Size = New System.Drawing.Size(49, 19)
        Me.optLavc.TabIndex = 168
        Me.optLavc.TabStop = True
        Me.optLavc.Tag = "0"
        Me.optLavc.Text = "Lavc"
        Me.optLavc.UseVisualStyleBackColor = True
        'optXVID
        Me.optXVID.AutoSize = True
        Me.optXVID.Location = New System.Drawing.Point(58, 3)
        Me.optXVID.Name = "optXVID"
        Me.optXVID.Size = New System.Drawing.Size(50, 19)
        Me.optXVID.TabIndex = 169
        Me.optXVID.Tag = "1"
        Me.optXVID.Text = "XVID"
        Me.optXVID.UseVisualStyleBackColor = True
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 148)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 15)
        Me.Label10.TabIndex = 167
        Me.Label10.Text = "Buffer size (kb):"
        'txtRC_equation
        Me.txtRC_equation.Location = New System.Drawing.Point(165, 3)
        Me.txtRC_equation.Name = "txtRC_equation"
        Me.txtRC_equation.Size = New System.Drawing.Size(177, 23)
        Me.txtRC_equation.TabIndex = 130
        Me.txtRC_equation.Text = "tex^qComp"
        Me.txtRC_equation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblRC_eq
        Me.lblRC_eq.AutoSize = True
        Me.lblRC_eq.Location = New System.Drawing.Point(3, 4)
        Me.lblRC_eq.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblRC_eq.Name = "lblRC_eq"
        Me.lblRC_eq.Size = New System.Drawing.Size(57, 15)
        Me.lblRC_eq.TabIndex = 131
        Me.lblRC_eq.Text = "Equation:"
        Me.tt.SetToolTip(Me.lblRC_eq, resources.GetString("lblRC_eq.ToolTip"))
        'lblRC_Init
        Me.lblRC_Init.AutoSize = True
        Me.lblRC_Init.Location = New System.Drawing.Point(3, 177)
        Me.lblRC_Init.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblRC_Init.Name = "lblRC_Init"
        Me.lblRC_Init.Size = New System.Drawing.Size(156, 15)
        Me.lblRC_Init.TabIndex = 129
        Me.lblRC_Init.Text = "Initial buffer occupancy (%):"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 33)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 15)
        Me.Label6.TabIndex = 139
        Me.Label6.Text = "Strategy:"
        Me.tt.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 61)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 15)
        Me.Label1.TabIndex = 164
        Me.Label1.Text = "Bitrate tolerance (kbps):"
        Me.tt.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        'numBitrateTolerance
        Me.numBitrateTolerance.Location = New System.Drawing.Point(165, 60)
        Me.numBitrateTolerance.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numBitrateTolerance.Name = "numBitrateTolerance"
        Me.numBitrateTolerance.Size = New System.Drawing.Size(80, 23)
        Me.numBitrateTolerance.TabIndex = 169
        Me.numBitrateTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBitrateTolerance.Value = New Decimal(New Integer() {8000, 0, 0, 0})
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 206)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 15)
        Me.Label12.TabIndex = 168
        Me.Label12.Text = "Initial complexity:"
        'lblMaxrate
        Me.lblMaxrate.AutoSize = True
        Me.lblMaxrate.Location = New System.Drawing.Point(3, 119)
        Me.lblMaxrate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblMaxrate.Name = "lblMaxrate"
        Me.lblMaxrate.Size = New System.Drawing.Size(137, 15)
        Me.lblMaxrate.TabIndex = 110
        Me.lblMaxrate.Text = "Maximum bitrate (kbps):"
        'lblMinrate
        Me.lblMinrate.AutoSize = True
        Me.lblMinrate.Location = New System.Drawing.Point(3, 90)
        Me.lblMinrate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblMinrate.Name = "lblMinrate"
        Me.lblMinrate.Size = New System.Drawing.Size(136, 15)
        Me.lblMinrate.TabIndex = 103
        Me.lblMinrate.Text = "Minimum bitrate (kbps):"
        'numInitialOccupancy
        Me.TableLayoutPanel18.SetColumnSpan(Me.numInitialOccupancy, 2)
        Me.numInitialOccupancy.Location = New System.Drawing.Point(165, 176)
        Me.numInitialOccupancy.Name = "numInitialOccupancy"
        Me.numInitialOccupancy.Size = New System.Drawing.Size(80, 23)
        Me.numInitialOccupancy.TabIndex = 157
        Me.numInitialOccupancy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numInitialOccupancy.Value = New Decimal(New Integer() {90, 0, 0, 0})
        'numBufferSize
        Me.numBufferSize.Location = New System.Drawing.Point(165, 147)
        Me.numBufferSize.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numBufferSize.Name = "numBufferSize"
        Me.numBufferSize.Size = New System.Drawing.Size(80, 23)
        Me.numBufferSize.TabIndex = 174
        Me.numBufferSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'tabFrames
        Me.tabFrames.Controls.Add(Me.FlowLayoutPanel3)
        Me.tabFrames.Location = New System.Drawing.Point(4, 24)
        Me.tabFrames.Name = "tabFrames"
        Me.tabFrames.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFrames.Size = New System.Drawing.Size(422, 467)
        Me.tabFrames.TabIndex = 6
        Me.tabFrames.Text = "Frames"
        Me.tabFrames.UseVisualStyleBackColor = True
        'FlowLayoutPanel3
        Me.FlowLayoutPanel3.Controls.Add(Me.GroupBox25)
        Me.FlowLayoutPanel3.Controls.Add(Me.grpBFrames)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(416, 461)
        Me.FlowLayoutPanel3.TabIndex = 0
        'GroupBox25
        Me.GroupBox25.Controls.Add(Me.pFrames)
        Me.GroupBox25.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(400, 147)
        Me.GroupBox25.TabIndex = 3
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Keyframes"
        'pFrames
        Me.pFrames.ColumnCount = 2
        Me.pFrames.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pFrames.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pFrames.Controls.Add(Me.chkCGOP, 0, 3)
        Me.pFrames.Controls.Add(Me.numSCFactor, 1, 2)
        Me.pFrames.Controls.Add(Me.lblGOP, 0, 0)
        Me.pFrames.Controls.Add(Me.Label8, 0, 2)
        Me.pFrames.Controls.Add(Me.numSCThreshold, 1, 1)
        Me.pFrames.Controls.Add(Me.numKeyInt, 1, 0)
        Me.pFrames.Controls.Add(Me.Label7, 0, 1)
        Me.pFrames.Location = New System.Drawing.Point(5, 20)
        Me.pFrames.Name = "pFrames"
        Me.pFrames.RowCount = 4
        Me.pFrames.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pFrames.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pFrames.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pFrames.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pFrames.Size = New System.Drawing.Size(295, 119)
        Me.pFrames.TabIndex = 131
        'chkCGOP
        Me.chkCGOP.AutoSize = True
        Me.pFrames.SetColumnSpan(Me.chkCGOP, 2)
        Me.chkCGOP.Location = New System.Drawing.Point(6, 90)
        Me.chkCGOP.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkCGOP.Name = "chkCGOP"
        Me.chkCGOP.Size = New System.Drawing.Size(156, 19)
        Me.chkCGOP.TabIndex = 81
        Me.chkCGOP.Text = "Closed group of pictures"
        Me.chkCGOP.UseVisualStyleBackColor = True
        'numSCFactor
        Me.numSCFactor.Location = New System.Drawing.Point(145, 61)
        Me.numSCFactor.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numSCFactor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSCFactor.Name = "numSCFactor"
        Me.numSCFactor.Size = New System.Drawing.Size(80, 23)
        Me.numSCFactor.TabIndex = 160
        Me.numSCFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSCFactor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'lblGOP
        Me.lblGOP.AutoSize = True
        Me.lblGOP.Location = New System.Drawing.Point(3, 4)
        Me.lblGOP.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblGOP.Name = "lblGOP"
        Me.lblGOP.Size = New System.Drawing.Size(106, 15)
        Me.lblGOP.TabIndex = 124
        Me.lblGOP.Tag = ""
        Me.lblGOP.Text = "Maximum interval:"
        Me.tt.SetToolTip(Me.lblGOP, resources.GetString("lblGOP.ToolTip"))
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 62)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 15)
        Me.Label8.TabIndex = 128
        Me.Label8.Text = "Scene change factor:"
        Me.tt.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        'numSCThreshold
        Me.numSCThreshold.Location = New System.Drawing.Point(145, 32)
        Me.numSCThreshold.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.numSCThreshold.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.numSCThreshold.Name = "numSCThreshold"
        Me.numSCThreshold.Size = New System.Drawing.Size(80, 23)
        Me.numSCThreshold.TabIndex = 159
        Me.numSCThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'numKeyInt
        Me.numKeyInt.Location = New System.Drawing.Point(145, 3)
        Me.numKeyInt.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.numKeyInt.Name = "numKeyInt"
        Me.numKeyInt.Size = New System.Drawing.Size(80, 23)
        Me.numKeyInt.TabIndex = 158
        Me.numKeyInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numKeyInt.Value = New Decimal(New Integer() {250, 0, 0, 0})
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 33)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 15)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "Scene change threshold:"
        Me.tt.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        'grpBFrames
        Me.grpBFrames.Controls.Add(Me.pBFrames1)
        Me.grpBFrames.Location = New System.Drawing.Point(3, 156)
        Me.grpBFrames.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.grpBFrames.Name = "grpBFrames"
        Me.grpBFrames.Size = New System.Drawing.Size(400, 204)
        Me.grpBFrames.TabIndex = 4
        Me.grpBFrames.TabStop = False
        Me.grpBFrames.Text = "B-Frames"
        'pBFrames1
        Me.pBFrames1.ColumnCount = 2
        Me.pBFrames1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pBFrames1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pBFrames1.Controls.Add(Me.chkBFrames, 0, 0)
        Me.pBFrames1.Controls.Add(Me.numBFrameScale, 1, 5)
        Me.pBFrames1.Controls.Add(Me.numBFrameMax, 1, 1)
        Me.pBFrames1.Controls.Add(Me.Label5, 0, 5)
        Me.pBFrames1.Controls.Add(Me.lblBFrames, 0, 1)
        Me.pBFrames1.Controls.Add(Me.lblB_strategy, 0, 2)
        Me.pBFrames1.Controls.Add(Me.Label2, 0, 4)
        Me.pBFrames1.Controls.Add(Me.numBFrameRefine, 1, 4)
        Me.pBFrames1.Controls.Add(Me.numBFrameStrategy, 1, 2)
        Me.pBFrames1.Controls.Add(Me.numBFrameSensitivity, 1, 3)
        Me.pBFrames1.Controls.Add(Me.Label9, 0, 3)
        Me.pBFrames1.Location = New System.Drawing.Point(5, 20)
        Me.pBFrames1.Name = "pBFrames1"
        Me.pBFrames1.RowCount = 7
        Me.pBFrames1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pBFrames1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pBFrames1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pBFrames1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pBFrames1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pBFrames1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pBFrames1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pBFrames1.Size = New System.Drawing.Size(295, 181)
        Me.pBFrames1.TabIndex = 166
        'chkBFrames
        Me.chkBFrames.AutoSize = True
        Me.pBFrames1.SetColumnSpan(Me.chkBFrames, 2)
        Me.chkBFrames.Location = New System.Drawing.Point(6, 3)
        Me.chkBFrames.Margin = New System.Windows.Forms.Padding(6, 3, 3, 6)
        Me.chkBFrames.Name = "chkBFrames"
        Me.chkBFrames.Size = New System.Drawing.Size(98, 19)
        Me.chkBFrames.TabIndex = 166
        Me.chkBFrames.Text = "Use B-Frames"
        Me.chkBFrames.UseVisualStyleBackColor = True
        'numBFrameScale
        Me.numBFrameScale.Location = New System.Drawing.Point(118, 147)
        Me.numBFrameScale.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numBFrameScale.Name = "numBFrameScale"
        Me.numBFrameScale.Size = New System.Drawing.Size(80, 23)
        Me.numBFrameScale.TabIndex = 162
        Me.numBFrameScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'numBFrameMax
        Me.numBFrameMax.Location = New System.Drawing.Point(118, 31)
        Me.numBFrameMax.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numBFrameMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBFrameMax.Name = "numBFrameMax"
        Me.numBFrameMax.Size = New System.Drawing.Size(80, 23)
        Me.numBFrameMax.TabIndex = 165
        Me.numBFrameMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBFrameMax.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 148)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 15)
        Me.Label5.TabIndex = 166
        Me.Label5.Text = "BRD Scale:"
        Me.tt.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        'lblBFrames
        Me.lblBFrames.AutoSize = True
        Me.lblBFrames.Location = New System.Drawing.Point(3, 32)
        Me.lblBFrames.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblBFrames.Name = "lblBFrames"
        Me.lblBFrames.Size = New System.Drawing.Size(98, 15)
        Me.lblBFrames.TabIndex = 123
        Me.lblBFrames.Tag = ""
        Me.lblBFrames.Text = "Max consecutive:"
        Me.tt.SetToolTip(Me.lblBFrames, "Maximum number of B-frames between non-B-frames")
        'lblB_strategy
        Me.lblB_strategy.AutoSize = True
        Me.lblB_strategy.Location = New System.Drawing.Point(3, 61)
        Me.lblB_strategy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblB_strategy.Name = "lblB_strategy"
        Me.lblB_strategy.Size = New System.Drawing.Size(53, 15)
        Me.lblB_strategy.TabIndex = 124
        Me.lblB_strategy.Text = "Strategy:"
        Me.tt.SetToolTip(Me.lblB_strategy, resources.GetString("lblB_strategy.ToolTip"))
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 119)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 15)
        Me.Label2.TabIndex = 165
        Me.Label2.Text = "Bidirectional refine:"
        Me.tt.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        'numBFrameRefine
        Me.numBFrameRefine.Location = New System.Drawing.Point(118, 118)
        Me.numBFrameRefine.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numBFrameRefine.Name = "numBFrameRefine"
        Me.numBFrameRefine.Size = New System.Drawing.Size(80, 23)
        Me.numBFrameRefine.TabIndex = 161
        Me.numBFrameRefine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'numBFrameStrategy
        Me.numBFrameStrategy.Location = New System.Drawing.Point(118, 60)
        Me.numBFrameStrategy.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numBFrameStrategy.Name = "numBFrameStrategy"
        Me.numBFrameStrategy.Size = New System.Drawing.Size(80, 23)
        Me.numBFrameStrategy.TabIndex = 163
        Me.numBFrameStrategy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'numBFrameSensitivity
        Me.numBFrameSensitivity.Location = New System.Drawing.Point(118, 89)
        Me.numBFrameSensitivity.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numBFrameSensitivity.Name = "numBFrameSensitivity"
        Me.numBFrameSensitivity.Size = New System.Drawing.Size(80, 23)
        Me.numBFrameSensitivity.TabIndex = 164
        Me.numBFrameSensitivity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBFrameSensitivity.Value = New Decimal(New Integer() {40, 0, 0, 0})
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 90)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 15)
        Me.Label9.TabIndex = 127
        Me.Label9.Text = "Sensitivity:"
        Me.tt.SetToolTip(Me.Label9, "Lower sensitivities will result in more B-frames." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Using more B-frames usually improves PSNR," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "but too many B-fram" & _
                "es can hurt quality in high-motion scenes.")
        'tabME
        Me.tabME.Controls.Add(Me.FlowLayoutPanel4)
        Me.tabME.Location = New System.Drawing.Point(4, 24)
        Me.tabME.Name = "tabME"
        Me.tabME.Padding = New System.Windows.Forms.Padding(3)
        Me.tabME.Size = New System.Drawing.Size(422, 467)
        Me.tabME.TabIndex = 7
        Me.tabME.Text = "ME"
        Me.tabME.UseVisualStyleBackColor = True
        'FlowLayoutPanel4
        Me.FlowLayoutPanel4.Controls.Add(Me.GroupBox14)
        Me.FlowLayoutPanel4.Controls.Add(Me.grpMEPrepass)
        Me.FlowLayoutPanel4.Controls.Add(Me.GroupBox1)
        Me.FlowLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel4.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(416, 461)
        Me.FlowLayoutPanel4.TabIndex = 1
        'GroupBox14
        Me.GroupBox14.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupBox14.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(400, 150)
        Me.GroupBox14.TabIndex = 129
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Motion Estimation"
        'TableLayoutPanel7
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.Controls.Add(Me.numLastPredictorCount, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.numDiaSize, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lblDiaSize, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.cmbMEMethod, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.numMERange, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lblME_method, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblLastPredictor, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lblME_range, 0, 1)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 4
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(350, 124)
        Me.TableLayoutPanel7.TabIndex = 157
        'numLastPredictorCount
        Me.numLastPredictorCount.Location = New System.Drawing.Point(125, 90)
        Me.numLastPredictorCount.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numLastPredictorCount.Name = "numLastPredictorCount"
        Me.numLastPredictorCount.Size = New System.Drawing.Size(80, 23)
        Me.numLastPredictorCount.TabIndex = 156
        Me.numLastPredictorCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'numDiaSize
        Me.numDiaSize.Location = New System.Drawing.Point(125, 61)
        Me.numDiaSize.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numDiaSize.Minimum = New Decimal(New Integer() {99, 0, 0, -2147483648})
        Me.numDiaSize.Name = "numDiaSize"
        Me.numDiaSize.Size = New System.Drawing.Size(80, 23)
        Me.numDiaSize.TabIndex = 156
        Me.numDiaSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDiaSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'lblDiaSize
        Me.lblDiaSize.AutoSize = True
        Me.lblDiaSize.Location = New System.Drawing.Point(3, 62)
        Me.lblDiaSize.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblDiaSize.Name = "lblDiaSize"
        Me.lblDiaSize.Size = New System.Drawing.Size(81, 15)
        Me.lblDiaSize.TabIndex = 133
        Me.lblDiaSize.Text = "Diamond size:"
        Me.tt.SetToolTip(Me.lblDiaSize, resources.GetString("lblDiaSize.ToolTip"))
        'cmbMEMethod
        Me.cmbMEMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMEMethod.FormattingEnabled = True
        Me.cmbMEMethod.Items.AddRange(New Object() {"zero", "full", "log", "phods", "epzs", "X1", "iter"})
        Me.cmbMEMethod.Location = New System.Drawing.Point(125, 3)
        Me.cmbMEMethod.MaxDropDownItems = 20
        Me.cmbMEMethod.Name = "cmbMEMethod"
        Me.cmbMEMethod.Size = New System.Drawing.Size(100, 23)
        Me.cmbMEMethod.TabIndex = 13
        'numMERange
        Me.numMERange.Location = New System.Drawing.Point(125, 32)
        Me.numMERange.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numMERange.Name = "numMERange"
        Me.numMERange.Size = New System.Drawing.Size(80, 23)
        Me.numMERange.TabIndex = 154
        Me.numMERange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblME_method
        Me.lblME_method.AutoSize = True
        Me.lblME_method.Location = New System.Drawing.Point(3, 4)
        Me.lblME_method.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblME_method.Name = "lblME_method"
        Me.lblME_method.Size = New System.Drawing.Size(52, 15)
        Me.lblME_method.TabIndex = 130
        Me.lblME_method.Text = "Method:"
        'lblLastPredictor
        Me.lblLastPredictor.AutoSize = True
        Me.lblLastPredictor.Location = New System.Drawing.Point(3, 91)
        Me.lblLastPredictor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblLastPredictor.Name = "lblLastPredictor"
        Me.lblLastPredictor.Size = New System.Drawing.Size(116, 15)
        Me.lblLastPredictor.TabIndex = 134
        Me.lblLastPredictor.Text = "Last predictor count:"
        Me.tt.SetToolTip(Me.lblLastPredictor, "Amount of motion predictors from the previous frame (0-99)")
        'lblME_range
        Me.lblME_range.AutoSize = True
        Me.lblME_range.Location = New System.Drawing.Point(3, 33)
        Me.lblME_range.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblME_range.Name = "lblME_range"
        Me.lblME_range.Size = New System.Drawing.Size(43, 15)
        Me.lblME_range.TabIndex = 131
        Me.lblME_range.Text = "Range:"
        Me.tt.SetToolTip(Me.lblME_range, "Motion estimation search range (default: 0 (unlimited))")
        'grpMEPrepass
        Me.grpMEPrepass.Controls.Add(Me.TableLayoutPanel5)
        Me.grpMEPrepass.Location = New System.Drawing.Point(3, 159)
        Me.grpMEPrepass.Name = "grpMEPrepass"
        Me.grpMEPrepass.Size = New System.Drawing.Size(400, 120)
        Me.grpMEPrepass.TabIndex = 131
        Me.grpMEPrepass.TabStop = False
        Me.grpMEPrepass.Text = "Motion Estimation Prepass"
        'TableLayoutPanel5
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.chkPreME, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbPreME, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.numPreDiaSize, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.lblME_prepass, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblPreDiaSize, 0, 2)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(350, 94)
        Me.TableLayoutPanel5.TabIndex = 0
        'chkPreME
        Me.chkPreME.AutoSize = True
        Me.chkPreME.Checked = True
        Me.chkPreME.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel5.SetColumnSpan(Me.chkPreME, 2)
        Me.chkPreME.Location = New System.Drawing.Point(6, 3)
        Me.chkPreME.Margin = New System.Windows.Forms.Padding(6, 3, 3, 6)
        Me.chkPreME.Name = "chkPreME"
        Me.chkPreME.Size = New System.Drawing.Size(167, 19)
        Me.chkPreME.TabIndex = 156
        Me.chkPreME.Text = "Motion Estimation Prepass"
        Me.chkPreME.UseVisualStyleBackColor = True
        'cmbPreME
        Me.cmbPreME.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreME.DropDownWidth = 150
        Me.cmbPreME.FormattingEnabled = True
        Me.cmbPreME.Items.AddRange(New Object() {"Only after I-frames", "Always"})
        Me.cmbPreME.Location = New System.Drawing.Point(90, 31)
        Me.cmbPreME.MaxDropDownItems = 20
        Me.cmbPreME.Name = "cmbPreME"
        Me.cmbPreME.Size = New System.Drawing.Size(170, 23)
        Me.cmbPreME.TabIndex = 132
        'numPreDiaSize
        Me.numPreDiaSize.Location = New System.Drawing.Point(90, 60)
        Me.numPreDiaSize.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numPreDiaSize.Minimum = New Decimal(New Integer() {99, 0, 0, -2147483648})
        Me.numPreDiaSize.Name = "numPreDiaSize"
        Me.numPreDiaSize.Size = New System.Drawing.Size(80, 23)
        Me.numPreDiaSize.TabIndex = 155
        Me.numPreDiaSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numPreDiaSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'lblME_prepass
        Me.lblME_prepass.AutoSize = True
        Me.lblME_prepass.Location = New System.Drawing.Point(3, 32)
        Me.lblME_prepass.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblME_prepass.Name = "lblME_prepass"
        Me.lblME_prepass.Size = New System.Drawing.Size(41, 15)
        Me.lblME_prepass.TabIndex = 130
        Me.lblME_prepass.Text = "Mode:"
        'lblPreDiaSize
        Me.lblPreDiaSize.AutoSize = True
        Me.lblPreDiaSize.Location = New System.Drawing.Point(3, 61)
        Me.lblPreDiaSize.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblPreDiaSize.Name = "lblPreDiaSize"
        Me.lblPreDiaSize.Size = New System.Drawing.Size(81, 15)
        Me.lblPreDiaSize.TabIndex = 131
        Me.lblPreDiaSize.Text = "Diamond size:"
        Me.tt.SetToolTip(Me.lblPreDiaSize, "Diamond type and size for motion estimation pre-pass (-99 to 6)")
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 285)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 150)
        Me.GroupBox1.TabIndex = 132
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Compare Functions"
        'TableLayoutPanel4
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.Label17, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label16, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label14, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbSubCmp, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbMECmp, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbPreCmp, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbMBCmp, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(350, 125)
        Me.TableLayoutPanel4.TabIndex = 0
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 91)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(151, 15)
        Me.Label17.TabIndex = 133
        Me.Label17.Text = "Motion estimation prepass:"
        Me.tt.SetToolTip(Me.Label17, resources.GetString("Label17.ToolTip"))
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 62)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(150, 15)
        Me.Label16.TabIndex = 132
        Me.Label16.Text = "Sub pel motion estimation:"
        Me.tt.SetToolTip(Me.Label16, resources.GetString("Label16.ToolTip"))
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 33)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(149, 15)
        Me.Label14.TabIndex = 131
        Me.Label14.Text = "Full pel motion estimation:"
        Me.tt.SetToolTip(Me.Label14, resources.GetString("Label14.ToolTip"))
        'cmbSubCmp
        Me.cmbSubCmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubCmp.FormattingEnabled = True
        Me.cmbSubCmp.Items.AddRange(New Object() {"sad", "sse", "satd", "dct", "psnr", "bit", "rd", "zero", "vsad", "vsse", "nsse"})
        Me.cmbSubCmp.Location = New System.Drawing.Point(160, 61)
        Me.cmbSubCmp.MaxDropDownItems = 20
        Me.cmbSubCmp.Name = "cmbSubCmp"
        Me.cmbSubCmp.Size = New System.Drawing.Size(100, 23)
        Me.cmbSubCmp.TabIndex = 23
        'cmbMECmp
        Me.cmbMECmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMECmp.FormattingEnabled = True
        Me.cmbMECmp.Items.AddRange(New Object() {"sad", "sse", "satd", "dct", "psnr", "bit", "rd", "zero", "vsad", "vsse", "nsse"})
        Me.cmbMECmp.Location = New System.Drawing.Point(160, 32)
        Me.cmbMECmp.MaxDropDownItems = 20
        Me.cmbMECmp.Name = "cmbMECmp"
        Me.cmbMECmp.Size = New System.Drawing.Size(100, 23)
        Me.cmbMECmp.TabIndex = 22
        'cmbPreCmp
        Me.cmbPreCmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreCmp.FormattingEnabled = True
        Me.cmbPreCmp.Items.AddRange(New Object() {"sad", "sse", "satd", "dct", "psnr", "bit", "rd", "zero", "vsad", "vsse", "nsse"})
        Me.cmbPreCmp.Location = New System.Drawing.Point(160, 90)
        Me.cmbPreCmp.MaxDropDownItems = 20
        Me.cmbPreCmp.Name = "cmbPreCmp"
        Me.cmbPreCmp.Size = New System.Drawing.Size(100, 23)
        Me.cmbPreCmp.TabIndex = 27
        'cmbMBCmp
        Me.cmbMBCmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBCmp.FormattingEnabled = True
        Me.cmbMBCmp.Items.AddRange(New Object() {"sad", "sse", "satd", "dct", "psnr", "bit", "rd", "zero", "vsad", "vsse", "nsse", "w53", "w97"})
        Me.cmbMBCmp.Location = New System.Drawing.Point(160, 3)
        Me.cmbMBCmp.MaxDropDownItems = 20
        Me.cmbMBCmp.Name = "cmbMBCmp"
        Me.cmbMBCmp.Size = New System.Drawing.Size(100, 23)
        Me.cmbMBCmp.TabIndex = 25
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 4)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 15)
        Me.Label4.TabIndex = 130
        Me.Label4.Text = "Macroblock decision:"
        Me.tt.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        'tabME2
        Me.tabME2.Controls.Add(Me.FlowLayoutPanel2)
        Me.tabME2.Location = New System.Drawing.Point(4, 24)
        Me.tabME2.Name = "tabME2"
        Me.tabME2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabME2.Size = New System.Drawing.Size(422, 467)
        Me.tabME2.TabIndex = 3
        Me.tabME2.Text = "ME 2"
        Me.tabME2.UseVisualStyleBackColor = True
        'FlowLayoutPanel2
        Me.FlowLayoutPanel2.Controls.Add(Me.grpMacroblock)
        Me.FlowLayoutPanel2.Controls.Add(Me.GroupBox4)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(416, 461)
        Me.FlowLayoutPanel2.TabIndex = 101
        'grpMacroblock
        Me.grpMacroblock.Controls.Add(Me.TableLayoutPanel15)
        Me.grpMacroblock.Location = New System.Drawing.Point(3, 3)
        Me.grpMacroblock.Name = "grpMacroblock"
        Me.grpMacroblock.Size = New System.Drawing.Size(400, 195)
        Me.grpMacroblock.TabIndex = 130
        Me.grpMacroblock.TabStop = False
        Me.grpMacroblock.Text = "Motion Estimation"
        'TableLayoutPanel15
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel15.Controls.Add(Me.pMBD, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.chk4MV, 0, 5)
        Me.TableLayoutPanel15.Controls.Add(Me.chkMV0, 0, 4)
        Me.TableLayoutPanel15.Controls.Add(Me.chkQPRD, 0, 3)
        Me.TableLayoutPanel15.Controls.Add(Me.chkQPEL, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.lblMBD, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.numQPelRefine, 1, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.lblMV0Threshold, 0, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.numMV0Threshold, 1, 2)
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(6, 21)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 6
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(360, 170)
        Me.TableLayoutPanel15.TabIndex = 134
        'pMBD
        Me.pMBD.Controls.Add(Me.RadioButton2)
        Me.pMBD.Controls.Add(Me.RadioButton1)
        Me.pMBD.Controls.Add(Me.RadioButton3)
        Me.pMBD.Location = New System.Drawing.Point(152, 0)
        Me.pMBD.Margin = New System.Windows.Forms.Padding(0)
        Me.pMBD.Name = "pMBD"
        Me.pMBD.Size = New System.Drawing.Size(195, 28)
        Me.pMBD.TabIndex = 166
        'RadioButton2
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(3, 3)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(61, 19)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Tag = "0"
        Me.RadioButton2.Text = "Simple"
        Me.RadioButton2.UseVisualStyleBackColor = True
        'RadioButton1
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(70, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(44, 19)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Tag = "1"
        Me.RadioButton1.Text = "Bits"
        Me.RadioButton1.UseVisualStyleBackColor = True
        'RadioButton3
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(120, 3)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(40, 19)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Tag = "2"
        Me.RadioButton3.Text = "RD"
        Me.RadioButton3.UseVisualStyleBackColor = True
        'chk4MV
        Me.chk4MV.AutoSize = True
        Me.TableLayoutPanel15.SetColumnSpan(Me.chk4MV, 2)
        Me.chk4MV.Location = New System.Drawing.Point(6, 142)
        Me.chk4MV.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chk4MV.Name = "chk4MV"
        Me.chk4MV.Size = New System.Drawing.Size(254, 19)
        Me.chk4MV.TabIndex = 95
        Me.chk4MV.Text = "Four motion vectors per macroblock (4MV)"
        Me.tt.SetToolTip(Me.chk4MV, "Allow 4 motion vectors per macroblock (slightly better quality)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Works better if used with mb" & _
                "d>0")
        Me.chk4MV.UseVisualStyleBackColor = True
        'chkMV0
        Me.chkMV0.AutoSize = True
        Me.TableLayoutPanel15.SetColumnSpan(Me.chkMV0, 2)
        Me.chkMV0.Location = New System.Drawing.Point(6, 116)
        Me.chkMV0.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkMV0.Name = "chkMV0"
        Me.chkMV0.Size = New System.Drawing.Size(174, 19)
        Me.chkMV0.TabIndex = 93
        Me.chkMV0.Text = "Always try no motion (MV0)"
        Me.tt.SetToolTip(Me.chkMV0, "Always try no motion." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Has no effect if Macroblock Decision Algo = Simple.")
        Me.chkMV0.UseVisualStyleBackColor = True
        'chkQPRD
        Me.chkQPRD.AutoSize = True
        Me.TableLayoutPanel15.SetColumnSpan(Me.chkQPRD, 2)
        Me.chkQPRD.Location = New System.Drawing.Point(6, 90)
        Me.chkQPRD.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkQPRD.Name = "chkQPRD"
        Me.chkQPRD.Size = New System.Drawing.Size(302, 19)
        Me.chkQPRD.TabIndex = 94
        Me.chkQPRD.Text = "Rate distortion optimization for QP selection (QPRD)"
        Me.tt.SetToolTip(Me.chkQPRD, "Rate distortion optimization for QP selection")
        Me.chkQPRD.UseVisualStyleBackColor = True
        'chkQPEL
        Me.chkQPEL.AutoSize = True
        Me.chkQPEL.Location = New System.Drawing.Point(6, 32)
        Me.chkQPEL.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkQPEL.Name = "chkQPEL"
        Me.chkQPEL.Size = New System.Drawing.Size(142, 19)
        Me.chkQPEL.TabIndex = 97
        Me.chkQPEL.Text = "QPEL        Refinement:"
        Me.tt.SetToolTip(Me.chkQPEL, "Quarter pixel motion estimation")
        Me.chkQPEL.UseVisualStyleBackColor = True
        'lblMBD
        Me.lblMBD.AutoSize = True
        Me.lblMBD.Location = New System.Drawing.Point(3, 4)
        Me.lblMBD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblMBD.Name = "lblMBD"
        Me.lblMBD.Size = New System.Drawing.Size(146, 15)
        Me.lblMBD.TabIndex = 125
        Me.lblMBD.Text = "Macroblock decision algo:"
        Me.tt.SetToolTip(Me.lblMBD, resources.GetString("lblMBD.ToolTip"))
        'numQPelRefine
        Me.numQPelRefine.Location = New System.Drawing.Point(155, 31)
        Me.numQPelRefine.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.numQPelRefine.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQPelRefine.Name = "numQPelRefine"
        Me.numQPelRefine.Size = New System.Drawing.Size(80, 23)
        Me.numQPelRefine.TabIndex = 156
        Me.numQPelRefine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numQPelRefine, "Subpel refinement quality for qpel (1-8)")
        Me.numQPelRefine.Value = New Decimal(New Integer() {8, 0, 0, 0})
        'lblMV0Threshold
        Me.lblMV0Threshold.AutoSize = True
        Me.lblMV0Threshold.ForeColor = System.Drawing.Color.Black
        Me.lblMV0Threshold.Location = New System.Drawing.Point(3, 61)
        Me.lblMV0Threshold.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblMV0Threshold.Name = "lblMV0Threshold"
        Me.lblMV0Threshold.Size = New System.Drawing.Size(87, 15)
        Me.lblMV0Threshold.TabIndex = 133
        Me.lblMV0Threshold.Text = "MV0 threshold:"
        Me.tt.SetToolTip(Me.lblMV0Threshold, "MEncoder only")
        'numMV0Threshold
        Me.numMV0Threshold.Location = New System.Drawing.Point(155, 60)
        Me.numMV0Threshold.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.numMV0Threshold.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMV0Threshold.Name = "numMV0Threshold"
        Me.numMV0Threshold.Size = New System.Drawing.Size(80, 23)
        Me.numMV0Threshold.TabIndex = 157
        Me.numMV0Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numMV0Threshold.Value = New Decimal(New Integer() {256, 0, 0, 0})
        'GroupBox4
        Me.GroupBox4.Controls.Add(Me.FlowLayoutPanel6)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 204)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(400, 241)
        Me.GroupBox4.TabIndex = 121
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Flags"
        'FlowLayoutPanel6
        Me.FlowLayoutPanel6.Controls.Add(Me.chkNON_LINEAR_Q)
        Me.FlowLayoutPanel6.Controls.Add(Me.chkLOWDELAY)
        Me.FlowLayoutPanel6.Controls.Add(Me.chkALT)
        Me.FlowLayoutPanel6.Controls.Add(Me.chkPART)
        Me.FlowLayoutPanel6.Controls.Add(Me.chkAIC)
        Me.FlowLayoutPanel6.Controls.Add(Me.chkNAQ)
        Me.FlowLayoutPanel6.Controls.Add(Me.chkBITEXACT)
        Me.FlowLayoutPanel6.Controls.Add(Me.chkOBMC)
        Me.FlowLayoutPanel6.Controls.Add(Me.chkAIV)
        Me.FlowLayoutPanel6.Controls.Add(Me.chkUMV)
        Me.FlowLayoutPanel6.Controls.Add(Me.chkSLICE)
        Me.FlowLayoutPanel6.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(5, 20)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(360, 254)
        Me.FlowLayoutPanel6.TabIndex = 133
        'chkNON_LINEAR_Q
        Me.chkNON_LINEAR_Q.AutoSize = True
        Me.chkNON_LINEAR_Q.Location = New System.Drawing.Point(6, 0)
        Me.chkNON_LINEAR_Q.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkNON_LINEAR_Q.Name = "chkNON_LINEAR_Q"
        Me.chkNON_LINEAR_Q.Size = New System.Drawing.Size(207, 19)
        Me.chkNON_LINEAR_Q.TabIndex = 132
        Me.chkNON_LINEAR_Q.Text = "Use non linear quantizer (MPEG-2)"
        Me.chkNON_LINEAR_Q.UseVisualStyleBackColor = True
        'chkLOWDELAY
        Me.chkLOWDELAY.AutoSize = True
        Me.chkLOWDELAY.Location = New System.Drawing.Point(6, 19)
        Me.chkLOWDELAY.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkLOWDELAY.Name = "chkLOWDELAY"
        Me.chkLOWDELAY.Size = New System.Drawing.Size(173, 19)
        Me.chkLOWDELAY.TabIndex = 131
        Me.chkLOWDELAY.Text = "Force low delay (MPEG-1/2)"
        Me.chkLOWDELAY.UseVisualStyleBackColor = True
        'chkALT
        Me.chkALT.AutoSize = True
        Me.chkALT.Location = New System.Drawing.Point(6, 38)
        Me.chkALT.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkALT.Name = "chkALT"
        Me.chkALT.Size = New System.Drawing.Size(212, 19)
        Me.chkALT.TabIndex = 129
        Me.chkALT.Text = "Use alternate scantable (MPEG-2/4)"
        Me.chkALT.UseVisualStyleBackColor = True
        'chkPART
        Me.chkPART.AutoSize = True
        Me.chkPART.Location = New System.Drawing.Point(6, 57)
        Me.chkPART.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkPART.Name = "chkPART"
        Me.chkPART.Size = New System.Drawing.Size(190, 19)
        Me.chkPART.TabIndex = 128
        Me.chkPART.Text = "Use data partitioning (MPEG-4)"
        Me.tt.SetToolTip(Me.chkPART, resources.GetString("chkPART.ToolTip"))
        Me.chkPART.UseVisualStyleBackColor = True
        'chkAIC
        Me.chkAIC.AutoSize = True
        Me.chkAIC.Location = New System.Drawing.Point(6, 76)
        Me.chkAIC.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkAIC.Name = "chkAIC"
        Me.chkAIC.Size = New System.Drawing.Size(301, 19)
        Me.chkAIC.TabIndex = 92
        Me.chkAIC.Text = "Adv. intra coding (H263+) / AC prediction (MPEG-4)"
        Me.chkAIC.UseVisualStyleBackColor = True
        'chkNAQ
        Me.chkNAQ.AutoSize = True
        Me.chkNAQ.Location = New System.Drawing.Point(6, 95)
        Me.chkNAQ.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkNAQ.Name = "chkNAQ"
        Me.chkNAQ.Size = New System.Drawing.Size(197, 19)
        Me.chkNAQ.TabIndex = 86
        Me.chkNAQ.Text = "Normalize adaptive quantization"
        Me.tt.SetToolTip(Me.chkNAQ, resources.GetString("chkNAQ.ToolTip"))
        Me.chkNAQ.UseVisualStyleBackColor = True
        'chkBITEXACT
        Me.chkBITEXACT.AutoSize = True
        Me.chkBITEXACT.Location = New System.Drawing.Point(6, 114)
        Me.chkBITEXACT.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkBITEXACT.Name = "chkBITEXACT"
        Me.chkBITEXACT.Size = New System.Drawing.Size(142, 19)
        Me.chkBITEXACT.TabIndex = 96
        Me.chkBITEXACT.Text = "Use only bitexact stuff"
        Me.chkBITEXACT.UseVisualStyleBackColor = True
        'chkOBMC
        Me.chkOBMC.AutoSize = True
        Me.chkOBMC.Location = New System.Drawing.Point(6, 133)
        Me.chkOBMC.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkOBMC.Name = "chkOBMC"
        Me.chkOBMC.Size = New System.Drawing.Size(107, 19)
        Me.chkOBMC.TabIndex = 96
        Me.chkOBMC.Text = "OBMC (H263+)"
        Me.tt.SetToolTip(Me.chkOBMC, "Overlapped block motion compensation")
        Me.chkOBMC.UseVisualStyleBackColor = True
        'chkAIV
        Me.chkAIV.AutoSize = True
        Me.chkAIV.Location = New System.Drawing.Point(6, 152)
        Me.chkAIV.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkAIV.Name = "chkAIV"
        Me.chkAIV.Size = New System.Drawing.Size(174, 19)
        Me.chkAIV.TabIndex = 95
        Me.chkAIV.Text = "Alternative inter vlc (H263+)"
        Me.chkAIV.UseVisualStyleBackColor = True
        'chkUMV
        Me.chkUMV.AutoSize = True
        Me.chkUMV.Location = New System.Drawing.Point(6, 171)
        Me.chkUMV.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkUMV.Name = "chkUMV"
        Me.chkUMV.Size = New System.Drawing.Size(207, 19)
        Me.chkUMV.TabIndex = 98
        Me.chkUMV.Text = "Unlimited motion vectors (H263+)"
        Me.tt.SetToolTip(Me.chkUMV, "Allows encoding of arbitrarily long MVs.")
        Me.chkUMV.UseVisualStyleBackColor = True
        'chkSLICE
        Me.chkSLICE.AutoSize = True
        Me.chkSLICE.Location = New System.Drawing.Point(6, 190)
        Me.chkSLICE.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.chkSLICE.Name = "chkSLICE"
        Me.chkSLICE.Size = New System.Drawing.Size(153, 19)
        Me.chkSLICE.TabIndex = 79
        Me.chkSLICE.Text = "Sliced structure (H263+)"
        Me.chkSLICE.UseVisualStyleBackColor = True
        'tabQuantization
        Me.tabQuantization.Controls.Add(Me.FlowLayoutPanel10)
        Me.tabQuantization.Location = New System.Drawing.Point(4, 24)
        Me.tabQuantization.Name = "tabQuantization"
        Me.tabQuantization.Padding = New System.Windows.Forms.Padding(3)
        Me.tabQuantization.Size = New System.Drawing.Size(422, 467)
        Me.tabQuantization.TabIndex = 8
        Me.tabQuantization.Text = "Quantization"
        Me.tabQuantization.UseVisualStyleBackColor = True
        'FlowLayoutPanel10
        Me.FlowLayoutPanel10.Controls.Add(Me.GroupBox2)
        Me.FlowLayoutPanel10.Controls.Add(Me.GroupBox16)
        Me.FlowLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel10.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(416, 461)
        Me.FlowLayoutPanel10.TabIndex = 0
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(400, 207)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Quantizers"
        'TableLayoutPanel2
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Label18, 0, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.lblI_QFactor, 0, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.numQBiasIntra, 1, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.numQFactorPI, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.numQScaleComp, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.numQScaleBlur, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblQComp, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblQBlur, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.numQMin, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMinQ, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.numQOffsetPI, 1, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.numQMax, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.numQDiff, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.numQFactorPB, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.numQOffsetPB, 2, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.numQBiasInter, 2, 12)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 14
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(362, 183)
        Me.TableLayoutPanel2.TabIndex = 7
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 149)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(95, 15)
        Me.Label18.TabIndex = 169
        Me.Label18.Text = "Bias (Intra/Inter):"
        Me.tt.SetToolTip(Me.Label18, "Quantizer compression, the RC equation depends upon this (default: 0.5)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Perceptual quality will be optimal somewhere in" & _
                " between the range’s extremes (0.0 - 1.0).")
        'lblI_QFactor
        Me.lblI_QFactor.AutoSize = True
        Me.lblI_QFactor.Location = New System.Drawing.Point(3, 120)
        Me.lblI_QFactor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblI_QFactor.Name = "lblI_QFactor"
        Me.lblI_QFactor.Size = New System.Drawing.Size(93, 15)
        Me.lblI_QFactor.TabIndex = 137
        Me.lblI_QFactor.Text = "Offsets (I:P/P:B):"
        'numQBiasIntra
        Me.numQBiasIntra.Location = New System.Drawing.Point(104, 148)
        Me.numQBiasIntra.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.numQBiasIntra.Minimum = New Decimal(New Integer() {256, 0, 0, -2147483648})
        Me.numQBiasIntra.Name = "numQBiasIntra"
        Me.numQBiasIntra.Size = New System.Drawing.Size(80, 23)
        Me.numQBiasIntra.TabIndex = 154
        Me.numQBiasIntra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'numQFactorPI
        Me.numQFactorPI.DecimalPlaces = 2
        Me.numQFactorPI.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numQFactorPI.Location = New System.Drawing.Point(104, 90)
        Me.numQFactorPI.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQFactorPI.Minimum = New Decimal(New Integer() {31, 0, 0, -2147483648})
        Me.numQFactorPI.Name = "numQFactorPI"
        Me.numQFactorPI.Size = New System.Drawing.Size(80, 23)
        Me.numQFactorPI.TabIndex = 149
        Me.numQFactorPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQFactorPI.Value = New Decimal(New Integer() {8, 0, 0, 65536})
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 91)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 15)
        Me.Label3.TabIndex = 152
        Me.Label3.Text = "Factors (I:P/P:B):"
        'numQScaleComp
        Me.numQScaleComp.DecimalPlaces = 1
        Me.numQScaleComp.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numQScaleComp.Location = New System.Drawing.Point(104, 61)
        Me.numQScaleComp.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQScaleComp.Name = "numQScaleComp"
        Me.numQScaleComp.Size = New System.Drawing.Size(80, 23)
        Me.numQScaleComp.TabIndex = 158
        Me.numQScaleComp.TabStop = False
        Me.numQScaleComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQScaleComp.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        'numQScaleBlur
        Me.numQScaleBlur.DecimalPlaces = 1
        Me.numQScaleBlur.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numQScaleBlur.Location = New System.Drawing.Point(104, 32)
        Me.numQScaleBlur.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQScaleBlur.Name = "numQScaleBlur"
        Me.numQScaleBlur.Size = New System.Drawing.Size(80, 23)
        Me.numQScaleBlur.TabIndex = 157
        Me.numQScaleBlur.TabStop = False
        Me.numQScaleBlur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQScaleBlur.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        'lblQComp
        Me.lblQComp.AutoSize = True
        Me.lblQComp.Location = New System.Drawing.Point(3, 62)
        Me.lblQComp.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblQComp.Name = "lblQComp"
        Me.lblQComp.Size = New System.Drawing.Size(80, 15)
        Me.lblQComp.TabIndex = 133
        Me.lblQComp.Text = "Compression:"
        Me.tt.SetToolTip(Me.lblQComp, "Quantizer compression, the RC equation depends upon this (default: 0.5)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Perceptual quality will be optimal somewhere in" & _
                " between the range’s extremes (0.0 - 1.0).")
        'lblQBlur
        Me.lblQBlur.AutoSize = True
        Me.lblQBlur.Location = New System.Drawing.Point(3, 33)
        Me.lblQBlur.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblQBlur.Name = "lblQBlur"
        Me.lblQBlur.Size = New System.Drawing.Size(31, 15)
        Me.lblQBlur.TabIndex = 132
        Me.lblQBlur.Text = "Blur:"
        Me.tt.SetToolTip(Me.lblQBlur, "Quantizer blur, larger values will average the quantizer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "more over time (slower change)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0.0 - 1.0    For 1-pass encoding" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0.0 - 99.0   For 2-pass encodin" & _
                "g (the second pass)")
        'numQMin
        Me.numQMin.Location = New System.Drawing.Point(104, 3)
        Me.numQMin.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQMin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQMin.Name = "numQMin"
        Me.numQMin.Size = New System.Drawing.Size(80, 23)
        Me.numQMin.TabIndex = 146
        Me.numQMin.TabStop = False
        Me.numQMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQMin.Value = New Decimal(New Integer() {2, 0, 0, 0})
        'lblMinQ
        Me.lblMinQ.AutoSize = True
        Me.lblMinQ.Location = New System.Drawing.Point(3, 4)
        Me.lblMinQ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblMinQ.Name = "lblMinQ"
        Me.lblMinQ.Size = New System.Drawing.Size(82, 15)
        Me.lblMinQ.TabIndex = 131
        Me.lblMinQ.Text = "Min/Max/Diff:"
        'numQOffsetPI
        Me.numQOffsetPI.DecimalPlaces = 2
        Me.numQOffsetPI.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numQOffsetPI.Location = New System.Drawing.Point(104, 119)
        Me.numQOffsetPI.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQOffsetPI.Minimum = New Decimal(New Integer() {31, 0, 0, -2147483648})
        Me.numQOffsetPI.Name = "numQOffsetPI"
        Me.numQOffsetPI.Size = New System.Drawing.Size(80, 23)
        Me.numQOffsetPI.TabIndex = 150
        Me.numQOffsetPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'numQMax
        Me.numQMax.Location = New System.Drawing.Point(190, 3)
        Me.numQMax.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQMax.Name = "numQMax"
        Me.numQMax.Size = New System.Drawing.Size(80, 23)
        Me.numQMax.TabIndex = 147
        Me.numQMax.TabStop = False
        Me.numQMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQMax.Value = New Decimal(New Integer() {31, 0, 0, 0})
        'numQDiff
        Me.numQDiff.Location = New System.Drawing.Point(276, 3)
        Me.numQDiff.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQDiff.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQDiff.Name = "numQDiff"
        Me.numQDiff.Size = New System.Drawing.Size(80, 23)
        Me.numQDiff.TabIndex = 148
        Me.numQDiff.TabStop = False
        Me.numQDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numQDiff, "Maximum quantizer difference between consecutive I- or P-frames")
        Me.numQDiff.Value = New Decimal(New Integer() {3, 0, 0, 0})
        'numQFactorPB
        Me.numQFactorPB.DecimalPlaces = 2
        Me.numQFactorPB.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numQFactorPB.Location = New System.Drawing.Point(190, 90)
        Me.numQFactorPB.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQFactorPB.Minimum = New Decimal(New Integer() {31, 0, 0, -2147483648})
        Me.numQFactorPB.Name = "numQFactorPB"
        Me.numQFactorPB.Size = New System.Drawing.Size(80, 23)
        Me.numQFactorPB.TabIndex = 151
        Me.numQFactorPB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQFactorPB.Value = New Decimal(New Integer() {125, 0, 0, 131072})
        'numQOffsetPB
        Me.numQOffsetPB.DecimalPlaces = 2
        Me.numQOffsetPB.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numQOffsetPB.Location = New System.Drawing.Point(190, 119)
        Me.numQOffsetPB.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQOffsetPB.Minimum = New Decimal(New Integer() {31, 0, 0, -2147483648})
        Me.numQOffsetPB.Name = "numQOffsetPB"
        Me.numQOffsetPB.Size = New System.Drawing.Size(80, 23)
        Me.numQOffsetPB.TabIndex = 152
        Me.numQOffsetPB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQOffsetPB.Value = New Decimal(New Integer() {125, 0, 0, 131072})
        'numQBiasInter
        Me.numQBiasInter.Location = New System.Drawing.Point(190, 148)
        Me.numQBiasInter.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.numQBiasInter.Minimum = New Decimal(New Integer() {256, 0, 0, -2147483648})
        Me.numQBiasInter.Name = "numQBiasInter"
        Me.numQBiasInter.Size = New System.Drawing.Size(80, 23)
        Me.numQBiasInter.TabIndex = 153
        Me.numQBiasInter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'GroupBox16
        Me.GroupBox16.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox16.Location = New System.Drawing.Point(3, 216)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(400, 170)
        Me.GroupBox16.TabIndex = 1
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Quantization"
        'TableLayoutPanel3
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.pQuantType, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.chkCBP, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.chkTrellis, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.numQNS, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblDCT, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.chkQNS, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblQuantType, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbDCT, 1, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(362, 145)
        Me.TableLayoutPanel3.TabIndex = 7
        'pQuantType
        Me.pQuantType.Controls.Add(Me.optH263)
        Me.pQuantType.Controls.Add(Me.optMPEG)
        Me.pQuantType.Location = New System.Drawing.Point(113, 0)
        Me.pQuantType.Margin = New System.Windows.Forms.Padding(0)
        Me.pQuantType.Name = "pQuantType"
        Me.pQuantType.Size = New System.Drawing.Size(228, 25)
        Me.pQuantType.TabIndex = 167
        'optH263
        Me.optH263.AutoSize = True
        Me.optH263.Checked = True
        Me.optH263.Location = New System.Drawing.Point(3, 3)
        Me.optH263.Name = "optH263"
        Me.optH263.Size = New System.Drawing.Size(55, 19)
        Me.optH263.TabIndex = 167
        Me.optH263.TabStop = True
        Me.optH263.Tag = "h263"
        Me.optH263.Text = "H.263"
        Me.optH263.UseVisualStyleBackColor = True
        'optMPEG
        Me.optMPEG.AutoSize = True
        Me.optMPEG.Location = New System.Drawing.Point(64, 3)
        Me.optMPEG.Name = "optMPEG"
        Me.optMPEG.Size = New System.Drawing.Size(57, 19)
        Me.optMPEG.TabIndex = 168
        Me.optMPEG.Tag = "mpeg"
        Me.optMPEG.Text = "MPEG"
        Me.optMPEG.UseVisualStyleBackColor = True
        'chkCBP
        Me.chkCBP.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.chkCBP, 2)
        Me.chkCBP.Enabled = False
        Me.chkCBP.Location = New System.Drawing.Point(6, 113)
        Me.chkCBP.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkCBP.Name = "chkCBP"
        Me.chkCBP.Size = New System.Drawing.Size(216, 19)
        Me.chkCBP.TabIndex = 93
        Me.chkCBP.Text = "Rate distortion optimization for CBP"
        Me.tt.SetToolTip(Me.chkCBP, "Rate distortion optimization for coded block pattern")
        Me.chkCBP.UseVisualStyleBackColor = True
        'chkTrellis
        Me.chkTrellis.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.chkTrellis, 2)
        Me.chkTrellis.Location = New System.Drawing.Point(6, 87)
        Me.chkTrellis.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkTrellis.Name = "chkTrellis"
        Me.chkTrellis.Size = New System.Drawing.Size(176, 19)
        Me.chkTrellis.TabIndex = 125
        Me.chkTrellis.Text = "Trellis searched quantization"
        Me.tt.SetToolTip(Me.chkTrellis, "Trellis searched quantization")
        Me.chkTrellis.UseVisualStyleBackColor = True
        'numQNS
        Me.numQNS.Location = New System.Drawing.Point(116, 57)
        Me.numQNS.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numQNS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQNS.Name = "numQNS"
        Me.numQNS.Size = New System.Drawing.Size(80, 23)
        Me.numQNS.TabIndex = 169
        Me.numQNS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQNS.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'lblDCT
        Me.lblDCT.AutoSize = True
        Me.lblDCT.Location = New System.Drawing.Point(3, 29)
        Me.lblDCT.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblDCT.Name = "lblDCT"
        Me.lblDCT.Size = New System.Drawing.Size(88, 15)
        Me.lblDCT.TabIndex = 127
        Me.lblDCT.Text = "DCT algorithm:"
        Me.tt.SetToolTip(Me.lblDCT, "DCT algorithm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0" & Global.Microsoft.VisualBasic.ChrW(9) & "Automatically select a good one (de" & _
                "fault)." & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1" & Global.Microsoft.VisualBasic.ChrW(9) & "fast integer" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(9) & "accurate integer" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "3" & Global.Microsoft.VisualBasic.ChrW(9) & "MMX" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(9) & "mlib" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(9) & "AltiVec" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6" & Global.Microsoft.VisualBasic.ChrW(9) & "floating point AAN")
        'chkQNS
        Me.chkQNS.AutoSize = True
        Me.chkQNS.Location = New System.Drawing.Point(6, 58)
        Me.chkQNS.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.chkQNS.Name = "chkQNS"
        Me.chkQNS.Size = New System.Drawing.Size(104, 19)
        Me.chkQNS.TabIndex = 166
        Me.chkQNS.Text = "Noise shaping:"
        Me.tt.SetToolTip(Me.chkQNS, resources.GetString("chkQNS.ToolTip"))
        Me.chkQNS.UseVisualStyleBackColor = True
        'lblQuantType
        Me.lblQuantType.AutoSize = True
        Me.lblQuantType.Location = New System.Drawing.Point(3, 4)
        Me.lblQuantType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblQuantType.Name = "lblQuantType"
        Me.lblQuantType.Size = New System.Drawing.Size(36, 15)
        Me.lblQuantType.TabIndex = 129
        Me.lblQuantType.Text = "Type:"
        'cmbDCT
        Me.cmbDCT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDCT.FormattingEnabled = True
        Me.cmbDCT.Items.AddRange(New Object() {"auto", "fastint", "int", "mmx", "mlib", "altivec", "faan"})
        Me.cmbDCT.Location = New System.Drawing.Point(116, 28)
        Me.cmbDCT.MaxDropDownItems = 20
        Me.cmbDCT.Name = "cmbDCT"
        Me.cmbDCT.Size = New System.Drawing.Size(100, 23)
        Me.cmbDCT.TabIndex = 75
        'tabAdvanced
        Me.tabAdvanced.Controls.Add(Me.FlowLayoutPanel11)
        Me.tabAdvanced.Location = New System.Drawing.Point(4, 24)
        Me.tabAdvanced.Name = "tabAdvanced"
        Me.tabAdvanced.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAdvanced.Size = New System.Drawing.Size(422, 467)
        Me.tabAdvanced.TabIndex = 9
        Me.tabAdvanced.Text = "Advanced"
        Me.tabAdvanced.UseVisualStyleBackColor = True
        'FlowLayoutPanel11
        Me.FlowLayoutPanel11.Controls.Add(Me.GroupBox35)
        Me.FlowLayoutPanel11.Controls.Add(Me.GroupBox5)
        Me.FlowLayoutPanel11.Controls.Add(Me.grpRC_1)
        Me.FlowLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel11.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel11.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel11.Name = "FlowLayoutPanel11"
        Me.FlowLayoutPanel11.Size = New System.Drawing.Size(416, 461)
        Me.FlowLayoutPanel11.TabIndex = 0
        'GroupBox35
        Me.GroupBox35.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox35.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox35.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(400, 196)
        Me.GroupBox35.TabIndex = 2
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "Masking"
        'TableLayoutPanel1
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label70, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.numMaskPBlock, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.numMaskBorder, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.numMaskLumi, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.numMaskDarkness, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label75, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.numMaskScplx, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.numMaskTcplx, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label79, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label76, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label78, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label77, 0, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(386, 174)
        Me.TableLayoutPanel1.TabIndex = 133
        'Label70
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(3, 4)
        Me.Label70.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(69, 15)
        Me.Label70.TabIndex = 108
        Me.Label70.Text = "Luminance:"
        Me.tt.SetToolTip(Me.Label70, resources.GetString("Label70.ToolTip"))
        'numMaskPBlock
        Me.numMaskPBlock.DecimalPlaces = 1
        Me.numMaskPBlock.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numMaskPBlock.Location = New System.Drawing.Point(131, 90)
        Me.numMaskPBlock.Maximum = New Decimal(New Integer() {10, 0, 0, 65536})
        Me.numMaskPBlock.Name = "numMaskPBlock"
        Me.numMaskPBlock.Size = New System.Drawing.Size(80, 23)
        Me.numMaskPBlock.TabIndex = 153
        Me.numMaskPBlock.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'numMaskBorder
        Me.numMaskBorder.DecimalPlaces = 1
        Me.numMaskBorder.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numMaskBorder.Location = New System.Drawing.Point(131, 148)
        Me.numMaskBorder.Maximum = New Decimal(New Integer() {10, 0, 0, 65536})
        Me.numMaskBorder.Name = "numMaskBorder"
        Me.numMaskBorder.Size = New System.Drawing.Size(80, 23)
        Me.numMaskBorder.TabIndex = 155
        Me.numMaskBorder.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'numMaskLumi
        Me.numMaskLumi.DecimalPlaces = 1
        Me.numMaskLumi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numMaskLumi.Location = New System.Drawing.Point(131, 3)
        Me.numMaskLumi.Maximum = New Decimal(New Integer() {10, 0, 0, 65536})
        Me.numMaskLumi.Name = "numMaskLumi"
        Me.numMaskLumi.Size = New System.Drawing.Size(80, 23)
        Me.numMaskLumi.TabIndex = 150
        Me.numMaskLumi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'numMaskDarkness
        Me.numMaskDarkness.DecimalPlaces = 1
        Me.numMaskDarkness.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numMaskDarkness.Location = New System.Drawing.Point(131, 119)
        Me.numMaskDarkness.Maximum = New Decimal(New Integer() {10, 0, 0, 65536})
        Me.numMaskDarkness.Name = "numMaskDarkness"
        Me.numMaskDarkness.Size = New System.Drawing.Size(80, 23)
        Me.numMaskDarkness.TabIndex = 154
        Me.numMaskDarkness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label75
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(3, 33)
        Me.Label75.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(122, 15)
        Me.Label75.TabIndex = 110
        Me.Label75.Text = "Temporal complexity:"
        Me.tt.SetToolTip(Me.Label75, resources.GetString("Label75.ToolTip"))
        'numMaskScplx
        Me.numMaskScplx.DecimalPlaces = 1
        Me.numMaskScplx.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numMaskScplx.Location = New System.Drawing.Point(131, 61)
        Me.numMaskScplx.Maximum = New Decimal(New Integer() {10, 0, 0, 65536})
        Me.numMaskScplx.Name = "numMaskScplx"
        Me.numMaskScplx.Size = New System.Drawing.Size(80, 23)
        Me.numMaskScplx.TabIndex = 152
        Me.numMaskScplx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'numMaskTcplx
        Me.numMaskTcplx.DecimalPlaces = 1
        Me.numMaskTcplx.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numMaskTcplx.Location = New System.Drawing.Point(131, 32)
        Me.numMaskTcplx.Maximum = New Decimal(New Integer() {10, 0, 0, 65536})
        Me.numMaskTcplx.Name = "numMaskTcplx"
        Me.numMaskTcplx.Size = New System.Drawing.Size(80, 23)
        Me.numMaskTcplx.TabIndex = 151
        Me.numMaskTcplx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label79
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(3, 149)
        Me.Label79.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(45, 15)
        Me.Label79.TabIndex = 118
        Me.Label79.Text = "Border:"
        Me.tt.SetToolTip(Me.Label79, resources.GetString("Label79.ToolTip"))
        'Label76
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(3, 62)
        Me.Label76.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(106, 15)
        Me.Label76.TabIndex = 112
        Me.Label76.Text = "Spatial complexity:"
        Me.tt.SetToolTip(Me.Label76, resources.GetString("Label76.ToolTip"))
        'Label78
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(3, 120)
        Me.Label78.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(57, 15)
        Me.Label78.TabIndex = 116
        Me.Label78.Text = "Darkness:"
        Me.tt.SetToolTip(Me.Label78, resources.GetString("Label78.ToolTip"))
        'Label77
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(3, 91)
        Me.Label77.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(49, 15)
        Me.Label77.TabIndex = 114
        Me.Label77.Text = "P block:"
        Me.tt.SetToolTip(Me.Label77, resources.GetString("Label77.ToolTip"))
        'GroupBox5
        Me.GroupBox5.Controls.Add(Me.TableLayoutPanel17)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 205)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(400, 88)
        Me.GroupBox5.TabIndex = 132
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Single Coefficient Elimination Threshold"
        'TableLayoutPanel17
        Me.TableLayoutPanel17.ColumnCount = 2
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.Controls.Add(Me.numElimChroma, 1, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Label81, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Label82, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.numElimLuma, 1, 0)
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 2
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(386, 63)
        Me.TableLayoutPanel17.TabIndex = 133
        'numElimChroma
        Me.numElimChroma.Location = New System.Drawing.Point(109, 32)
        Me.numElimChroma.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numElimChroma.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.numElimChroma.Name = "numElimChroma"
        Me.numElimChroma.Size = New System.Drawing.Size(80, 23)
        Me.numElimChroma.TabIndex = 157
        Me.numElimChroma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label81
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(3, 4)
        Me.Label81.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(86, 15)
        Me.Label81.TabIndex = 122
        Me.Label81.Text = "For luminance:"
        Me.tt.SetToolTip(Me.Label81, resources.GetString("Label81.ToolTip"))
        'Label82
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(3, 33)
        Me.Label82.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(100, 15)
        Me.Label82.TabIndex = 124
        Me.Label82.Text = "For chrominance:"
        Me.tt.SetToolTip(Me.Label82, resources.GetString("Label82.ToolTip"))
        'numElimLuma
        Me.numElimLuma.Location = New System.Drawing.Point(109, 3)
        Me.numElimLuma.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numElimLuma.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.numElimLuma.Name = "numElimLuma"
        Me.numElimLuma.Size = New System.Drawing.Size(80, 23)
        Me.numElimLuma.TabIndex = 156
        Me.numElimLuma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'grpRC_1
        Me.grpRC_1.Controls.Add(Me.TableLayoutPanel10)
        Me.grpRC_1.Location = New System.Drawing.Point(3, 299)
        Me.grpRC_1.Name = "grpRC_1"
        Me.grpRC_1.Size = New System.Drawing.Size(400, 90)
        Me.grpRC_1.TabIndex = 100
        Me.grpRC_1.TabStop = False
        Me.grpRC_1.Text = "Lagrange Multipliers"
        'TableLayoutPanel10
        Me.TableLayoutPanel10.ColumnCount = 3
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.numMBLMax, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label13, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.numLMin, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.numMBLMin, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.numLMax, 2, 0)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(386, 65)
        Me.TableLayoutPanel10.TabIndex = 0
        'numMBLMax
        Me.numMBLMax.DecimalPlaces = 1
        Me.numMBLMax.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numMBLMax.Location = New System.Drawing.Point(254, 32)
        Me.numMBLMax.Maximum = New Decimal(New Integer() {2550, 0, 0, 65536})
        Me.numMBLMax.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numMBLMax.Name = "numMBLMax"
        Me.numMBLMax.Size = New System.Drawing.Size(80, 23)
        Me.numMBLMax.TabIndex = 160
        Me.numMBLMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numMBLMax, "Maximum macroblock-level Lagrange multiplier for ratecontrol (default: 31.0)")
        Me.numMBLMax.Value = New Decimal(New Integer() {310, 0, 0, 65536})
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 4)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(129, 15)
        Me.Label11.TabIndex = 110
        Me.Label11.Text = "Frame level (Min/Max):"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 33)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(159, 15)
        Me.Label13.TabIndex = 113
        Me.Label13.Text = "Macroblock level (Min/Max):"
        'numLMin
        Me.numLMin.DecimalPlaces = 1
        Me.numLMin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numLMin.Location = New System.Drawing.Point(168, 3)
        Me.numLMin.Maximum = New Decimal(New Integer() {2550, 0, 0, 65536})
        Me.numLMin.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numLMin.Name = "numLMin"
        Me.numLMin.Size = New System.Drawing.Size(80, 23)
        Me.numLMin.TabIndex = 157
        Me.numLMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numLMin, resources.GetString("numLMin.ToolTip"))
        Me.numLMin.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        'numMBLMin
        Me.numMBLMin.DecimalPlaces = 1
        Me.numMBLMin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numMBLMin.Location = New System.Drawing.Point(168, 32)
        Me.numMBLMin.Maximum = New Decimal(New Integer() {2550, 0, 0, 65536})
        Me.numMBLMin.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numMBLMin.Name = "numMBLMin"
        Me.numMBLMin.Size = New System.Drawing.Size(80, 23)
        Me.numMBLMin.TabIndex = 159
        Me.numMBLMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numMBLMin, "Minimum macroblock-level Lagrange multiplier for ratecontrol (default:2.0)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This parameter affects" & _
                " adaptive quantization options like qprd, lumi_mask, etc")
        Me.numMBLMin.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        'numLMax
        Me.numLMax.DecimalPlaces = 1
        Me.numLMax.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numLMax.Location = New System.Drawing.Point(254, 3)
        Me.numLMax.Maximum = New Decimal(New Integer() {2550, 0, 0, 65536})
        Me.numLMax.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numLMax.Name = "numLMax"
        Me.numLMax.Size = New System.Drawing.Size(80, 23)
        Me.numLMax.TabIndex = 158
        Me.numLMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numLMax, "Maximum Lagrange multiplier for ratecontrol (default: 31.0)")
        Me.numLMax.Value = New Decimal(New Integer() {310, 0, 0, 65536})
        'tt
        Me.tt.AutoPopDelay = 30000
        Me.tt.InitialDelay = 500
        Me.tt.IsBalloon = True
        Me.tt.ReshowDelay = 100
        'dlgPresetSave
        Me.dlgPresetSave.DefaultExt = "xml"
        Me.dlgPresetSave.Filter = "FFCoder preset file (*.xml)|*.xml"
        'dlgPresetOpen
        Me.dlgPresetOpen.DefaultExt = "xml"
        Me.dlgPresetOpen.Filter = "FFCoder preset file (*.xml)|*.xml"
        'frmLibavcVideo
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(457, 586)
        Me.Controls.Add(Me.pForm)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLibavcVideo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lavc Video Codec"
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.tcMain.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.pSlider.ResumeLayout(False)
        Me.pSlider.PerformLayout()
        CType(Me.trbQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pEncodingMode.ResumeLayout(False)
        Me.pEncodingMode.PerformLayout()
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQuantizer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.numVStrict, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRC.ResumeLayout(False)
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.grpRC_2.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel18.PerformLayout()
        CType(Me.numInitialComplexity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMaxrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMinrate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pRCStrategy.ResumeLayout(False)
        Me.pRCStrategy.PerformLayout()
        CType(Me.numBitrateTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numInitialOccupancy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBufferSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFrames.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.pFrames.ResumeLayout(False)
        Me.pFrames.PerformLayout()
        CType(Me.numSCFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSCThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKeyInt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBFrames.ResumeLayout(False)
        Me.pBFrames1.ResumeLayout(False)
        Me.pBFrames1.PerformLayout()
        CType(Me.numBFrameScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBFrameMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBFrameRefine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBFrameStrategy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBFrameSensitivity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabME.ResumeLayout(False)
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.numLastPredictorCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDiaSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMERange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMEPrepass.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.numPreDiaSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.tabME2.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.grpMacroblock.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.pMBD.ResumeLayout(False)
        Me.pMBD.PerformLayout()
        CType(Me.numQPelRefine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMV0Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.FlowLayoutPanel6.ResumeLayout(False)
        Me.FlowLayoutPanel6.PerformLayout()
        Me.tabQuantization.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.numQBiasIntra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQFactorPI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQScaleComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQScaleBlur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQOffsetPI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQDiff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQFactorPB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQOffsetPB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQBiasInter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.pQuantType.ResumeLayout(False)
        Me.pQuantType.PerformLayout()
        CType(Me.numQNS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAdvanced.ResumeLayout(False)
        Me.FlowLayoutPanel11.ResumeLayout(False)
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.numMaskPBlock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMaskBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMaskLumi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMaskDarkness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMaskScplx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMaskTcplx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        CType(Me.numElimChroma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numElimLuma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRC_1.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        CType(Me.numMBLMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMBLMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
