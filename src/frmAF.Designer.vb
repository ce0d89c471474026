<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAF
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
        Me.lblChannels = New System.Windows.Forms.Label
        Me.cmbChannels = New System.Windows.Forms.ComboBox
        Me.numChannels = New System.Windows.Forms.NumericUpDown
        Me.lblSampling = New System.Windows.Forms.Label
        Me.cmbSampling = New System.Windows.Forms.ComboBox
        Me.numSampling = New System.Windows.Forms.NumericUpDown
        Me.cmdVolumeGain = New System.Windows.Forms.Button
        Me.cmdVolumeLevel = New System.Windows.Forms.Button
        Me.lblExtra = New System.Windows.Forms.Label
        Me.txtExtraOptions = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblChannels
        '
        Me.lblChannels.AutoSize = True
        Me.lblChannels.Location = New System.Drawing.Point(12, 15)
        Me.lblChannels.Text = "Channels:"
        Me.lblChannels.Name = "lblChannels"
        '
        'cmbChannels
        '
        Me.cmbChannels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChannels.Location = New System.Drawing.Point(100, 12)
        Me.cmbChannels.Size = New System.Drawing.Size(100, 21)
        Me.cmbChannels.Items.AddRange(New Object() {"source", "custom", "1", "2", "6"})
        Me.cmbChannels.Name = "cmbChannels"
        '
        'numChannels
        '
        Me.numChannels.Location = New System.Drawing.Point(210, 12)
        Me.numChannels.Size = New System.Drawing.Size(60, 21)
        Me.numChannels.Minimum = 1
        Me.numChannels.Maximum = 8
        Me.numChannels.Value = 2
        Me.numChannels.Name = "numChannels"
        '
        'lblSampling
        '
        Me.lblSampling.AutoSize = True
        Me.lblSampling.Location = New System.Drawing.Point(12, 45)
        Me.lblSampling.Text = "Sampling rate:"
        Me.lblSampling.Name = "lblSampling"
        '
        'cmbSampling
        '
        Me.cmbSampling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSampling.Location = New System.Drawing.Point(100, 42)
        Me.cmbSampling.Size = New System.Drawing.Size(100, 21)
        Me.cmbSampling.Items.AddRange(New Object() {"source", "custom", "8000", "11025", "22050", "32000", "44100", "48000", "96000"})
        Me.cmbSampling.Name = "cmbSampling"
        '
        'numSampling
        '
        Me.numSampling.Location = New System.Drawing.Point(210, 42)
        Me.numSampling.Size = New System.Drawing.Size(80, 21)
        Me.numSampling.Minimum = 1000
        Me.numSampling.Maximum = 192000
        Me.numSampling.Value = 44100
        Me.numSampling.Name = "numSampling"
        '
        'cmdVolumeGain
        '
        Me.cmdVolumeGain.Location = New System.Drawing.Point(12, 75)
        Me.cmdVolumeGain.Size = New System.Drawing.Size(100, 25)
        Me.cmdVolumeGain.Text = "Volume gain"
        Me.cmdVolumeGain.UseVisualStyleBackColor = True
        Me.cmdVolumeGain.Name = "cmdVolumeGain"
        '
        'cmdVolumeLevel
        '
        Me.cmdVolumeLevel.Location = New System.Drawing.Point(120, 75)
        Me.cmdVolumeLevel.Size = New System.Drawing.Size(100, 25)
        Me.cmdVolumeLevel.Text = "Volume level"
        Me.cmdVolumeLevel.UseVisualStyleBackColor = True
        Me.cmdVolumeLevel.Name = "cmdVolumeLevel"
        '
        'lblExtra
        '
        Me.lblExtra.AutoSize = True
        Me.lblExtra.Location = New System.Drawing.Point(12, 110)
        Me.lblExtra.Text = "Extra options:"
        Me.lblExtra.Name = "lblExtra"
        '
        'txtExtraOptions
        '
        Me.txtExtraOptions.Location = New System.Drawing.Point(12, 128)
        Me.txtExtraOptions.Size = New System.Drawing.Size(360, 21)
        Me.txtExtraOptions.Name = "txtExtraOptions"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(192, 165)
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.Name = "cmdOK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(287, 165)
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Name = "cmdCancel"
        '
        'frmAF
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(384, 202)
        Me.Controls.Add(Me.lblChannels)
        Me.Controls.Add(Me.cmbChannels)
        Me.Controls.Add(Me.numChannels)
        Me.Controls.Add(Me.lblSampling)
        Me.Controls.Add(Me.cmbSampling)
        Me.Controls.Add(Me.numSampling)
        Me.Controls.Add(Me.cmdVolumeGain)
        Me.Controls.Add(Me.cmdVolumeLevel)
        Me.Controls.Add(Me.lblExtra)
        Me.Controls.Add(Me.txtExtraOptions)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmAF"
        Me.Text = "Audio Filters"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblChannels As System.Windows.Forms.Label
    Friend WithEvents cmbChannels As System.Windows.Forms.ComboBox
    Friend WithEvents numChannels As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSampling As System.Windows.Forms.Label
    Friend WithEvents cmbSampling As System.Windows.Forms.ComboBox
    Friend WithEvents numSampling As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdVolumeGain As System.Windows.Forms.Button
    Friend WithEvents cmdVolumeLevel As System.Windows.Forms.Button
    Friend WithEvents lblExtra As System.Windows.Forms.Label
    Friend WithEvents txtExtraOptions As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
