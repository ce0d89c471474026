<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLibmp3lame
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
        Me.optQuality = New System.Windows.Forms.RadioButton()
        Me.lblQuality = New System.Windows.Forms.Label()
        Me.trbQuality = New System.Windows.Forms.TrackBar()
        Me.optBitrate = New System.Windows.Forms.RadioButton()
        Me.lblBitrate = New System.Windows.Forms.Label()
        Me.trbBitrate = New System.Windows.Forms.TrackBar()
        Me.chkCBR = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.trbQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbBitrate, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pForm.RowCount = 6
        '
        'optQuality
        '
        Me.optQuality.Name = "optQuality"
        Me.optQuality.AutoSize = True
        Me.optQuality.Text = "Quality (VBR)"
        Me.optQuality.Checked = True
        Me.pForm.Controls.Add(Me.optQuality, 0, 0)
        Me.pForm.SetColumnSpan(Me.optQuality, 2)
        '
        'lblQuality
        '
        Me.lblQuality.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblQuality.AutoSize = True
        Me.lblQuality.Name = "lblQuality"
        Me.lblQuality.Text = "Quality:"
        Me.pForm.Controls.Add(Me.lblQuality, 0, 1)
        '
        'trbQuality
        '
        Me.trbQuality.Name = "trbQuality"
        Me.trbQuality.AutoSize = False
        Me.trbQuality.Size = New System.Drawing.Size(220, 30)
        Me.trbQuality.Minimum = 0
        Me.trbQuality.Maximum = 9
        Me.trbQuality.TickFrequency = 1
        Me.trbQuality.Value = 4
        Me.pForm.Controls.Add(Me.trbQuality, 1, 1)
        '
        'optBitrate
        '
        Me.optBitrate.Name = "optBitrate"
        Me.optBitrate.AutoSize = True
        Me.optBitrate.Text = "Bitrate"
        Me.pForm.Controls.Add(Me.optBitrate, 0, 2)
        Me.pForm.SetColumnSpan(Me.optBitrate, 2)
        '
        'lblBitrate
        '
        Me.lblBitrate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblBitrate.AutoSize = True
        Me.lblBitrate.Name = "lblBitrate"
        Me.lblBitrate.Text = "Bitrate:"
        Me.pForm.Controls.Add(Me.lblBitrate, 0, 3)
        '
        'trbBitrate
        '
        Me.trbBitrate.Name = "trbBitrate"
        Me.trbBitrate.AutoSize = False
        Me.trbBitrate.Size = New System.Drawing.Size(220, 30)
        Me.trbBitrate.Minimum = 8
        Me.trbBitrate.Maximum = 320
        Me.trbBitrate.TickFrequency = 16
        Me.trbBitrate.Value = 128
        Me.pForm.Controls.Add(Me.trbBitrate, 1, 3)
        '
        'chkCBR
        '
        Me.chkCBR.Name = "chkCBR"
        Me.chkCBR.AutoSize = True
        Me.chkCBR.Text = "Constant bitrate (CBR), else average bitrate (ABR)"
        Me.pForm.Controls.Add(Me.chkCBR, 0, 4)
        Me.pForm.SetColumnSpan(Me.chkCBR, 2)
        Me.pForm.Controls.Add(Me.pButtons, 0, 5)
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
        'frmLibmp3lame
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(380, 202)
        Me.Controls.Add(Me.pForm)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLibmp3lame"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MP3 (LAME)"
        CType(Me.trbQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbBitrate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pButtons.ResumeLayout(False)
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optQuality As System.Windows.Forms.RadioButton
    Friend WithEvents lblQuality As System.Windows.Forms.Label
    Friend WithEvents trbQuality As System.Windows.Forms.TrackBar
    Friend WithEvents optBitrate As System.Windows.Forms.RadioButton
    Friend WithEvents lblBitrate As System.Windows.Forms.Label
    Friend WithEvents trbBitrate As System.Windows.Forms.TrackBar
    Friend WithEvents chkCBR As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
End Class
