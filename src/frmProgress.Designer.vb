<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgress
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblJob = New System.Windows.Forms.Label
        Me.lblTask = New System.Windows.Forms.Label
        Me.pbJob = New System.Windows.Forms.ProgressBar
        Me.pbTotal = New System.Windows.Forms.ProgressBar
        Me.lblStatus = New System.Windows.Forms.Label
        Me.cmdPause = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblJob
        '
        Me.lblJob.AutoEllipsis = True
        Me.lblJob.Location = New System.Drawing.Point(8, 8)
        Me.lblJob.Name = "lblJob"
        Me.lblJob.Size = New System.Drawing.Size(464, 18)
        Me.lblJob.TabIndex = 0
        '
        'lblTask
        '
        Me.lblTask.Location = New System.Drawing.Point(8, 30)
        Me.lblTask.Name = "lblTask"
        Me.lblTask.Size = New System.Drawing.Size(464, 18)
        Me.lblTask.TabIndex = 1
        '
        'pbJob
        '
        Me.pbJob.Location = New System.Drawing.Point(8, 52)
        Me.pbJob.Name = "pbJob"
        Me.pbJob.Size = New System.Drawing.Size(464, 20)
        Me.pbJob.TabIndex = 2
        '
        'pbTotal
        '
        Me.pbTotal.Location = New System.Drawing.Point(8, 78)
        Me.pbTotal.Name = "pbTotal"
        Me.pbTotal.Size = New System.Drawing.Size(464, 12)
        Me.pbTotal.TabIndex = 3
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(8, 96)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(464, 36)
        Me.lblStatus.TabIndex = 4
        '
        'cmdPause
        '
        Me.cmdPause.Location = New System.Drawing.Point(360, 138)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.Size = New System.Drawing.Size(52, 30)
        Me.cmdPause.TabIndex = 5
        Me.cmdPause.UseVisualStyleBackColor = True
        '
        'cmdStop
        '
        Me.cmdStop.Location = New System.Drawing.Point(420, 138)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(52, 30)
        Me.cmdStop.TabIndex = 6
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'frmProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 176)
        Me.Controls.Add(Me.lblJob)
        Me.Controls.Add(Me.lblTask)
        Me.Controls.Add(Me.pbJob)
        Me.Controls.Add(Me.pbTotal)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.cmdPause)
        Me.Controls.Add(Me.cmdStop)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmProgress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Encoding"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblJob As System.Windows.Forms.Label
    Friend WithEvents lblTask As System.Windows.Forms.Label
    Friend WithEvents pbJob As System.Windows.Forms.ProgressBar
    Friend WithEvents pbTotal As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmdPause As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button
End Class
