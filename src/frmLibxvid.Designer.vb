<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLibxvid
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
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents miImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel6 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblSlider1 As System.Windows.Forms.Label
    Friend WithEvents lblSlider2 As System.Windows.Forms.Label
    Friend WithEvents imgXVIDLogo As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblVBVPeakRate As System.Windows.Forms.Label
    Friend WithEvents lblVBVBuffer As System.Windows.Forms.Label
    Friend WithEvents lblVBVMaxrate As System.Windows.Forms.Label
    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents lblFourCC As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblKFReduction As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tabZones As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdZonesClear As System.Windows.Forms.Button
    Friend WithEvents cmdZoneAdd As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip

    Friend WithEvents pForm As System.Windows.Forms.Panel
    Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents tabRC As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpBFrames As System.Windows.Forms.GroupBox
    Friend WithEvents lblBFrameStrategy As System.Windows.Forms.Label
    Friend WithEvents lblBFrames As System.Windows.Forms.Label
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents lblKFMin As System.Windows.Forms.Label
    Friend WithEvents grpRC As System.Windows.Forms.GroupBox
    Friend WithEvents tabQuantization As System.Windows.Forms.TabPage
    Friend WithEvents lblQuantType As System.Windows.Forms.Label
    Friend WithEvents chkTrellis As System.Windows.Forms.CheckBox
    Friend WithEvents chkMV4 As System.Windows.Forms.CheckBox
    Friend WithEvents lblMECmp As System.Windows.Forms.Label
    Friend WithEvents cmbMEQuality As System.Windows.Forms.ComboBox
    Friend WithEvents chkQPEL As System.Windows.Forms.CheckBox
    Friend WithEvents chkGMC As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblVHQ As System.Windows.Forms.Label
    Friend WithEvents cmbVHQ As System.Windows.Forms.ComboBox
    Friend WithEvents chkHQAC As System.Windows.Forms.CheckBox
    Friend WithEvents chkChromaOpt As System.Windows.Forms.CheckBox
    Friend WithEvents chkChromaME As System.Windows.Forms.CheckBox
    Friend WithEvents lblQPMinMaxB As System.Windows.Forms.Label
    Friend WithEvents lblQPMinMaxP As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblKFReductionThreshold As System.Windows.Forms.Label
    Friend WithEvents lblKFBoost As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents chkClosedGOP As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPacked As System.Windows.Forms.CheckBox
    Friend WithEvents chkInterlaced As System.Windows.Forms.CheckBox
    Friend WithEvents chkGRAY As System.Windows.Forms.CheckBox
    Friend WithEvents chkCartoon As System.Windows.Forms.CheckBox
    Friend WithEvents chkLumiMask As System.Windows.Forms.CheckBox
    Friend WithEvents grpOverflow As System.Windows.Forms.GroupBox
    Friend WithEvents numBFrameMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBFrameQOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBFrameQRatio As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBFrameThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents numKeyframeBoost As System.Windows.Forms.NumericUpDown
    Friend WithEvents numKeyframeThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents numKeyframeReduction As System.Windows.Forms.NumericUpDown
    Friend WithEvents numKeyIntMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents numOverflowMaxDegradation As System.Windows.Forms.NumericUpDown
    Friend WithEvents numOverflowMaxImprovement As System.Windows.Forms.NumericUpDown
    Friend WithEvents numOverflowStrength As System.Windows.Forms.NumericUpDown
    Friend WithEvents numCurveCompressionHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents numCurveCompressionLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQMaxIFrame As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQMaxPFrame As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQMaxBFrame As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQMinIFrame As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQMinPFrame As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQMinBFrame As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbProfile As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents miFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miQuickLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents pEncodingMode As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents numBitrate As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQuantizer As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblQuantizer As System.Windows.Forms.Label
    Friend WithEvents lblBitrate As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents numKeyIntMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pSlider As System.Windows.Forms.Panel
    Friend WithEvents trbQuality As Dotnetrix.Controls.TrackBar
    Friend WithEvents tabFrames As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tabME As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkBFrames As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dlgPresetOpen As System.Windows.Forms.OpenFileDialog
End Class
