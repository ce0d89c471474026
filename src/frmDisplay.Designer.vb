<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisplay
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmsPlayer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miZoom = New System.Windows.Forms.ToolStripMenuItem
        Me.miZoom25 = New System.Windows.Forms.ToolStripMenuItem
        Me.miZoom50 = New System.Windows.Forms.ToolStripMenuItem
        Me.miZoom75 = New System.Windows.Forms.ToolStripMenuItem
        Me.miZoom100 = New System.Windows.Forms.ToolStripMenuItem
        Me.miZoom125 = New System.Windows.Forms.ToolStripMenuItem
        Me.miZoom150 = New System.Windows.Forms.ToolStripMenuItem
        Me.miZoom175 = New System.Windows.Forms.ToolStripMenuItem
        Me.miZoom200 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsPlayer.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsPlayer
        '
        Me.cmsPlayer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miZoom})
        Me.cmsPlayer.Name = "cmsPlayer"
        Me.cmsPlayer.Size = New System.Drawing.Size(107, 26)
        '
        'miZoom
        '
        Me.miZoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miZoom25, Me.miZoom50, Me.miZoom75, Me.miZoom100, Me.miZoom125, Me.miZoom150, Me.miZoom175, Me.miZoom200})
        Me.miZoom.Name = "miZoom"
        Me.miZoom.Size = New System.Drawing.Size(106, 22)
        Me.miZoom.Text = "Zoom"
        '
        'miZoom25
        '
        Me.miZoom25.Name = "miZoom25"
        Me.miZoom25.Size = New System.Drawing.Size(152, 22)
        Me.miZoom25.Tag = "25"
        Me.miZoom25.Text = "25%"
        '
        'miZoom50
        '
        Me.miZoom50.Name = "miZoom50"
        Me.miZoom50.Size = New System.Drawing.Size(152, 22)
        Me.miZoom50.Tag = "50"
        Me.miZoom50.Text = "50%"
        '
        'miZoom75
        '
        Me.miZoom75.Name = "miZoom75"
        Me.miZoom75.Size = New System.Drawing.Size(152, 22)
        Me.miZoom75.Tag = "75"
        Me.miZoom75.Text = "75%"
        '
        'miZoom100
        '
        Me.miZoom100.Name = "miZoom100"
        Me.miZoom100.Size = New System.Drawing.Size(152, 22)
        Me.miZoom100.Tag = "100"
        Me.miZoom100.Text = "100%"
        '
        'miZoom125
        '
        Me.miZoom125.Name = "miZoom125"
        Me.miZoom125.Size = New System.Drawing.Size(152, 22)
        Me.miZoom125.Tag = "125"
        Me.miZoom125.Text = "125%"
        '
        'miZoom150
        '
        Me.miZoom150.Name = "miZoom150"
        Me.miZoom150.Size = New System.Drawing.Size(152, 22)
        Me.miZoom150.Tag = "150"
        Me.miZoom150.Text = "150%"
        '
        'miZoom175
        '
        Me.miZoom175.Name = "miZoom175"
        Me.miZoom175.Size = New System.Drawing.Size(152, 22)
        Me.miZoom175.Tag = "175"
        Me.miZoom175.Text = "175%"
        '
        'miZoom200
        '
        Me.miZoom200.Name = "miZoom200"
        Me.miZoom200.Size = New System.Drawing.Size(152, 22)
        Me.miZoom200.Tag = "200"
        Me.miZoom200.Text = "200%"
        '
        'frmDisplay
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(511, 311)
        Me.ContextMenuStrip = Me.cmsPlayer
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmDisplay"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.cmsPlayer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmsPlayer As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miZoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miZoom25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miZoom50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miZoom75 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miZoom100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miZoom125 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miZoom150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miZoom175 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miZoom200 As System.Windows.Forms.ToolStripMenuItem
End Class
