<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLibVpx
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
        Me.lblEndUsage = New System.Windows.Forms.Label()
        Me.cmbEndUsage = New System.Windows.Forms.ComboBox()
        Me.chkTwoPass = New System.Windows.Forms.CheckBox()
        Me.lblBitrate = New System.Windows.Forms.Label()
        Me.numBitrate = New System.Windows.Forms.NumericUpDown()
        Me.lblCQLevel = New System.Windows.Forms.Label()
        Me.numCQLevel = New System.Windows.Forms.NumericUpDown()
        Me.lblDeadline = New System.Windows.Forms.Label()
        Me.cmbDeadline = New System.Windows.Forms.ComboBox()
        Me.lblCpuUsed = New System.Windows.Forms.Label()
        Me.numCpuUsed = New System.Windows.Forms.NumericUpDown()
        Me.lblKeyInt = New System.Windows.Forms.Label()
        Me.numKeyInt = New System.Windows.Forms.NumericUpDown()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCQLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCpuUsed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKeyInt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pForm.SuspendLayout()
        Me.pButtons.SuspendLayout()
        Me.SuspendLayout()
        Me.lblEndUsage.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEndUsage.AutoSize = True
        Me.lblEndUsage.Name = "lblEndUsage"
        Me.lblEndUsage.Text = "End usage:"
        Me.cmbEndUsage.Name = "cmbEndUsage"
        Me.cmbEndUsage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEndUsage.Size = New System.Drawing.Size(180, 23)
        Me.cmbEndUsage.Items.AddRange(New Object() {"vbr", "cbr", "cq"})
        Me.chkTwoPass.Name = "chkTwoPass"
        Me.chkTwoPass.AutoSize = True
        Me.chkTwoPass.Text = "Two passes"
        Me.lblBitrate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblBitrate.AutoSize = True
        Me.lblBitrate.Name = "lblBitrate"
        Me.lblBitrate.Text = "Bitrate (kbit/s):"
        Me.numBitrate.Name = "numBitrate"
        Me.numBitrate.Size = New System.Drawing.Size(80, 23)
        Me.numBitrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBitrate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBitrate.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numBitrate.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numBitrate.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.lblCQLevel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCQLevel.AutoSize = True
        Me.lblCQLevel.Name = "lblCQLevel"
        Me.lblCQLevel.Text = "CQ level:"
        Me.numCQLevel.Name = "numCQLevel"
        Me.numCQLevel.Size = New System.Drawing.Size(80, 23)
        Me.numCQLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numCQLevel.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCQLevel.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.numCQLevel.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lblDeadline.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDeadline.AutoSize = True
        Me.lblDeadline.Name = "lblDeadline"
        Me.lblDeadline.Text = "Deadline:"
        Me.cmbDeadline.Name = "cmbDeadline"
        Me.cmbDeadline.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeadline.Size = New System.Drawing.Size(180, 23)
        Me.cmbDeadline.Items.AddRange(New Object() {"best", "good", "rt"})
        Me.lblCpuUsed.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCpuUsed.AutoSize = True
        Me.lblCpuUsed.Name = "lblCpuUsed"
        Me.lblCpuUsed.Text = "CPU used:"
        Me.numCpuUsed.Name = "numCpuUsed"
        Me.numCpuUsed.Size = New System.Drawing.Size(80, 23)
        Me.numCpuUsed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numCpuUsed.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.numCpuUsed.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numCpuUsed.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.lblKeyInt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblKeyInt.AutoSize = True
        Me.lblKeyInt.Name = "lblKeyInt"
        Me.lblKeyInt.Text = "Max. keyframe interval:"
        Me.numKeyInt.Name = "numKeyInt"
        Me.numKeyInt.Size = New System.Drawing.Size(80, 23)
        Me.numKeyInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numKeyInt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numKeyInt.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numKeyInt.Value = New Decimal(New Integer() {250, 0, 0, 0})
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
        Me.pForm.Controls.Add(Me.lblEndUsage, 0, 0)
        Me.pForm.Controls.Add(Me.cmbEndUsage, 1, 0)
        Me.pForm.Controls.Add(Me.chkTwoPass, 1, 1)
        Me.pForm.Controls.Add(Me.lblBitrate, 0, 2)
        Me.pForm.Controls.Add(Me.numBitrate, 1, 2)
        Me.pForm.Controls.Add(Me.lblCQLevel, 0, 3)
        Me.pForm.Controls.Add(Me.numCQLevel, 1, 3)
        Me.pForm.Controls.Add(Me.lblDeadline, 0, 4)
        Me.pForm.Controls.Add(Me.cmbDeadline, 1, 4)
        Me.pForm.Controls.Add(Me.lblCpuUsed, 0, 5)
        Me.pForm.Controls.Add(Me.numCpuUsed, 1, 5)
        Me.pForm.Controls.Add(Me.lblKeyInt, 0, 6)
        Me.pForm.Controls.Add(Me.numKeyInt, 1, 6)
        Me.pForm.Controls.Add(Me.pButtons, 0, 7)
        Me.pForm.RowCount = 8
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
        Me.Name = "frmLibVpx"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "VP8 (vpxenc)"
        Me.cmbEndUsage.SelectedIndex = 0
        Me.cmbDeadline.SelectedIndex = 1
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCQLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCpuUsed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKeyInt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pButtons.ResumeLayout(False)
        Me.pButtons.PerformLayout()
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblEndUsage As System.Windows.Forms.Label
    Friend WithEvents cmbEndUsage As System.Windows.Forms.ComboBox
    Friend WithEvents chkTwoPass As System.Windows.Forms.CheckBox
    Friend WithEvents lblBitrate As System.Windows.Forms.Label
    Friend WithEvents numBitrate As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCQLevel As System.Windows.Forms.Label
    Friend WithEvents numCQLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDeadline As System.Windows.Forms.Label
    Friend WithEvents cmbDeadline As System.Windows.Forms.ComboBox
    Friend WithEvents lblCpuUsed As System.Windows.Forms.Label
    Friend WithEvents numCpuUsed As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblKeyInt As System.Windows.Forms.Label
    Friend WithEvents numKeyInt As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
End Class
