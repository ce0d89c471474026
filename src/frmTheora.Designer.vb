<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTheora
    Inherits System.Windows.Forms.Form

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblVideoMode = New System.Windows.Forms.Label()
        Me.cmbVideoMode = New System.Windows.Forms.ComboBox()
        Me.lblQuality = New System.Windows.Forms.Label()
        Me.numQuality = New System.Windows.Forms.NumericUpDown()
        Me.lblBitrate = New System.Windows.Forms.Label()
        Me.numBitrate = New System.Windows.Forms.NumericUpDown()
        Me.lblKeyInt = New System.Windows.Forms.Label()
        Me.numKeyInt = New System.Windows.Forms.NumericUpDown()
        Me.lblSpeedLevel = New System.Windows.Forms.Label()
        Me.numSpeedLevel = New System.Windows.Forms.NumericUpDown()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.numQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKeyInt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSpeedLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pForm.SuspendLayout()
        Me.pButtons.SuspendLayout()
        Me.SuspendLayout()
        Me.lblVideoMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblVideoMode.AutoSize = True
        Me.lblVideoMode.Name = "lblVideoMode"
        Me.lblVideoMode.Text = "Mode:"
        Me.cmbVideoMode.Name = "cmbVideoMode"
        Me.cmbVideoMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVideoMode.Size = New System.Drawing.Size(180, 23)
        Me.cmbVideoMode.Items.AddRange(New Object() {"Quality (1 pass)", "Bitrate (1 pass)", "Bitrate (2 passes)"})
        Me.lblQuality.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblQuality.AutoSize = True
        Me.lblQuality.Name = "lblQuality"
        Me.lblQuality.Text = "Quality:"
        Me.numQuality.Name = "numQuality"
        Me.numQuality.Size = New System.Drawing.Size(80, 23)
        Me.numQuality.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQuality.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numQuality.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numQuality.Value = New Decimal(New Integer() {6, 0, 0, 0})
        Me.lblBitrate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblBitrate.AutoSize = True
        Me.lblBitrate.Name = "lblBitrate"
        Me.lblBitrate.Text = "Bitrate (kbit/s):"
        Me.numBitrate.Name = "numBitrate"
        Me.numBitrate.Size = New System.Drawing.Size(80, 23)
        Me.numBitrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBitrate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBitrate.Maximum = New Decimal(New Integer() {16778, 0, 0, 0})
        Me.numBitrate.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numBitrate.Value = New Decimal(New Integer() {800, 0, 0, 0})
        Me.lblKeyInt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblKeyInt.AutoSize = True
        Me.lblKeyInt.Name = "lblKeyInt"
        Me.lblKeyInt.Text = "Max. keyframe interval:"
        Me.numKeyInt.Name = "numKeyInt"
        Me.numKeyInt.Size = New System.Drawing.Size(80, 23)
        Me.numKeyInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numKeyInt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numKeyInt.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numKeyInt.Value = New Decimal(New Integer() {64, 0, 0, 0})
        Me.lblSpeedLevel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSpeedLevel.AutoSize = True
        Me.lblSpeedLevel.Name = "lblSpeedLevel"
        Me.lblSpeedLevel.Text = "Speed level (ffmpeg2theora):"
        Me.numSpeedLevel.Name = "numSpeedLevel"
        Me.numSpeedLevel.Size = New System.Drawing.Size(80, 23)
        Me.numSpeedLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSpeedLevel.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numSpeedLevel.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numSpeedLevel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 28)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.pButtons.AutoSize = True
        Me.pButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pButtons.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.pButtons.Controls.Add(Me.cmdCancel)
        Me.pButtons.Controls.Add(Me.cmdOK)
        Me.pButtons.Name = "pButtons"
        Me.pForm.SetColumnSpan(Me.pButtons, 2)
        Me.pForm.AutoSize = True
        Me.pForm.ColumnCount = 2
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.Controls.Add(Me.lblVideoMode, 0, 0)
        Me.pForm.Controls.Add(Me.cmbVideoMode, 1, 0)
        Me.pForm.Controls.Add(Me.lblQuality, 0, 1)
        Me.pForm.Controls.Add(Me.numQuality, 1, 1)
        Me.pForm.Controls.Add(Me.lblBitrate, 0, 2)
        Me.pForm.Controls.Add(Me.numBitrate, 1, 2)
        Me.pForm.Controls.Add(Me.lblKeyInt, 0, 3)
        Me.pForm.Controls.Add(Me.numKeyInt, 1, 3)
        Me.pForm.Controls.Add(Me.lblSpeedLevel, 0, 4)
        Me.pForm.Controls.Add(Me.numSpeedLevel, 1, 4)
        Me.pForm.Controls.Add(Me.pButtons, 0, 5)
        Me.pForm.RowCount = 6
        Me.pForm.Location = New System.Drawing.Point(8, 8)
        Me.pForm.Name = "pForm"
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.pForm)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTheora"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Theora"
        Me.cmbVideoMode.SelectedIndex = 0
        CType(Me.numQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKeyInt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSpeedLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pButtons.ResumeLayout(False)
        Me.pButtons.PerformLayout()
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblVideoMode As System.Windows.Forms.Label
    Friend WithEvents cmbVideoMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblQuality As System.Windows.Forms.Label
    Friend WithEvents numQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBitrate As System.Windows.Forms.Label
    Friend WithEvents numBitrate As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblKeyInt As System.Windows.Forms.Label
    Friend WithEvents numKeyInt As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSpeedLevel As System.Windows.Forms.Label
    Friend WithEvents numSpeedLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
End Class
