<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVolumeGain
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
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.trbVolume = New System.Windows.Forms.TrackBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkSoftClip = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpGain = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        CType(Me.trbVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGain.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Location = New System.Drawing.Point(138, 295)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(110, 33)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(289, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 15)
        Me.Label5.TabIndex = 119
        Me.Label5.Text = "maximum"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(222, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 118
        Me.Label4.Text = "normal"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 15)
        Me.Label2.TabIndex = 116
        Me.Label2.Text = "silence"
        '
        'trbVolume
        '
        Me.trbVolume.Location = New System.Drawing.Point(9, 22)
        Me.trbVolume.Maximum = 60
        Me.trbVolume.Minimum = -200
        Me.trbVolume.Name = "trbVolume"
        Me.trbVolume.Size = New System.Drawing.Size(331, 45)
        Me.trbVolume.TabIndex = 115
        Me.trbVolume.TickFrequency = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(267, 30)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "WARNING: Increasing the volume level too much" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "can cause noise and distortion"
        '
        'chkSoftClip
        '
        Me.chkSoftClip.AutoSize = True
        Me.chkSoftClip.Location = New System.Drawing.Point(10, 22)
        Me.chkSoftClip.Name = "chkSoftClip"
        Me.chkSoftClip.Size = New System.Drawing.Size(244, 19)
        Me.chkSoftClip.TabIndex = 121
        Me.chkSoftClip.Text = "Enable soft-clipping (Not recommended)"
        Me.chkSoftClip.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(232, 45)
        Me.Label3.TabIndex = 122
        Me.Label3.Text = "Soft-clipping can make the sound more" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "smooth if very high volume levels are used" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "but can also cause distort" & _
            "ion"
        '
        'grpGain
        '
        Me.grpGain.Controls.Add(Me.Label1)
        Me.grpGain.Controls.Add(Me.Label4)
        Me.grpGain.Controls.Add(Me.Label2)
        Me.grpGain.Controls.Add(Me.Label5)
        Me.grpGain.Controls.Add(Me.trbVolume)
        Me.grpGain.Location = New System.Drawing.Point(8, 3)
        Me.grpGain.Name = "grpGain"
        Me.grpGain.Size = New System.Drawing.Size(372, 142)
        Me.grpGain.TabIndex = 123
        Me.grpGain.TabStop = False
        Me.grpGain.Text = "Audio gain (0 dB)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.chkSoftClip)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 151)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(371, 128)
        Me.GroupBox2.TabIndex = 124
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Soft-clipping"
        '
        'frmVolumeGain
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(389, 335)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpGain)
        Me.Controls.Add(Me.cmdOK)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmVolumeGain"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "   "
        CType(Me.trbVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGain.ResumeLayout(False)
        Me.grpGain.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents trbVolume As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkSoftClip As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpGain As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
