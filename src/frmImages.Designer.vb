<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImages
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
        Me.lblFormat = New System.Windows.Forms.Label
        Me.cmbFormat = New System.Windows.Forms.ComboBox
        Me.lblRate = New System.Windows.Forms.Label
        Me.numRate = New System.Windows.Forms.NumericUpDown
        Me.lblMaximum = New System.Windows.Forms.Label
        Me.numMaximum = New System.Windows.Forms.NumericUpDown
        Me.lblStart = New System.Windows.Forms.Label
        Me.txtStart = New System.Windows.Forms.TextBox
        Me.lblEnd = New System.Windows.Forms.Label
        Me.txtEnd = New System.Windows.Forms.TextBox
        Me.lblSize = New System.Windows.Forms.Label
        Me.txtSize = New System.Windows.Forms.TextBox
        Me.lblBaseName = New System.Windows.Forms.Label
        Me.txtBaseName = New System.Windows.Forms.TextBox
        Me.lblFolder = New System.Windows.Forms.Label
        Me.txtFolder = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblFormat
        '
        Me.lblFormat.AutoSize = True
        Me.lblFormat.Location = New System.Drawing.Point(12, 15)
        Me.lblFormat.Text = "Format:"
        Me.lblFormat.Name = "lblFormat"
        '
        'cmbFormat
        '
        Me.cmbFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFormat.Location = New System.Drawing.Point(130, 12)
        Me.cmbFormat.Size = New System.Drawing.Size(80, 21)
        Me.cmbFormat.Items.AddRange(New Object() {"jpg", "png", "bmp"})
        Me.cmbFormat.Name = "cmbFormat"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Location = New System.Drawing.Point(12, 45)
        Me.lblRate.Text = "Images per second:"
        Me.lblRate.Name = "lblRate"
        '
        'numRate
        '
        Me.numRate.Location = New System.Drawing.Point(130, 42)
        Me.numRate.Size = New System.Drawing.Size(80, 21)
        Me.numRate.DecimalPlaces = 2
        Me.numRate.Minimum = 0.01D
        Me.numRate.Maximum = 60
        Me.numRate.Value = 1
        Me.numRate.Name = "numRate"
        '
        'lblMaximum
        '
        Me.lblMaximum.AutoSize = True
        Me.lblMaximum.Location = New System.Drawing.Point(12, 75)
        Me.lblMaximum.Text = "Maximum images:"
        Me.lblMaximum.Name = "lblMaximum"
        '
        'numMaximum
        '
        Me.numMaximum.Location = New System.Drawing.Point(130, 72)
        Me.numMaximum.Size = New System.Drawing.Size(80, 21)
        Me.numMaximum.Minimum = 1
        Me.numMaximum.Maximum = 100000
        Me.numMaximum.Value = 100
        Me.numMaximum.Name = "numMaximum"
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(12, 105)
        Me.lblStart.Text = "Start:"
        Me.lblStart.Name = "lblStart"
        '
        'txtStart
        '
        Me.txtStart.Location = New System.Drawing.Point(130, 102)
        Me.txtStart.Size = New System.Drawing.Size(100, 21)
        Me.txtStart.Name = "txtStart"
        '
        'lblEnd
        '
        Me.lblEnd.AutoSize = True
        Me.lblEnd.Location = New System.Drawing.Point(12, 135)
        Me.lblEnd.Text = "End:"
        Me.lblEnd.Name = "lblEnd"
        '
        'txtEnd
        '
        Me.txtEnd.Location = New System.Drawing.Point(130, 132)
        Me.txtEnd.Size = New System.Drawing.Size(100, 21)
        Me.txtEnd.Name = "txtEnd"
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.Location = New System.Drawing.Point(12, 165)
        Me.lblSize.Text = "Size:"
        Me.lblSize.Name = "lblSize"
        '
        'txtSize
        '
        Me.txtSize.Location = New System.Drawing.Point(130, 162)
        Me.txtSize.Size = New System.Drawing.Size(100, 21)
        Me.txtSize.Name = "txtSize"
        '
        'lblBaseName
        '
        Me.lblBaseName.AutoSize = True
        Me.lblBaseName.Location = New System.Drawing.Point(12, 195)
        Me.lblBaseName.Text = "File name:"
        Me.lblBaseName.Name = "lblBaseName"
        '
        'txtBaseName
        '
        Me.txtBaseName.Location = New System.Drawing.Point(130, 192)
        Me.txtBaseName.Size = New System.Drawing.Size(200, 21)
        Me.txtBaseName.Name = "txtBaseName"
        '
        'lblFolder
        '
        Me.lblFolder.AutoSize = True
        Me.lblFolder.Location = New System.Drawing.Point(12, 225)
        Me.lblFolder.Text = "Folder:"
        Me.lblFolder.Name = "lblFolder"
        '
        'txtFolder
        '
        Me.txtFolder.Location = New System.Drawing.Point(130, 222)
        Me.txtFolder.Size = New System.Drawing.Size(200, 21)
        Me.txtFolder.Name = "txtFolder"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(150, 260)
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.Text = "Extract"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.Name = "cmdOK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(245, 260)
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Name = "cmdCancel"
        '
        'frmImages
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(342, 297)
        Me.Controls.Add(Me.lblFormat)
        Me.Controls.Add(Me.cmbFormat)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.numRate)
        Me.Controls.Add(Me.lblMaximum)
        Me.Controls.Add(Me.numMaximum)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.txtStart)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me.txtEnd)
        Me.Controls.Add(Me.lblSize)
        Me.Controls.Add(Me.txtSize)
        Me.Controls.Add(Me.lblBaseName)
        Me.Controls.Add(Me.txtBaseName)
        Me.Controls.Add(Me.lblFolder)
        Me.Controls.Add(Me.txtFolder)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmImages"
        Me.Text = "Save Images"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblFormat As System.Windows.Forms.Label
    Friend WithEvents cmbFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents numRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMaximum As System.Windows.Forms.Label
    Friend WithEvents numMaximum As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents txtEnd As System.Windows.Forms.TextBox
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents txtSize As System.Windows.Forms.TextBox
    Friend WithEvents lblBaseName As System.Windows.Forms.Label
    Friend WithEvents txtBaseName As System.Windows.Forms.TextBox
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
