<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAMR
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
        Me.cmbCodec = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbBitrate = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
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
        Me.pForm.RowCount = 3
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Codec:"
        Me.pForm.Controls.Add(Me.Label1, 0, 0)
        '
        'cmbCodec
        '
        Me.cmbCodec.Name = "cmbCodec"
        Me.cmbCodec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCodec.Size = New System.Drawing.Size(150, 23)
        Me.cmbCodec.Items.AddRange(New Object() {"libopencore_amrnb", "libvo_amrwbenc"})
        Me.cmbCodec.SelectedIndex = 0
        Me.pForm.Controls.Add(Me.cmbCodec, 1, 0)
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Bitrate (bit/s):"
        Me.pForm.Controls.Add(Me.Label2, 0, 1)
        '
        'cmbBitrate
        '
        Me.cmbBitrate.Name = "cmbBitrate"
        Me.cmbBitrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBitrate.Size = New System.Drawing.Size(150, 23)
        Me.pForm.Controls.Add(Me.cmbBitrate, 1, 1)
        Me.pForm.Controls.Add(Me.pButtons, 0, 2)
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
        'frmAMR
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(300, 112)
        Me.Controls.Add(Me.pForm)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAMR"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AMR"
        Me.pButtons.ResumeLayout(False)
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbCodec As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbBitrate As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
End Class
