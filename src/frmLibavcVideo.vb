' Declares the controls of a Windows Forms dialog: a panel, a two-page tab control, group boxes,
' labels, check boxes, combo boxes, a text box, numeric up-down boxes, an OK button and a tooltip
' component. Being Partial, these fields merge with every other Partial declaration of
' frmLibavcVideo into one class deriving from Form, so code there can create, lay out and read
' them. Friend access lets other code in the same assembly read or replace any control directly.
' WithEvents lets methods with Handles clauses receive these controls' events.
Partial Public Class frmLibavcVideo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Panel used as a container; child controls move, show and hide with it, and disposing it
    ''' disposes them.
    ''' </summary>
    Friend WithEvents pForm As System.Windows.Forms.Panel
    ''' <summary>
    ''' Shows one TabPage at a time, and tabGeneral or tabME2 appears only once it is added to this
    ''' control's TabPages collection; SelectedIndex is 0 for the first page added.
    ''' </summary>
    Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabME2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDCT As System.Windows.Forms.Label
    Friend WithEvents lblQuantType As System.Windows.Forms.Label
    ''' <summary>
    ''' A CheckBox exposes its state as the Boolean Checked and raises CheckedChanged on each
    ''' change, whether made by the user or by code.
    ''' </summary>
    Friend WithEvents chkTrellis As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 and SelectedItem Nothing when no entry is chosen, so
    ''' code reading it must handle that case before indexing its Items.
    ''' </summary>
    Friend WithEvents cmbDCT As System.Windows.Forms.ComboBox
    Friend WithEvents chkCBP As System.Windows.Forms.CheckBox
    Friend WithEvents chkQPRD As System.Windows.Forms.CheckBox
    Friend WithEvents lblI_QFactor As System.Windows.Forms.Label
    Friend WithEvents lblMinQ As System.Windows.Forms.Label
    Friend WithEvents grpRC_2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQBlur As System.Windows.Forms.Label
    Friend WithEvents lblRC_eq As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds free text with no validation in these declarations; any parsing of the typed content
    ''' has to happen where Text is read.
    ''' </summary>
    Friend WithEvents txtRC_equation As System.Windows.Forms.TextBox
    Friend WithEvents lblQComp As System.Windows.Forms.Label
    Friend WithEvents lblRC_Init As System.Windows.Forms.Label
    Friend WithEvents lblMaxrate As System.Windows.Forms.Label
    Friend WithEvents lblMinrate As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLastPredictor As System.Windows.Forms.Label
    Friend WithEvents lblME_range As System.Windows.Forms.Label
    Friend WithEvents lblDiaSize As System.Windows.Forms.Label
    Friend WithEvents lblME_method As System.Windows.Forms.Label
    ''' <summary>
    ''' Because the field is WithEvents, assigning a new ComboBox to it detaches every
    ''' Handles-clause handler from the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents cmbMEMethod As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMECmp As System.Windows.Forms.ComboBox
    Friend WithEvents grpMacroblock As System.Windows.Forms.GroupBox
    Friend WithEvents lblMBD As System.Windows.Forms.Label
    Friend WithEvents cmbMBCmp As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSubCmp As System.Windows.Forms.ComboBox
    Friend WithEvents grpMEPrepass As System.Windows.Forms.GroupBox
    Friend WithEvents lblPreDiaSize As System.Windows.Forms.Label
    Friend WithEvents lblME_prepass As System.Windows.Forms.Label
    Friend WithEvents cmbPreCmp As System.Windows.Forms.ComboBox
    Friend WithEvents chk4MV As System.Windows.Forms.CheckBox
    Friend WithEvents chkMV0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkQPEL As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents lblGOP As System.Windows.Forms.Label
    Friend WithEvents grpBFrames As System.Windows.Forms.GroupBox
    Friend WithEvents lblB_strategy As System.Windows.Forms.Label
    Friend WithEvents lblBFrames As System.Windows.Forms.Label
    Friend WithEvents chkCGOP As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblMV0Threshold As System.Windows.Forms.Label
    Friend WithEvents chkOBMC As System.Windows.Forms.CheckBox
    Friend WithEvents chkSLICE As System.Windows.Forms.CheckBox
    Friend WithEvents chkUMV As System.Windows.Forms.CheckBox
    Friend WithEvents chkAIC As System.Windows.Forms.CheckBox
    Friend WithEvents chkAIV As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents grpRC_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkNON_LINEAR_Q As System.Windows.Forms.CheckBox
    Friend WithEvents chkLOWDELAY As System.Windows.Forms.CheckBox
    Friend WithEvents chkALT As System.Windows.Forms.CheckBox
    Friend WithEvents chkPART As System.Windows.Forms.CheckBox
    Friend WithEvents chkNAQ As System.Windows.Forms.CheckBox
    Friend WithEvents chkBITEXACT As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Raises Click when pressed; it closes the form on its own only if its DialogResult or the
    ''' form's AcceptButton is set to use it.
    ''' </summary>
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' One ToolTip component serves many controls: SetToolTip(control, text) stores a hint per
    ''' control, and the text shows while the pointer rests over that control.
    ''' </summary>
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal held between Minimum and Maximum, which default to 0 and
    ''' 100; with those defaults, typing 150 is clamped to 100 on validation, while setting Value =
    ''' 150 in code throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents numQDiff As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQMin As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' DecimalPlaces and Increment decide whether fractional values can be shown and stepped; with
    ''' defaults of 0 and 1, a value of 0.8 shows as a whole number.
    ''' </summary>
    Friend WithEvents numQFactorPI As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQOffsetPI As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQOffsetPB As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQFactorPB As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQBiasIntra As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQBiasInter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numPreDiaSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMERange As System.Windows.Forms.NumericUpDown
    Friend WithEvents numDiaSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents numLastPredictorCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQPelRefine As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQScaleBlur As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQScaleComp As System.Windows.Forms.NumericUpDown
    Friend WithEvents numInitialOccupancy As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMBLMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMBLMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents numLMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents numLMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSCFactor As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSCThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents numKeyInt As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Like the other up-down boxes, this value is a Decimal, so assigning it to an Integer needs
    ''' an explicit conversion when Option Strict is On.
    ''' </summary>
    Friend WithEvents numBFrameSensitivity As System.Windows.Forms.NumericUpDown
End Class
