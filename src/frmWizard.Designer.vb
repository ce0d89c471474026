<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizard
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
        Me.lblStep1 = New System.Windows.Forms.Label
        Me.cmdAddFiles = New System.Windows.Forms.Button
        Me.lblFiles = New System.Windows.Forms.Label
        Me.lblStep2 = New System.Windows.Forms.Label
        Me.cmbContainer = New System.Windows.Forms.ComboBox
        Me.lblStep3 = New System.Windows.Forms.Label
        Me.txtOutputFolder = New System.Windows.Forms.TextBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblStep1
        '
        Me.lblStep1.Location = New System.Drawing.Point(10, 12)
        Me.lblStep1.Name = "lblStep1"
        Me.lblStep1.Size = New System.Drawing.Size(400, 20)
        Me.lblStep1.Text = "1. Add the files to convert:"
        Me.Controls.Add(Me.lblStep1)
        '
        'cmdAddFiles
        '
        Me.cmdAddFiles.Location = New System.Drawing.Point(20, 36)
        Me.cmdAddFiles.Name = "cmdAddFiles"
        Me.cmdAddFiles.Size = New System.Drawing.Size(110, 28)
        Me.cmdAddFiles.Text = "Add Files..."
        Me.Controls.Add(Me.cmdAddFiles)
        '
        'lblFiles
        '
        Me.lblFiles.Location = New System.Drawing.Point(140, 42)
        Me.lblFiles.Name = "lblFiles"
        Me.lblFiles.Size = New System.Drawing.Size(270, 20)
        Me.Controls.Add(Me.lblFiles)
        '
        'lblStep2
        '
        Me.lblStep2.Location = New System.Drawing.Point(10, 76)
        Me.lblStep2.Name = "lblStep2"
        Me.lblStep2.Size = New System.Drawing.Size(400, 20)
        Me.lblStep2.Text = "2. Choose the output format:"
        Me.Controls.Add(Me.lblStep2)
        '
        'cmbContainer
        '
        Me.cmbContainer.Location = New System.Drawing.Point(20, 100)
        Me.cmbContainer.Name = "cmbContainer"
        Me.cmbContainer.Size = New System.Drawing.Size(250, 23)
        Me.cmbContainer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.cmbContainer)
        '
        'lblStep3
        '
        Me.lblStep3.Location = New System.Drawing.Point(10, 136)
        Me.lblStep3.Name = "lblStep3"
        Me.lblStep3.Size = New System.Drawing.Size(400, 20)
        Me.lblStep3.Text = "3. Choose the output folder:"
        Me.Controls.Add(Me.lblStep3)
        '
        'txtOutputFolder
        '
        Me.txtOutputFolder.Location = New System.Drawing.Point(20, 160)
        Me.txtOutputFolder.Name = "txtOutputFolder"
        Me.txtOutputFolder.Size = New System.Drawing.Size(340, 23)
        Me.Controls.Add(Me.txtOutputFolder)
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(366, 159)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(40, 25)
        Me.cmdBrowse.Text = "..."
        Me.Controls.Add(Me.cmdBrowse)
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(200, 200)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(100, 30)
        Me.cmdStart.Text = "Start"
        Me.Controls.Add(Me.cmdStart)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(306, 200)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Controls.Add(Me.cmdCancel)
        '
        'frmWizard
        '
        Me.AcceptButton = Me.cmdStart
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(416, 240)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWizard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wizard"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStep1 As System.Windows.Forms.Label
    Friend WithEvents cmdAddFiles As System.Windows.Forms.Button
    Friend WithEvents lblFiles As System.Windows.Forms.Label
    Friend WithEvents lblStep2 As System.Windows.Forms.Label
    Friend WithEvents cmbContainer As System.Windows.Forms.ComboBox
    Friend WithEvents lblStep3 As System.Windows.Forms.Label
    Friend WithEvents txtOutputFolder As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
