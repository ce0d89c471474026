<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIndex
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
        Me.lblFile = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.pbFiles = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'lblFile
        '
        Me.lblFile.AutoEllipsis = True
        Me.lblFile.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFile.Location = New System.Drawing.Point(10, 10)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(400, 20)
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(10, 34)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(400, 20)
        '
        'pbFiles
        '
        Me.pbFiles.Location = New System.Drawing.Point(10, 60)
        Me.pbFiles.Name = "pbFiles"
        Me.pbFiles.Size = New System.Drawing.Size(400, 20)
        '
        'frmIndex
        '
        Me.ClientSize = New System.Drawing.Size(420, 92)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pbFiles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmIndex"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Adding files..."
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents pbFiles As System.Windows.Forms.ProgressBar
End Class
