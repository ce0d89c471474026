<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSnow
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
        Me.lblBitrate = New System.Windows.Forms.Label()
        Me.numBitrate = New System.Windows.Forms.NumericUpDown()
        Me.lblQuantizer = New System.Windows.Forms.Label()
        Me.numQuantizer = New System.Windows.Forms.NumericUpDown()
        Me.lblPrediction = New System.Windows.Forms.Label()
        Me.cmbPrediction = New System.Windows.Forms.ComboBox()
        Me.lblMotionEst = New System.Windows.Forms.Label()
        Me.cmbMotionEst = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQuantizer, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.cmbVideoMode.Items.AddRange(New Object() {"Bitrate (1 pass)", "Quantizer", "Bitrate (2 passes)"})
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
        Me.numBitrate.Value = New Decimal(New Integer() {800, 0, 0, 0})
        Me.lblQuantizer.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblQuantizer.AutoSize = True
        Me.lblQuantizer.Name = "lblQuantizer"
        Me.lblQuantizer.Text = "Quantizer:"
        Me.numQuantizer.Name = "numQuantizer"
        Me.numQuantizer.Size = New System.Drawing.Size(80, 23)
        Me.numQuantizer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQuantizer.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQuantizer.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numQuantizer.Value = New Decimal(New Integer() {4, 0, 0, 0})
        Me.lblPrediction.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPrediction.AutoSize = True
        Me.lblPrediction.Name = "lblPrediction"
        Me.lblPrediction.Text = "Wavelet:"
        Me.cmbPrediction.Name = "cmbPrediction"
        Me.cmbPrediction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrediction.Size = New System.Drawing.Size(180, 23)
        Me.cmbPrediction.Items.AddRange(New Object() {"9/7 (dwt97)", "5/3 (dwt53)"})
        Me.lblMotionEst.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblMotionEst.AutoSize = True
        Me.lblMotionEst.Name = "lblMotionEst"
        Me.lblMotionEst.Text = "Motion estimation:"
        Me.cmbMotionEst.Name = "cmbMotionEst"
        Me.cmbMotionEst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMotionEst.Size = New System.Drawing.Size(180, 23)
        Me.cmbMotionEst.Items.AddRange(New Object() {"zero", "epzs", "xone", "iter"})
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
        Me.pForm.Controls.Add(Me.lblBitrate, 0, 1)
        Me.pForm.Controls.Add(Me.numBitrate, 1, 1)
        Me.pForm.Controls.Add(Me.lblQuantizer, 0, 2)
        Me.pForm.Controls.Add(Me.numQuantizer, 1, 2)
        Me.pForm.Controls.Add(Me.lblPrediction, 0, 3)
        Me.pForm.Controls.Add(Me.cmbPrediction, 1, 3)
        Me.pForm.Controls.Add(Me.lblMotionEst, 0, 4)
        Me.pForm.Controls.Add(Me.cmbMotionEst, 1, 4)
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
        Me.Name = "frmSnow"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Snow"
        Me.cmbVideoMode.SelectedIndex = 0
        Me.cmbPrediction.SelectedIndex = 0
        Me.cmbMotionEst.SelectedIndex = 1
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQuantizer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pButtons.ResumeLayout(False)
        Me.pButtons.PerformLayout()
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblVideoMode As System.Windows.Forms.Label
    Friend WithEvents cmbVideoMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblBitrate As System.Windows.Forms.Label
    Friend WithEvents numBitrate As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblQuantizer As System.Windows.Forms.Label
    Friend WithEvents numQuantizer As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPrediction As System.Windows.Forms.Label
    Friend WithEvents cmbPrediction As System.Windows.Forms.ComboBox
    Friend WithEvents lblMotionEst As System.Windows.Forms.Label
    Friend WithEvents cmbMotionEst As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
End Class
