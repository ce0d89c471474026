<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubRender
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
        Me.lblEncoding = New System.Windows.Forms.Label
        Me.cmbEncoding = New System.Windows.Forms.ComboBox
        Me.lblTextScale = New System.Windows.Forms.Label
        Me.numTextScale = New System.Windows.Forms.NumericUpDown
        Me.lblPosition = New System.Windows.Forms.Label
        Me.numPosition = New System.Windows.Forms.NumericUpDown
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblEncoding
        '
        Me.lblEncoding.AutoSize = True
        Me.lblEncoding.Location = New System.Drawing.Point(12, 15)
        Me.lblEncoding.Text = "Encoding:"
        Me.lblEncoding.Name = "lblEncoding"
        '
        'cmbEncoding
        '
        Me.cmbEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEncoding.Location = New System.Drawing.Point(100, 12)
        Me.cmbEncoding.Size = New System.Drawing.Size(120, 21)
        Me.cmbEncoding.Items.AddRange(New Object() {"utf-8", "cp1250", "cp1251", "cp1252", "iso-8859-1"})
        Me.cmbEncoding.Name = "cmbEncoding"
        '
        'lblTextScale
        '
        Me.lblTextScale.AutoSize = True
        Me.lblTextScale.Location = New System.Drawing.Point(12, 45)
        Me.lblTextScale.Text = "Text scale:"
        Me.lblTextScale.Name = "lblTextScale"
        '
        'numTextScale
        '
        Me.numTextScale.Location = New System.Drawing.Point(100, 42)
        Me.numTextScale.Size = New System.Drawing.Size(60, 21)
        Me.numTextScale.DecimalPlaces = 1
        Me.numTextScale.Minimum = 1
        Me.numTextScale.Maximum = 20
        Me.numTextScale.Value = 5
        Me.numTextScale.Name = "numTextScale"
        '
        'lblPosition
        '
        Me.lblPosition.AutoSize = True
        Me.lblPosition.Location = New System.Drawing.Point(12, 75)
        Me.lblPosition.Text = "Position (%):"
        Me.lblPosition.Name = "lblPosition"
        '
        'numPosition
        '
        Me.numPosition.Location = New System.Drawing.Point(100, 72)
        Me.numPosition.Size = New System.Drawing.Size(60, 21)
        Me.numPosition.Minimum = 0
        Me.numPosition.Maximum = 100
        Me.numPosition.Value = 95
        Me.numPosition.Name = "numPosition"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(40, 110)
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.Name = "cmdOK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(135, 110)
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Name = "cmdCancel"
        '
        'frmSubRender
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(232, 147)
        Me.Controls.Add(Me.lblEncoding)
        Me.Controls.Add(Me.cmbEncoding)
        Me.Controls.Add(Me.lblTextScale)
        Me.Controls.Add(Me.numTextScale)
        Me.Controls.Add(Me.lblPosition)
        Me.Controls.Add(Me.numPosition)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmSubRender"
        Me.Text = "Render Subtitles"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblEncoding As System.Windows.Forms.Label
    Friend WithEvents cmbEncoding As System.Windows.Forms.ComboBox
    Friend WithEvents lblTextScale As System.Windows.Forms.Label
    Friend WithEvents numTextScale As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents numPosition As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
