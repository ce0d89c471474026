Imports Dotnetrix
Imports System.Xml
Imports Puzzle
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLibx264
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each Friend WithEvents field is a property in Visual Basic, not a plain field. Assigning a
    ''' new control to it detaches every method bound by a Handles clause from the old instance and
    ''' attaches it to the new one. Until a control is assigned, the field holds Nothing and those
    ''' methods receive no events.
    ''' </summary>
    Friend WithEvents chkTrellis As System.Windows.Forms.CheckBox
    Friend WithEvents tabME As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A FlowLayoutPanel places its children in the order of its Controls collection. Reordering or
    ''' inserting into that collection moves the controls on screen, with no coordinates to edit.
    ''' </summary>
    Friend WithEvents FlowLayoutPanel7 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tabQP As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    ''' <summary>
    ''' Setting Enabled to False on a GroupBox also disables every control inside it, whatever their
    ''' own Enabled values are. Setting it back to True restores each child to its own setting.
    ''' </summary>
    Friend WithEvents grpQuantizers As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A TableLayoutPanel positions each child by the row and column given to it through SetRow and
    ''' SetColumn, or through the panel's Controls.Add overload. Adding a control without these lets
    ''' it take the next free cell, which can shift the grid.
    ''' </summary>
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so integer settings need an explicit conversion. Assigning
    ''' a value outside Minimum and Maximum throws ArgumentOutOfRangeException rather than clamping,
    ''' while typed input is clamped when the control validates.
    ''' </summary>
    Friend WithEvents numQDelta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents numQMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents numChromaOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblChromaOffset As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning Checked from code raises CheckedChanged just as a click does, but only when the
    ''' value actually changes. Handlers therefore also run while settings are being loaded into the
    ''' form.
    ''' </summary>
    Friend WithEvents chkCABAC As System.Windows.Forms.CheckBox
    Friend WithEvents numPBRatio As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents numIPRatio As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents numDeadzoneIntra As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents numDeadzoneInter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' A ToolStripMenuItem does not flip its Checked state on click unless CheckOnClick is True.
    ''' Any tick mark among the preset or tune items has to be set by code.
    ''' </summary>
    Friend WithEvents miTune As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSlider2 As System.Windows.Forms.Label
    Friend WithEvents lblSlider1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grpAQ As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' SelectedIndex is -1 while no item is selected. Assigning an index outside the Items range
    ''' throws ArgumentOutOfRangeException, so values loaded from stored settings need a range check
    ''' first.
    ''' </summary>
    Friend WithEvents cmbAQMode As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents numMVLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMVBuffer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkPartitionsAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkPartitionsNone As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A ContextMenuStrip appears only for controls whose ContextMenuStrip property refers to it.
    ''' Its items raise Click like any other menu item.
    ''' </summary>
    Friend WithEvents cmsMatrix As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miMatrixFlat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMatrixJVT As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator only draws a dividing line between menu items and cannot be clicked.
    ''' </summary>
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miMatrixCustom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miImport As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file. FileName should be
    ''' read only after that result, since a cancelled dialog supplies no new choice.
    ''' </summary>
    Friend WithEvents dlgPresetImport As System.Windows.Forms.OpenFileDialog
    Friend WithEvents miDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFilm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miAnimation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFastDecode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miGrain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miPSNR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSSIM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTouhou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbProfile As System.Windows.Forms.ComboBox
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanel8 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkPSNR As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSIM As System.Windows.Forms.CheckBox
    Friend WithEvents grpZones As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The Text property of a TextBox returns a string even after Nothing is assigned to it, so
    ''' code that reads it needs no null check.
    ''' </summary>
    Friend WithEvents txtZones As System.Windows.Forms.TextBox
    Friend WithEvents miClose As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Like the other NumericUpDown fields, these hold Decimal values limited by their own Minimum
    ''' and Maximum. Both limits must be widened before a larger value can be stored.
    ''' </summary>
    Friend WithEvents numVBVMaxrate As System.Windows.Forms.NumericUpDown
    Friend WithEvents numVBVBufferSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpMBTree As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkMBTree As System.Windows.Forms.CheckBox
    Friend WithEvents numRCLookahead As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbFourCC As System.Windows.Forms.ComboBox
    Friend WithEvents lblFourCC As System.Windows.Forms.Label
    Friend WithEvents cmdRestoreDefaults As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    ''' <summary>
    ''' A PictureBox displays whatever Image is assigned to it. Replacing that image does not
    ''' dispose the previous one.
    ''' </summary>
    Friend WithEvents imgX264Logo As System.Windows.Forms.PictureBox
    Friend WithEvents cmdZonesClear As System.Windows.Forms.Button
    Friend WithEvents cmdZoneAdd As System.Windows.Forms.Button
    Friend WithEvents miPreset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miUltraFast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miVeryFast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMedium As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFaster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSlow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSlower As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miVerySlow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkWeightP As System.Windows.Forms.CheckBox
    Friend WithEvents cmbWeightP As System.Windows.Forms.ComboBox
    Friend WithEvents imgInfo As System.Windows.Forms.PictureBox
    Friend WithEvents chkIntraRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents chkConstrainedIntra As System.Windows.Forms.CheckBox
    Friend WithEvents lblMVLength As System.Windows.Forms.Label
    Friend WithEvents lblMVBuffer As System.Windows.Forms.Label
    Friend WithEvents cmbFieldOrder As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Hiding a TabPage through Visible or Hide does not remove its tab from the TabControl. Only
    ''' removing the page from the TabControl's TabPages collection does that.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel9 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents grpBFrames As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbBAdaptive As System.Windows.Forms.ComboBox
    Friend WithEvents numBFrameMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBFrameBias As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDirectMV As System.Windows.Forms.Label
    Friend WithEvents cmbBFramePredictionMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblBFrames As System.Windows.Forms.Label
    Friend WithEvents lblBBias As System.Windows.Forms.Label
    Friend WithEvents cmbBPyramid As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' This CheckBox raises CheckedChanged independently of the controls grouped near it. Any
    ''' enabling or disabling of related controls happens only in code that handles the event.
    ''' </summary>
    Friend WithEvents chkBFrames As System.Windows.Forms.CheckBox
    Friend WithEvents chkWeightB As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblTargetSizeEnabled As System.Windows.Forms.Label
    Friend WithEvents miSuperFast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkOpenGOP As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Like the other CheckBox fields, this one reports its state through Checked, and CheckState
    ''' stays limited to Checked and Unchecked unless ThreeState is turned on.
    ''' </summary>
    Friend WithEvents chkFakeInterlaced As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These two RadioButtons uncheck each other automatically only while they share the same
    ''' parent container. Moving one into another panel breaks that exclusion.
    ''' </summary>
    Friend WithEvents optInterlaced As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Clicking one of the paired radio buttons raises CheckedChanged on both: once for the one
    ''' becoming unchecked and once for the one becoming checked. A handler bound to both runs twice
    ''' and should test Checked before acting.
    ''' </summary>
    Friend WithEvents optProgressive As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' As with the other flow panels, the position of each child here follows its index in the
    ''' Controls collection.
    ''' </summary>
    Friend WithEvents FlowLayoutPanel10 As System.Windows.Forms.FlowLayoutPanel

    ''' <summary>
    ''' Dim at class level makes this field Private to the form, and it holds Nothing until
    ''' something assigns it. Any code that reads it, such as a restore on cancel, has to cope with
    ''' Nothing when no snapshot was taken. It is an XmlElement, so it belongs to the XmlDocument
    ''' that created it. Moving it into another document needs ImportNode first, not a direct
    ''' append.
    ''' </summary>
    Dim CancelBackup As XmlElement

End Class
