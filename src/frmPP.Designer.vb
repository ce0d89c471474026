<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPP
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.chkHdeblock = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.numHFlatness = New System.Windows.Forms.NumericUpDown
        Me.numHDifference = New System.Windows.Forms.NumericUpDown
        Me.chkVAdeblock = New System.Windows.Forms.CheckBox
        Me.chkHAdeblock = New System.Windows.Forms.CheckBox
        Me.chkVdeblock = New System.Windows.Forms.CheckBox
        Me.numVDifference = New System.Windows.Forms.NumericUpDown
        Me.numVFlatness = New System.Windows.Forms.NumericUpDown
        Me.chkAutolevels = New System.Windows.Forms.CheckBox
        Me.chkDering = New System.Windows.Forms.CheckBox
        Me.numThreshold3 = New System.Windows.Forms.NumericUpDown
        Me.numThreshold2 = New System.Windows.Forms.NumericUpDown
        Me.numThreshold1 = New System.Windows.Forms.NumericUpDown
        Me.cmdOK = New System.Windows.Forms.Button
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.chkDeInterlace = New System.Windows.Forms.CheckBox
        Me.cmbDeinterlace = New System.Windows.Forms.ComboBox
        Me.chkTempNR = New System.Windows.Forms.CheckBox
        Me.grpSubfilters = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel
        Me.optCustom = New System.Windows.Forms.RadioButton
        Me.optDefault = New System.Windows.Forms.RadioButton
        Me.optFast = New System.Windows.Forms.RadioButton
        Me.optHQ = New System.Windows.Forms.RadioButton
        CType(Me.numHFlatness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHDifference, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVDifference, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVFlatness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numThreshold3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numThreshold2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numThreshold1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.grpSubfilters.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkHdeblock
        '
        Me.chkHdeblock.AutoSize = True
        Me.chkHdeblock.Checked = True
        Me.chkHdeblock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHdeblock.Location = New System.Drawing.Point(3, 26)
        Me.chkHdeblock.Name = "chkHdeblock"
        Me.chkHdeblock.Size = New System.Drawing.Size(128, 17)
        Me.chkHdeblock.TabIndex = 0
        Me.chkHdeblock.Text = "Horizontal deblocking"
        Me.chkHdeblock.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(318, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Flatness"
        Me.tt.SetToolTip(Me.Label2, "Lower value = More deblocking")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(232, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Difference"
        Me.tt.SetToolTip(Me.Label1, "Higher value = More deblocking")
        '
        'numHFlatness
        '
        Me.numHFlatness.Location = New System.Drawing.Point(318, 26)
        Me.numHFlatness.Name = "numHFlatness"
        Me.numHFlatness.Size = New System.Drawing.Size(80, 20)
        Me.numHFlatness.TabIndex = 4
        Me.numHFlatness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numHFlatness, "Lower value = More deblocking")
        Me.numHFlatness.Value = New Decimal(New Integer() {39, 0, 0, 0})
        '
        'numHDifference
        '
        Me.numHDifference.Location = New System.Drawing.Point(232, 26)
        Me.numHDifference.Name = "numHDifference"
        Me.numHDifference.Size = New System.Drawing.Size(80, 20)
        Me.numHDifference.TabIndex = 2
        Me.numHDifference.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numHDifference, "Higher value = More deblocking")
        Me.numHDifference.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'chkVAdeblock
        '
        Me.chkVAdeblock.AutoSize = True
        Me.chkVAdeblock.Location = New System.Drawing.Point(146, 52)
        Me.chkVAdeblock.Name = "chkVAdeblock"
        Me.chkVAdeblock.Size = New System.Drawing.Size(69, 17)
        Me.chkVAdeblock.TabIndex = 3
        Me.chkVAdeblock.Text = "Accurate"
        Me.chkVAdeblock.UseVisualStyleBackColor = True
        '
        'chkHAdeblock
        '
        Me.chkHAdeblock.AutoSize = True
        Me.chkHAdeblock.Location = New System.Drawing.Point(146, 26)
        Me.chkHAdeblock.Name = "chkHAdeblock"
        Me.chkHAdeblock.Size = New System.Drawing.Size(69, 17)
        Me.chkHAdeblock.TabIndex = 2
        Me.chkHAdeblock.Text = "Accurate"
        Me.chkHAdeblock.UseVisualStyleBackColor = True
        '
        'chkVdeblock
        '
        Me.chkVdeblock.AutoSize = True
        Me.chkVdeblock.Checked = True
        Me.chkVdeblock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVdeblock.Location = New System.Drawing.Point(3, 52)
        Me.chkVdeblock.Name = "chkVdeblock"
        Me.chkVdeblock.Size = New System.Drawing.Size(116, 17)
        Me.chkVdeblock.TabIndex = 1
        Me.chkVdeblock.Text = "Vertical deblocking"
        Me.chkVdeblock.UseVisualStyleBackColor = True
        '
        'numVDifference
        '
        Me.numVDifference.Location = New System.Drawing.Point(232, 52)
        Me.numVDifference.Name = "numVDifference"
        Me.numVDifference.Size = New System.Drawing.Size(80, 20)
        Me.numVDifference.TabIndex = 5
        Me.numVDifference.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numVDifference, "Higher value = More deblocking")
        Me.numVDifference.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'numVFlatness
        '
        Me.numVFlatness.Location = New System.Drawing.Point(318, 52)
        Me.numVFlatness.Name = "numVFlatness"
        Me.numVFlatness.Size = New System.Drawing.Size(80, 20)
        Me.numVFlatness.TabIndex = 6
        Me.numVFlatness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numVFlatness, "Lower value = More deblocking")
        Me.numVFlatness.Value = New Decimal(New Integer() {39, 0, 0, 0})
        '
        'chkAutolevels
        '
        Me.chkAutolevels.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.chkAutolevels, 3)
        Me.chkAutolevels.Location = New System.Drawing.Point(3, 154)
        Me.chkAutolevels.Name = "chkAutolevels"
        Me.chkAutolevels.Size = New System.Drawing.Size(236, 17)
        Me.chkAutolevels.TabIndex = 14
        Me.chkAutolevels.Text = "Automatic brightness and contrast correction"
        Me.tt.SetToolTip(Me.chkAutolevels, "Automatic brightness contrast correction")
        Me.chkAutolevels.UseVisualStyleBackColor = True
        '
        'chkDering
        '
        Me.chkDering.AutoSize = True
        Me.chkDering.Checked = True
        Me.chkDering.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDering.Location = New System.Drawing.Point(3, 131)
        Me.chkDering.Name = "chkDering"
        Me.chkDering.Size = New System.Drawing.Size(57, 17)
        Me.chkDering.TabIndex = 13
        Me.chkDering.Text = "Dering"
        Me.chkDering.UseVisualStyleBackColor = True
        '
        'numThreshold3
        '
        Me.numThreshold3.Location = New System.Drawing.Point(318, 78)
        Me.numThreshold3.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numThreshold3.Name = "numThreshold3"
        Me.numThreshold3.Size = New System.Drawing.Size(80, 20)
        Me.numThreshold3.TabIndex = 12
        Me.numThreshold3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numThreshold3, "Threshold 3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "H" & _
                "igher value = More denoising" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.numThreshold3.Value = New Decimal(New Integer() {256, 0, 0, 0})
        '
        'numThreshold2
        '
        Me.numThreshold2.Location = New System.Drawing.Point(232, 78)
        Me.numThreshold2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numThreshold2.Name = "numThreshold2"
        Me.numThreshold2.Size = New System.Drawing.Size(80, 20)
        Me.numThreshold2.TabIndex = 10
        Me.numThreshold2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numThreshold2, "Threshold 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "H" & _
                "igher value = More denoising" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.numThreshold2.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'numThreshold1
        '
        Me.numThreshold1.Location = New System.Drawing.Point(146, 78)
        Me.numThreshold1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numThreshold1.Name = "numThreshold1"
        Me.numThreshold1.Size = New System.Drawing.Size(80, 20)
        Me.numThreshold1.TabIndex = 8
        Me.numThreshold1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tt.SetToolTip(Me.numThreshold1, "Threshold 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "H" & _
                "igher value = More denoising")
        Me.numThreshold1.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Location = New System.Drawing.Point(190, 304)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 27)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'tt
        '
        Me.tt.AutoPopDelay = 20000
        Me.tt.InitialDelay = 500
        Me.tt.IsBalloon = True
        Me.tt.ReshowDelay = 100
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.chkAutolevels, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.numVFlatness, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.chkDering, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.chkDeInterlace, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbDeinterlace, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.numHFlatness, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.numVDifference, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.numHDifference, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkHdeblock, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkVdeblock, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.chkHAdeblock, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkVAdeblock, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.chkTempNR, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.numThreshold1, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.numThreshold2, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.numThreshold3, 3, 3)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(438, 182)
        Me.TableLayoutPanel2.TabIndex = 22
        '
        'chkDeInterlace
        '
        Me.chkDeInterlace.AutoSize = True
        Me.chkDeInterlace.Location = New System.Drawing.Point(3, 104)
        Me.chkDeInterlace.Name = "chkDeInterlace"
        Me.chkDeInterlace.Size = New System.Drawing.Size(80, 17)
        Me.chkDeInterlace.TabIndex = 15
        Me.chkDeInterlace.Text = "Deinterlace"
        Me.chkDeInterlace.UseVisualStyleBackColor = True
        '
        'cmbDeinterlace
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.cmbDeinterlace, 3)
        Me.cmbDeinterlace.Enabled = False
        Me.cmbDeinterlace.FormattingEnabled = True
        Me.cmbDeinterlace.Items.AddRange(New Object() {"Median", "Linear Blend", "Linear Interpolating", "Cubic Interpolating", "FIR LowPass", "FFmpeg's filter"})
        Me.cmbDeinterlace.Location = New System.Drawing.Point(146, 104)
        Me.cmbDeinterlace.Name = "cmbDeinterlace"
        Me.cmbDeinterlace.Size = New System.Drawing.Size(166, 21)
        Me.cmbDeinterlace.TabIndex = 16
        '
        'chkTempNR
        '
        Me.chkTempNR.AutoSize = True
        Me.chkTempNR.Checked = True
        Me.chkTempNR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTempNR.Location = New System.Drawing.Point(3, 78)
        Me.chkTempNR.Name = "chkTempNR"
        Me.chkTempNR.Size = New System.Drawing.Size(137, 17)
        Me.chkTempNR.TabIndex = 17
        Me.chkTempNR.Text = "Temporal noise reducer"
        Me.chkTempNR.UseVisualStyleBackColor = True
        '
        'grpSubfilters
        '
        Me.grpSubfilters.Controls.Add(Me.TableLayoutPanel2)
        Me.grpSubfilters.Enabled = False
        Me.grpSubfilters.Location = New System.Drawing.Point(12, 76)
        Me.grpSubfilters.Name = "grpSubfilters"
        Me.grpSubfilters.Size = New System.Drawing.Size(454, 208)
        Me.grpSubfilters.TabIndex = 23
        Me.grpSubfilters.TabStop = False
        Me.grpSubfilters.Text = "Subfilters"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.FlowLayoutPanel2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(454, 58)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Preset"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.optCustom)
        Me.FlowLayoutPanel2.Controls.Add(Me.optDefault)
        Me.FlowLayoutPanel2.Controls.Add(Me.optFast)
        Me.FlowLayoutPanel2.Controls.Add(Me.optHQ)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(10, 20)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(436, 30)
        Me.FlowLayoutPanel2.TabIndex = 0
        '
        'optCustom
        '
        Me.optCustom.AutoSize = True
        Me.optCustom.Location = New System.Drawing.Point(3, 3)
        Me.optCustom.Name = "optCustom"
        Me.optCustom.Size = New System.Drawing.Size(60, 17)
        Me.optCustom.TabIndex = 0
        Me.optCustom.Text = "Custom"
        Me.optCustom.UseVisualStyleBackColor = True
        '
        'optDefault
        '
        Me.optDefault.AutoSize = True
        Me.optDefault.Checked = True
        Me.optDefault.Location = New System.Drawing.Point(69, 3)
        Me.optDefault.Name = "optDefault"
        Me.optDefault.Size = New System.Drawing.Size(59, 17)
        Me.optDefault.TabIndex = 1
        Me.optDefault.TabStop = True
        Me.optDefault.Text = "Default"
        Me.optDefault.UseVisualStyleBackColor = True
        '
        'optFast
        '
        Me.optFast.AutoSize = True
        Me.optFast.Location = New System.Drawing.Point(134, 3)
        Me.optFast.Name = "optFast"
        Me.optFast.Size = New System.Drawing.Size(45, 17)
        Me.optFast.TabIndex = 2
        Me.optFast.TabStop = True
        Me.optFast.Text = "Fast"
        Me.optFast.UseVisualStyleBackColor = True
        '
        'optHQ
        '
        Me.optHQ.AutoSize = True
        Me.optHQ.Location = New System.Drawing.Point(185, 3)
        Me.optHQ.Name = "optHQ"
        Me.optHQ.Size = New System.Drawing.Size(80, 17)
        Me.optHQ.TabIndex = 3
        Me.optHQ.TabStop = True
        Me.optHQ.Text = "High quality"
        Me.optHQ.UseVisualStyleBackColor = True
        '
        'frmPP
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(480, 342)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpSubfilters)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPP"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.numHFlatness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHDifference, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVDifference, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVFlatness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numThreshold3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numThreshold2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numThreshold1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.grpSubfilters.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkHdeblock As System.Windows.Forms.CheckBox
    Friend WithEvents chkVdeblock As System.Windows.Forms.CheckBox
    Friend WithEvents chkHAdeblock As System.Windows.Forms.CheckBox
    Friend WithEvents chkVAdeblock As System.Windows.Forms.CheckBox
    Friend WithEvents numHDifference As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numHFlatness As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numThreshold3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numThreshold2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numThreshold1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkDering As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutolevels As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents numVDifference As System.Windows.Forms.NumericUpDown
    Friend WithEvents numVFlatness As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grpSubfilters As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents optCustom As System.Windows.Forms.RadioButton
    Friend WithEvents optDefault As System.Windows.Forms.RadioButton
    Friend WithEvents optFast As System.Windows.Forms.RadioButton
    Friend WithEvents optHQ As System.Windows.Forms.RadioButton
    Friend WithEvents chkDeInterlace As System.Windows.Forms.CheckBox
    Friend WithEvents cmbDeinterlace As System.Windows.Forms.ComboBox
    Friend WithEvents chkTempNR As System.Windows.Forms.CheckBox
End Class
