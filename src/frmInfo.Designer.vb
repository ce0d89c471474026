<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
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
        Me.tcInfo = New System.Windows.Forms.TabControl
        Me.cmdClose = New System.Windows.Forms.Button
        Me.tabSummary = New System.Windows.Forms.TabPage
        Me.txtSummary = New System.Windows.Forms.TextBox
        Me.tabMediaInfo = New System.Windows.Forms.TabPage
        Me.txtMediaInfo = New System.Windows.Forms.TextBox
        Me.tabFFmpeg = New System.Windows.Forms.TabPage
        Me.txtFFmpeg = New System.Windows.Forms.TextBox
        Me.tabMPlayer = New System.Windows.Forms.TabPage
        Me.txtMPlayer = New System.Windows.Forms.TextBox
        Me.tcInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSummary
        '
        Me.txtSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSummary.Multiline = True
        Me.txtSummary.Name = "txtSummary"
        Me.txtSummary.ReadOnly = True
        Me.txtSummary.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSummary.WordWrap = False
        '
        'tabSummary
        '
        Me.tabSummary.Controls.Add(Me.txtSummary)
        Me.tabSummary.Name = "tabSummary"
        Me.tabSummary.Text = "Summary"
        Me.tcInfo.Controls.Add(Me.tabSummary)
        '
        'txtMediaInfo
        '
        Me.txtMediaInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMediaInfo.Multiline = True
        Me.txtMediaInfo.Name = "txtMediaInfo"
        Me.txtMediaInfo.ReadOnly = True
        Me.txtMediaInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMediaInfo.WordWrap = False
        '
        'tabMediaInfo
        '
        Me.tabMediaInfo.Controls.Add(Me.txtMediaInfo)
        Me.tabMediaInfo.Name = "tabMediaInfo"
        Me.tabMediaInfo.Text = "MediaInfo"
        Me.tcInfo.Controls.Add(Me.tabMediaInfo)
        '
        'txtFFmpeg
        '
        Me.txtFFmpeg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFFmpeg.Multiline = True
        Me.txtFFmpeg.Name = "txtFFmpeg"
        Me.txtFFmpeg.ReadOnly = True
        Me.txtFFmpeg.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFFmpeg.WordWrap = False
        '
        'tabFFmpeg
        '
        Me.tabFFmpeg.Controls.Add(Me.txtFFmpeg)
        Me.tabFFmpeg.Name = "tabFFmpeg"
        Me.tabFFmpeg.Text = "FFmpeg"
        Me.tcInfo.Controls.Add(Me.tabFFmpeg)
        '
        'txtMPlayer
        '
        Me.txtMPlayer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMPlayer.Multiline = True
        Me.txtMPlayer.Name = "txtMPlayer"
        Me.txtMPlayer.ReadOnly = True
        Me.txtMPlayer.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMPlayer.WordWrap = False
        '
        'tabMPlayer
        '
        Me.tabMPlayer.Controls.Add(Me.txtMPlayer)
        Me.tabMPlayer.Name = "tabMPlayer"
        Me.tabMPlayer.Text = "MPlayer"
        Me.tcInfo.Controls.Add(Me.tabMPlayer)
        '
        'tcInfo
        '
        Me.tcInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcInfo.Name = "tcInfo"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 30)
        Me.cmdClose.Text = "Close"
        '
        'frmInfo
        '
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.tcInfo)
        Me.Controls.Add(Me.cmdClose)
        Me.Name = "frmInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Properties"
        Me.tcInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcInfo As System.Windows.Forms.TabControl
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents tabSummary As System.Windows.Forms.TabPage
    Friend WithEvents txtSummary As System.Windows.Forms.TextBox
    Friend WithEvents tabMediaInfo As System.Windows.Forms.TabPage
    Friend WithEvents txtMediaInfo As System.Windows.Forms.TextBox
    Friend WithEvents tabFFmpeg As System.Windows.Forms.TabPage
    Friend WithEvents txtFFmpeg As System.Windows.Forms.TextBox
    Friend WithEvents tabMPlayer As System.Windows.Forms.TabPage
    Friend WithEvents txtMPlayer As System.Windows.Forms.TextBox
End Class
