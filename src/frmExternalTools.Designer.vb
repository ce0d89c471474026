<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExternalTools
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
        Me.lblInfo = New System.Windows.Forms.Label
        Me.lvTools = New System.Windows.Forms.ListView
        Me.chTool = New System.Windows.Forms.ColumnHeader
        Me.chStatus = New System.Windows.Forms.ColumnHeader
        Me.chPath = New System.Windows.Forms.ColumnHeader
        Me.cmdClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Padding = New System.Windows.Forms.Padding(4)
        Me.lblInfo.Size = New System.Drawing.Size(620, 40)
        '
        'lvTools
        '
        Me.lvTools.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chTool, Me.chStatus, Me.chPath})
        Me.lvTools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTools.FullRowSelect = True
        Me.lvTools.Name = "lvTools"
        Me.lvTools.ShowItemToolTips = True
        Me.lvTools.View = System.Windows.Forms.View.Details
        Me.chTool.Text = "Tool"
        Me.chTool.Width = 140
        Me.chStatus.Text = "Status"
        Me.chStatus.Width = 70
        Me.chPath.Text = "Path / Download"
        Me.chPath.Width = 390
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 30)
        Me.cmdClose.Text = "Close"
        '
        'frmExternalTools
        '
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(620, 440)
        Me.Controls.Add(Me.lvTools)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.cmdClose)
        Me.Name = "frmExternalTools"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "External Tools"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lvTools As System.Windows.Forms.ListView
    Friend WithEvents chTool As System.Windows.Forms.ColumnHeader
    Friend WithEvents chStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
