<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubEmbed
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
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.txtLanguage = New System.Windows.Forms.TextBox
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
        Me.cmbEncoding.Items.AddRange(New Object() {"utf-8", "iso-8859-1"})
        Me.cmbEncoding.Name = "cmbEncoding"
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.Location = New System.Drawing.Point(12, 45)
        Me.lblLanguage.Text = "Language:"
        Me.lblLanguage.Name = "lblLanguage"
        '
        'txtLanguage
        '
        Me.txtLanguage.Location = New System.Drawing.Point(100, 42)
        Me.txtLanguage.Size = New System.Drawing.Size(60, 21)
        Me.txtLanguage.Name = "txtLanguage"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(40, 80)
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.Name = "cmdOK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(135, 80)
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Name = "cmdCancel"
        '
        'frmSubEmbed
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(232, 117)
        Me.Controls.Add(Me.lblEncoding)
        Me.Controls.Add(Me.cmbEncoding)
        Me.Controls.Add(Me.lblLanguage)
        Me.Controls.Add(Me.txtLanguage)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmSubEmbed"
        Me.Text = "Embed Subtitles"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblEncoding As System.Windows.Forms.Label
    Friend WithEvents cmbEncoding As System.Windows.Forms.ComboBox
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents txtLanguage As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
