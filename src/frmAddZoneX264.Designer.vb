<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddZoneX264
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
        Me.lblStart = New System.Windows.Forms.Label
        Me.numStart = New System.Windows.Forms.NumericUpDown
        Me.lblEnd = New System.Windows.Forms.Label
        Me.numEnd = New System.Windows.Forms.NumericUpDown
        Me.optQuantizer = New System.Windows.Forms.RadioButton
        Me.optBitrate = New System.Windows.Forms.RadioButton
        Me.numValue = New System.Windows.Forms.NumericUpDown
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblStart
        '
        Me.lblStart.Location = New System.Drawing.Point(10, 14)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(110, 20)
        Me.lblStart.Text = "Start frame:"
        Me.Controls.Add(Me.lblStart)
        '
        'numStart
        '
        Me.numStart.Location = New System.Drawing.Point(120, 10)
        Me.numStart.Name = "numStart"
        Me.numStart.Size = New System.Drawing.Size(100, 23)
        Me.numStart.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.numStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Controls.Add(Me.numStart)
        '
        'lblEnd
        '
        Me.lblEnd.Location = New System.Drawing.Point(10, 44)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(110, 20)
        Me.lblEnd.Text = "End frame:"
        Me.Controls.Add(Me.lblEnd)
        '
        'numEnd
        '
        Me.numEnd.Location = New System.Drawing.Point(120, 40)
        Me.numEnd.Name = "numEnd"
        Me.numEnd.Size = New System.Drawing.Size(100, 23)
        Me.numEnd.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.numEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Controls.Add(Me.numEnd)
        '
        'optQuantizer
        '
        Me.optQuantizer.Location = New System.Drawing.Point(10, 76)
        Me.optQuantizer.Name = "optQuantizer"
        Me.optQuantizer.Size = New System.Drawing.Size(100, 22)
        Me.optQuantizer.Text = "Quantizer"
        Me.optQuantizer.Checked = True
        Me.Controls.Add(Me.optQuantizer)
        '
        'optBitrate
        '
        Me.optBitrate.Location = New System.Drawing.Point(110, 76)
        Me.optBitrate.Name = "optBitrate"
        Me.optBitrate.Size = New System.Drawing.Size(120, 22)
        Me.optBitrate.Text = "Bitrate factor"
        Me.Controls.Add(Me.optBitrate)
        '
        'numValue
        '
        Me.numValue.Location = New System.Drawing.Point(230, 75)
        Me.numValue.Name = "numValue"
        Me.numValue.Size = New System.Drawing.Size(60, 23)
        Me.numValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Controls.Add(Me.numValue)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(100, 118)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 30)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Controls.Add(Me.cmdOK)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(196, 118)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 30)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Controls.Add(Me.cmdCancel)
        '
        'frmAddZoneX264
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(296, 158)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddZoneX264"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Zone (x264)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents numStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents numEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents optQuantizer As System.Windows.Forms.RadioButton
    Friend WithEvents optBitrate As System.Windows.Forms.RadioButton
    Friend WithEvents numValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
