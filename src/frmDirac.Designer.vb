<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDirac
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
        Me.lblEncoder = New System.Windows.Forms.Label()
        Me.cmbEncoder = New System.Windows.Forms.ComboBox()
        Me.lblBitrate = New System.Windows.Forms.Label()
        Me.numBitrate = New System.Windows.Forms.NumericUpDown()
        Me.lblWavelet = New System.Windows.Forms.Label()
        Me.cmbWavelet = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pForm.SuspendLayout()
        Me.pButtons.SuspendLayout()
        Me.SuspendLayout()
        Me.lblEncoder.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEncoder.AutoSize = True
        Me.lblEncoder.Name = "lblEncoder"
        Me.lblEncoder.Text = "Encoder:"
        Me.cmbEncoder.Name = "cmbEncoder"
        Me.cmbEncoder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEncoder.Size = New System.Drawing.Size(180, 23)
        Me.cmbEncoder.Items.AddRange(New Object() {"vc2", "libschroedinger"})
        Me.lblBitrate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblBitrate.AutoSize = True
        Me.lblBitrate.Name = "lblBitrate"
        Me.lblBitrate.Text = "Bitrate (kbit/s):"
        Me.numBitrate.Name = "numBitrate"
        Me.numBitrate.Size = New System.Drawing.Size(80, 23)
        Me.numBitrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBitrate.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numBitrate.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.numBitrate.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numBitrate.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.lblWavelet.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblWavelet.AutoSize = True
        Me.lblWavelet.Name = "lblWavelet"
        Me.lblWavelet.Text = "Wavelet:"
        Me.cmbWavelet.Name = "cmbWavelet"
        Me.cmbWavelet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWavelet.Size = New System.Drawing.Size(180, 23)
        Me.cmbWavelet.Items.AddRange(New Object() {"9_7", "5_3", "haar", "haar_noshift"})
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
        Me.pForm.Controls.Add(Me.lblEncoder, 0, 0)
        Me.pForm.Controls.Add(Me.cmbEncoder, 1, 0)
        Me.pForm.Controls.Add(Me.lblBitrate, 0, 1)
        Me.pForm.Controls.Add(Me.numBitrate, 1, 1)
        Me.pForm.Controls.Add(Me.lblWavelet, 0, 2)
        Me.pForm.Controls.Add(Me.cmbWavelet, 1, 2)
        Me.pForm.Controls.Add(Me.pButtons, 0, 3)
        Me.pForm.RowCount = 4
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
        Me.Name = "frmDirac"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dirac"
        Me.cmbEncoder.SelectedIndex = 0
        Me.cmbWavelet.SelectedIndex = 0
        CType(Me.numBitrate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pButtons.ResumeLayout(False)
        Me.pButtons.PerformLayout()
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblEncoder As System.Windows.Forms.Label
    Friend WithEvents cmbEncoder As System.Windows.Forms.ComboBox
    Friend WithEvents lblBitrate As System.Windows.Forms.Label
    Friend WithEvents numBitrate As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblWavelet As System.Windows.Forms.Label
    Friend WithEvents cmbWavelet As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
End Class
