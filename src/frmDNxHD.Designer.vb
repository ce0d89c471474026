<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDNxHD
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
        Me.lblProfile = New System.Windows.Forms.Label()
        Me.cmbProfile = New System.Windows.Forms.ComboBox()
        Me.lblFrameSize = New System.Windows.Forms.Label()
        Me.cmbFrameSize = New System.Windows.Forms.ComboBox()
        Me.lblBitrate = New System.Windows.Forms.Label()
        Me.cmbBitrate = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
        Me.pForm.SuspendLayout()
        Me.pButtons.SuspendLayout()
        Me.SuspendLayout()
        Me.lblProfile.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblProfile.AutoSize = True
        Me.lblProfile.Name = "lblProfile"
        Me.lblProfile.Text = "Profile:"
        Me.cmbProfile.Name = "cmbProfile"
        Me.cmbProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProfile.Size = New System.Drawing.Size(180, 23)
        Me.cmbProfile.Items.AddRange(New Object() {"dnxhd", "dnxhr_lb", "dnxhr_sq", "dnxhr_hq", "dnxhr_hqx", "dnxhr_444"})
        Me.lblFrameSize.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFrameSize.AutoSize = True
        Me.lblFrameSize.Name = "lblFrameSize"
        Me.lblFrameSize.Text = "Frame size:"
        Me.cmbFrameSize.Name = "cmbFrameSize"
        Me.cmbFrameSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrameSize.Size = New System.Drawing.Size(180, 23)
        Me.cmbFrameSize.Items.AddRange(New Object() {"1920x1080", "1280x720"})
        Me.lblBitrate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblBitrate.AutoSize = True
        Me.lblBitrate.Name = "lblBitrate"
        Me.lblBitrate.Text = "Bitrate (Mbit/s):"
        Me.cmbBitrate.Name = "cmbBitrate"
        Me.cmbBitrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBitrate.Size = New System.Drawing.Size(180, 23)
        Me.cmbBitrate.Items.AddRange(New Object() {"36", "115", "120", "185"})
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
        Me.pForm.Controls.Add(Me.lblProfile, 0, 0)
        Me.pForm.Controls.Add(Me.cmbProfile, 1, 0)
        Me.pForm.Controls.Add(Me.lblFrameSize, 0, 1)
        Me.pForm.Controls.Add(Me.cmbFrameSize, 1, 1)
        Me.pForm.Controls.Add(Me.lblBitrate, 0, 2)
        Me.pForm.Controls.Add(Me.cmbBitrate, 1, 2)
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
        Me.Name = "frmDNxHD"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DNxHD"
        Me.cmbProfile.SelectedIndex = 0
        Me.cmbFrameSize.SelectedIndex = 0
        Me.cmbBitrate.SelectedIndex = 2
        Me.pButtons.ResumeLayout(False)
        Me.pButtons.PerformLayout()
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents cmbProfile As System.Windows.Forms.ComboBox
    Friend WithEvents lblFrameSize As System.Windows.Forms.Label
    Friend WithEvents cmbFrameSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblBitrate As System.Windows.Forms.Label
    Friend WithEvents cmbBitrate As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
End Class
