<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpeex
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbBand = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numQuality = New System.Windows.Forms.NumericUpDown()
        Me.chkVBR = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.numQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pForm.SuspendLayout()
        Me.pButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pForm
        '
        Me.pForm.AutoSize = True
        Me.pForm.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pForm.ColumnCount = 2
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pForm.Name = "pForm"
        Me.pForm.Padding = New System.Windows.Forms.Padding(6)
        Me.pForm.RowCount = 4
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Band:"
        Me.pForm.Controls.Add(Me.Label1, 0, 0)
        '
        'cmbBand
        '
        Me.cmbBand.Name = "cmbBand"
        Me.cmbBand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBand.Size = New System.Drawing.Size(150, 23)
        Me.cmbBand.Items.AddRange(New Object() {"auto", "narrowband", "wideband", "ultra-wideband"})
        Me.cmbBand.SelectedIndex = 0
        Me.pForm.Controls.Add(Me.cmbBand, 1, 0)
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Quality:"
        Me.pForm.Controls.Add(Me.Label2, 0, 1)
        '
        'numQuality
        '
        Me.numQuality.Name = "numQuality"
        Me.numQuality.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numQuality.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numQuality.Value = New Decimal(New Integer() {8, 0, 0, 0})
        Me.numQuality.Size = New System.Drawing.Size(80, 23)
        Me.numQuality.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.pForm.Controls.Add(Me.numQuality, 1, 1)
        '
        'chkVBR
        '
        Me.chkVBR.Name = "chkVBR"
        Me.chkVBR.AutoSize = True
        Me.chkVBR.Text = "Variable bitrate (VBR)"
        Me.pForm.Controls.Add(Me.chkVBR, 0, 2)
        Me.pForm.SetColumnSpan(Me.chkVBR, 2)
        Me.pForm.Controls.Add(Me.pButtons, 0, 3)
        Me.pForm.SetColumnSpan(Me.pButtons, 2)
        '
        'pButtons
        '
        Me.pButtons.AutoSize = True
        Me.pButtons.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.pButtons.Controls.Add(Me.cmdOK)
        Me.pButtons.Controls.Add(Me.cmdCancel)
        Me.pButtons.Name = "pButtons"
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 28)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmSpeex
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(300, 138)
        Me.Controls.Add(Me.pForm)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSpeex"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Speex"
        CType(Me.numQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pButtons.ResumeLayout(False)
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbBand As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkVBR As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
End Class
