<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddZoneXVID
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
        Me.lblFrame = New System.Windows.Forms.Label
        Me.numFrame = New System.Windows.Forms.NumericUpDown
        Me.optWeight = New System.Windows.Forms.RadioButton
        Me.optQuantizer = New System.Windows.Forms.RadioButton
        Me.numValue = New System.Windows.Forms.NumericUpDown
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblFrame
        '
        Me.lblFrame.Location = New System.Drawing.Point(10, 14)
        Me.lblFrame.Name = "lblFrame"
        Me.lblFrame.Size = New System.Drawing.Size(110, 20)
        Me.lblFrame.Text = "Start frame:"
        Me.Controls.Add(Me.lblFrame)
        '
        'numFrame
        '
        Me.numFrame.Location = New System.Drawing.Point(120, 10)
        Me.numFrame.Name = "numFrame"
        Me.numFrame.Size = New System.Drawing.Size(100, 23)
        Me.numFrame.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.numFrame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Controls.Add(Me.numFrame)
        '
        'optWeight
        '
        Me.optWeight.Location = New System.Drawing.Point(10, 46)
        Me.optWeight.Name = "optWeight"
        Me.optWeight.Size = New System.Drawing.Size(100, 22)
        Me.optWeight.Text = "Weight"
        Me.optWeight.Checked = True
        Me.Controls.Add(Me.optWeight)
        '
        'optQuantizer
        '
        Me.optQuantizer.Location = New System.Drawing.Point(110, 46)
        Me.optQuantizer.Name = "optQuantizer"
        Me.optQuantizer.Size = New System.Drawing.Size(100, 22)
        Me.optQuantizer.Text = "Quantizer"
        Me.Controls.Add(Me.optQuantizer)
        '
        'numValue
        '
        Me.numValue.Location = New System.Drawing.Point(220, 45)
        Me.numValue.Name = "numValue"
        Me.numValue.Size = New System.Drawing.Size(66, 23)
        Me.numValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Controls.Add(Me.numValue)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(100, 88)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 30)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Controls.Add(Me.cmdOK)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(196, 88)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 30)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Controls.Add(Me.cmdCancel)
        '
        'frmAddZoneXVID
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(296, 128)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddZoneXVID"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Zone (Xvid)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFrame As System.Windows.Forms.Label
    Friend WithEvents numFrame As System.Windows.Forms.NumericUpDown
    Friend WithEvents optWeight As System.Windows.Forms.RadioButton
    Friend WithEvents optQuantizer As System.Windows.Forms.RadioButton
    Friend WithEvents numValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
