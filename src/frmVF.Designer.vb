<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVF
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
        Me.lblResolution = New System.Windows.Forms.Label
        Me.cmbResolution = New System.Windows.Forms.ComboBox
        Me.numWidth = New System.Windows.Forms.NumericUpDown
        Me.numHeight = New System.Windows.Forms.NumericUpDown
        Me.chkFitToBox = New System.Windows.Forms.CheckBox
        Me.lblAspect = New System.Windows.Forms.Label
        Me.cmbAspect = New System.Windows.Forms.ComboBox
        Me.txtDAR = New System.Windows.Forms.TextBox
        Me.lblFPS = New System.Windows.Forms.Label
        Me.cmbFPS = New System.Windows.Forms.ComboBox
        Me.txtFPS = New System.Windows.Forms.TextBox
        Me.pFilters = New System.Windows.Forms.FlowLayoutPanel
        Me.cmdCrop = New System.Windows.Forms.Button
        Me.cmdScale = New System.Windows.Forms.Button
        Me.cmdDenoise3d = New System.Windows.Forms.Button
        Me.cmdDint = New System.Windows.Forms.Button
        Me.cmdFSPP = New System.Windows.Forms.Button
        Me.cmdKernDeint = New System.Windows.Forms.Button
        Me.cmdNR = New System.Windows.Forms.Button
        Me.cmdOW = New System.Windows.Forms.Button
        Me.cmdPP = New System.Windows.Forms.Button
        Me.cmdPixFormat = New System.Windows.Forms.Button
        Me.cmdSPP = New System.Windows.Forms.Button
        Me.cmdUSPP = New System.Windows.Forms.Button
        Me.lblExtra = New System.Windows.Forms.Label
        Me.txtExtraOptions = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblResolution
        '
        Me.lblResolution.AutoSize = True
        Me.lblResolution.Location = New System.Drawing.Point(12, 15)
        Me.lblResolution.Text = "Resolution:"
        Me.lblResolution.Name = "lblResolution"
        '
        'cmbResolution
        '
        Me.cmbResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResolution.Location = New System.Drawing.Point(100, 12)
        Me.cmbResolution.Size = New System.Drawing.Size(120, 21)
        Me.cmbResolution.Items.AddRange(New Object() {"source", "custom", "320x240", "352x288", "640x360", "640x480", "720x480", "720x576", "1280x720", "1920x1080"})
        Me.cmbResolution.Name = "cmbResolution"
        '
        'numWidth
        '
        Me.numWidth.Location = New System.Drawing.Point(230, 12)
        Me.numWidth.Size = New System.Drawing.Size(70, 21)
        Me.numWidth.Minimum = 0
        Me.numWidth.Maximum = 8192
        Me.numWidth.Value = 640
        Me.numWidth.Name = "numWidth"
        '
        'numHeight
        '
        Me.numHeight.Location = New System.Drawing.Point(310, 12)
        Me.numHeight.Size = New System.Drawing.Size(70, 21)
        Me.numHeight.Minimum = 0
        Me.numHeight.Maximum = 8192
        Me.numHeight.Value = 480
        Me.numHeight.Name = "numHeight"
        '
        'chkFitToBox
        '
        Me.chkFitToBox.AutoSize = True
        Me.chkFitToBox.Location = New System.Drawing.Point(390, 14)
        Me.chkFitToBox.Text = "Fit to box"
        Me.chkFitToBox.Name = "chkFitToBox"
        '
        'lblAspect
        '
        Me.lblAspect.AutoSize = True
        Me.lblAspect.Location = New System.Drawing.Point(12, 45)
        Me.lblAspect.Text = "Aspect ratio:"
        Me.lblAspect.Name = "lblAspect"
        '
        'cmbAspect
        '
        Me.cmbAspect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAspect.Location = New System.Drawing.Point(100, 42)
        Me.cmbAspect.Size = New System.Drawing.Size(120, 21)
        Me.cmbAspect.Items.AddRange(New Object() {"source", "custom", "4:3", "16:9", "1.85", "2.35"})
        Me.cmbAspect.Name = "cmbAspect"
        '
        'txtDAR
        '
        Me.txtDAR.Location = New System.Drawing.Point(230, 42)
        Me.txtDAR.Size = New System.Drawing.Size(70, 21)
        Me.txtDAR.Name = "txtDAR"
        '
        'lblFPS
        '
        Me.lblFPS.AutoSize = True
        Me.lblFPS.Location = New System.Drawing.Point(12, 75)
        Me.lblFPS.Text = "Frame rate:"
        Me.lblFPS.Name = "lblFPS"
        '
        'cmbFPS
        '
        Me.cmbFPS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFPS.Location = New System.Drawing.Point(100, 72)
        Me.cmbFPS.Size = New System.Drawing.Size(120, 21)
        Me.cmbFPS.Items.AddRange(New Object() {"source", "custom", "15", "23.976", "24", "25", "29.97", "30", "50", "59.94"})
        Me.cmbFPS.Name = "cmbFPS"
        '
        'txtFPS
        '
        Me.txtFPS.Location = New System.Drawing.Point(230, 72)
        Me.txtFPS.Size = New System.Drawing.Size(70, 21)
        Me.txtFPS.Name = "txtFPS"
        '
        'pFilters
        '
        Me.pFilters.Location = New System.Drawing.Point(12, 105)
        Me.pFilters.Size = New System.Drawing.Size(540, 64)
        Me.pFilters.Name = "pFilters"
        '
        'cmdCrop
        '
        Me.cmdCrop.Size = New System.Drawing.Size(80, 25)
        Me.cmdCrop.Text = "Crop"
        Me.cmdCrop.UseVisualStyleBackColor = True
        Me.cmdCrop.Name = "cmdCrop"
        Me.pFilters.Controls.Add(Me.cmdCrop)
        '
        'cmdScale
        '
        Me.cmdScale.Size = New System.Drawing.Size(80, 25)
        Me.cmdScale.Text = "Scale"
        Me.cmdScale.UseVisualStyleBackColor = True
        Me.cmdScale.Name = "cmdScale"
        Me.pFilters.Controls.Add(Me.cmdScale)
        '
        'cmdDenoise3d
        '
        Me.cmdDenoise3d.Size = New System.Drawing.Size(80, 25)
        Me.cmdDenoise3d.Text = "Denoise 3D"
        Me.cmdDenoise3d.UseVisualStyleBackColor = True
        Me.cmdDenoise3d.Name = "cmdDenoise3d"
        Me.pFilters.Controls.Add(Me.cmdDenoise3d)
        '
        'cmdDint
        '
        Me.cmdDint.Size = New System.Drawing.Size(80, 25)
        Me.cmdDint.Text = "Dint"
        Me.cmdDint.UseVisualStyleBackColor = True
        Me.cmdDint.Name = "cmdDint"
        Me.pFilters.Controls.Add(Me.cmdDint)
        '
        'cmdFSPP
        '
        Me.cmdFSPP.Size = New System.Drawing.Size(80, 25)
        Me.cmdFSPP.Text = "FSPP"
        Me.cmdFSPP.UseVisualStyleBackColor = True
        Me.cmdFSPP.Name = "cmdFSPP"
        Me.pFilters.Controls.Add(Me.cmdFSPP)
        '
        'cmdKernDeint
        '
        Me.cmdKernDeint.Size = New System.Drawing.Size(80, 25)
        Me.cmdKernDeint.Text = "KernDeint"
        Me.cmdKernDeint.UseVisualStyleBackColor = True
        Me.cmdKernDeint.Name = "cmdKernDeint"
        Me.pFilters.Controls.Add(Me.cmdKernDeint)
        '
        'cmdNR
        '
        Me.cmdNR.Size = New System.Drawing.Size(80, 25)
        Me.cmdNR.Text = "Noise red."
        Me.cmdNR.UseVisualStyleBackColor = True
        Me.cmdNR.Name = "cmdNR"
        Me.pFilters.Controls.Add(Me.cmdNR)
        '
        'cmdOW
        '
        Me.cmdOW.Size = New System.Drawing.Size(80, 25)
        Me.cmdOW.Text = "OW"
        Me.cmdOW.UseVisualStyleBackColor = True
        Me.cmdOW.Name = "cmdOW"
        Me.pFilters.Controls.Add(Me.cmdOW)
        '
        'cmdPP
        '
        Me.cmdPP.Size = New System.Drawing.Size(80, 25)
        Me.cmdPP.Text = "Postprocess"
        Me.cmdPP.UseVisualStyleBackColor = True
        Me.cmdPP.Name = "cmdPP"
        Me.pFilters.Controls.Add(Me.cmdPP)
        '
        'cmdPixFormat
        '
        Me.cmdPixFormat.Size = New System.Drawing.Size(80, 25)
        Me.cmdPixFormat.Text = "Pixel format"
        Me.cmdPixFormat.UseVisualStyleBackColor = True
        Me.cmdPixFormat.Name = "cmdPixFormat"
        Me.pFilters.Controls.Add(Me.cmdPixFormat)
        '
        'cmdSPP
        '
        Me.cmdSPP.Size = New System.Drawing.Size(80, 25)
        Me.cmdSPP.Text = "SPP"
        Me.cmdSPP.UseVisualStyleBackColor = True
        Me.cmdSPP.Name = "cmdSPP"
        Me.pFilters.Controls.Add(Me.cmdSPP)
        '
        'cmdUSPP
        '
        Me.cmdUSPP.Size = New System.Drawing.Size(80, 25)
        Me.cmdUSPP.Text = "USPP"
        Me.cmdUSPP.UseVisualStyleBackColor = True
        Me.cmdUSPP.Name = "cmdUSPP"
        Me.pFilters.Controls.Add(Me.cmdUSPP)
        '
        'lblExtra
        '
        Me.lblExtra.AutoSize = True
        Me.lblExtra.Location = New System.Drawing.Point(12, 180)
        Me.lblExtra.Text = "Extra options:"
        Me.lblExtra.Name = "lblExtra"
        '
        'txtExtraOptions
        '
        Me.txtExtraOptions.Location = New System.Drawing.Point(12, 198)
        Me.txtExtraOptions.Size = New System.Drawing.Size(540, 21)
        Me.txtExtraOptions.Name = "txtExtraOptions"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(372, 235)
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.Name = "cmdOK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(467, 235)
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Name = "cmdCancel"
        '
        'frmVF
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(564, 272)
        Me.Controls.Add(Me.lblResolution)
        Me.Controls.Add(Me.cmbResolution)
        Me.Controls.Add(Me.numWidth)
        Me.Controls.Add(Me.numHeight)
        Me.Controls.Add(Me.chkFitToBox)
        Me.Controls.Add(Me.lblAspect)
        Me.Controls.Add(Me.cmbAspect)
        Me.Controls.Add(Me.txtDAR)
        Me.Controls.Add(Me.lblFPS)
        Me.Controls.Add(Me.cmbFPS)
        Me.Controls.Add(Me.txtFPS)
        Me.Controls.Add(Me.pFilters)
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
        Me.Name = "frmVF"
        Me.Text = "Video Filters"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblResolution As System.Windows.Forms.Label
    Friend WithEvents cmbResolution As System.Windows.Forms.ComboBox
    Friend WithEvents numWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents numHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkFitToBox As System.Windows.Forms.CheckBox
    Friend WithEvents lblAspect As System.Windows.Forms.Label
    Friend WithEvents cmbAspect As System.Windows.Forms.ComboBox
    Friend WithEvents txtDAR As System.Windows.Forms.TextBox
    Friend WithEvents lblFPS As System.Windows.Forms.Label
    Friend WithEvents cmbFPS As System.Windows.Forms.ComboBox
    Friend WithEvents txtFPS As System.Windows.Forms.TextBox
    Friend WithEvents pFilters As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdCrop As System.Windows.Forms.Button
    Friend WithEvents cmdScale As System.Windows.Forms.Button
    Friend WithEvents cmdDenoise3d As System.Windows.Forms.Button
    Friend WithEvents cmdDint As System.Windows.Forms.Button
    Friend WithEvents cmdFSPP As System.Windows.Forms.Button
    Friend WithEvents cmdKernDeint As System.Windows.Forms.Button
    Friend WithEvents cmdNR As System.Windows.Forms.Button
    Friend WithEvents cmdOW As System.Windows.Forms.Button
    Friend WithEvents cmdPP As System.Windows.Forms.Button
    Friend WithEvents cmdPixFormat As System.Windows.Forms.Button
    Friend WithEvents cmdSPP As System.Windows.Forms.Button
    Friend WithEvents cmdUSPP As System.Windows.Forms.Button
    Friend WithEvents lblExtra As System.Windows.Forms.Label
    Friend WithEvents txtExtraOptions As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
