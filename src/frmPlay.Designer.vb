<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlay))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.tmrPlayPos = New System.Windows.Forms.Timer(Me.components)
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSeek = New System.Windows.Forms.Timer(Me.components)
        Me.trbPlayPos = New System.Windows.Forms.TrackBar
        Me.pPlayBackControls = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsmiPlay = New System.Windows.Forms.ToolStripButton
        Me.tsmiPause = New System.Windows.Forms.ToolStripButton
        Me.tsmiStop = New System.Windows.Forms.ToolStripButton
        Me.tsmiFrameStepLeft = New System.Windows.Forms.ToolStripButton
        Me.tsmiFrameStepRight = New System.Windows.Forms.ToolStripButton
        Me.lblTime = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiMute = New System.Windows.Forms.ToolStripButton
        Me.tsmiLog = New System.Windows.Forms.ToolStripButton
        Me.imglMain = New System.Windows.Forms.ImageList(Me.components)
        Me.trbVolume = New Dotnetrix.Controls.TrackBar
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog
        Me.pSeekAndVolume = New System.Windows.Forms.SplitContainer
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.trbPlayPos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pPlayBackControls.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.trbVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pSeekAndVolume.Panel1.SuspendLayout()
        Me.pSeekAndVolume.Panel2.SuspendLayout()
        Me.pSeekAndVolume.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 23)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Start"
        '
        'tmrLoad
        '
        Me.tmrLoad.Interval = 500
        '
        'tmrSeek
        '
        Me.tmrSeek.Interval = 1000
        '
        'trbPlayPos
        '
        Me.trbPlayPos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trbPlayPos.Location = New System.Drawing.Point(0, 0)
        Me.trbPlayPos.Name = "trbPlayPos"
        Me.trbPlayPos.Size = New System.Drawing.Size(291, 25)
        Me.trbPlayPos.TabIndex = 18
        Me.trbPlayPos.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'pPlayBackControls
        '
        Me.pPlayBackControls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pPlayBackControls.Controls.Add(Me.ToolStrip1)
        Me.pPlayBackControls.Location = New System.Drawing.Point(0, 33)
        Me.pPlayBackControls.Margin = New System.Windows.Forms.Padding(0)
        Me.pPlayBackControls.Name = "pPlayBackControls"
        Me.pPlayBackControls.Size = New System.Drawing.Size(409, 43)
        Me.pPlayBackControls.TabIndex = 31
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPlay, Me.tsmiPause, Me.tsmiStop, Me.tsmiFrameStepLeft, Me.tsmiFrameStepRight, Me.lblTime, Me.ToolStripSeparator1, Me.tsmiMute, Me.tsmiLog})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(407, 41)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsmiPlay
        '
        Me.tsmiPlay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiPlay.Image = CType(resources.GetObject("tsmiPlay.Image"), System.Drawing.Image)
        Me.tsmiPlay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiPlay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiPlay.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.tsmiPlay.Name = "tsmiPlay"
        Me.tsmiPlay.Size = New System.Drawing.Size(23, 38)
        Me.tsmiPlay.Text = "Play"
        '
        'tsmiPause
        '
        Me.tsmiPause.CheckOnClick = True
        Me.tsmiPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiPause.Image = CType(resources.GetObject("tsmiPause.Image"), System.Drawing.Image)
        Me.tsmiPause.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiPause.Name = "tsmiPause"
        Me.tsmiPause.Size = New System.Drawing.Size(23, 38)
        Me.tsmiPause.Text = "Toggle Pause"
        '
        'tsmiStop
        '
        Me.tsmiStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiStop.Image = CType(resources.GetObject("tsmiStop.Image"), System.Drawing.Image)
        Me.tsmiStop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiStop.Name = "tsmiStop"
        Me.tsmiStop.Size = New System.Drawing.Size(23, 38)
        Me.tsmiStop.Text = "Stop"
        '
        'tsmiFrameStepLeft
        '
        Me.tsmiFrameStepLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiFrameStepLeft.Image = CType(resources.GetObject("tsmiFrameStepLeft.Image"), System.Drawing.Image)
        Me.tsmiFrameStepLeft.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiFrameStepLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiFrameStepLeft.Name = "tsmiFrameStepLeft"
        Me.tsmiFrameStepLeft.Size = New System.Drawing.Size(23, 38)
        Me.tsmiFrameStepLeft.Text = "Previous Key Frame"
        '
        'tsmiFrameStepRight
        '
        Me.tsmiFrameStepRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiFrameStepRight.Image = CType(resources.GetObject("tsmiFrameStepRight.Image"), System.Drawing.Image)
        Me.tsmiFrameStepRight.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiFrameStepRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiFrameStepRight.Name = "tsmiFrameStepRight"
        Me.tsmiFrameStepRight.Size = New System.Drawing.Size(23, 38)
        Me.tsmiFrameStepRight.Text = "Next Key Frame"
        '
        'lblTime
        '
        Me.lblTime.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblTime.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(116, 38)
        Me.lblTime.Text = "00:00:00.000"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 41)
        '
        'tsmiMute
        '
        Me.tsmiMute.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiMute.Image = CType(resources.GetObject("tsmiMute.Image"), System.Drawing.Image)
        Me.tsmiMute.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiMute.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiMute.Name = "tsmiMute"
        Me.tsmiMute.Size = New System.Drawing.Size(23, 38)
        Me.tsmiMute.Text = "Toggle Mute"
        '
        'tsmiLog
        '
        Me.tsmiLog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiLog.Image = CType(resources.GetObject("tsmiLog.Image"), System.Drawing.Image)
        Me.tsmiLog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiLog.Name = "tsmiLog"
        Me.tsmiLog.Size = New System.Drawing.Size(23, 38)
        Me.tsmiLog.Text = "MPlayer Log"
        '
        'imglMain
        '
        Me.imglMain.ImageStream = CType(resources.GetObject("imglMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglMain.TransparentColor = System.Drawing.Color.Transparent
        Me.imglMain.Images.SetKeyName(0, "pngSetEnd")
        Me.imglMain.Images.SetKeyName(1, "pngSetStart")
        Me.imglMain.Images.SetKeyName(2, "pngPlay")
        Me.imglMain.Images.SetKeyName(3, "pngPause")
        Me.imglMain.Images.SetKeyName(4, "pngStop")
        Me.imglMain.Images.SetKeyName(5, "pngAudioUnMuted")
        Me.imglMain.Images.SetKeyName(6, "pngAudioMuted")
        Me.imglMain.Images.SetKeyName(7, "pngFrameStep")
        Me.imglMain.Images.SetKeyName(8, "pngSeekBackward")
        Me.imglMain.Images.SetKeyName(9, "pngSeekForward")
        Me.imglMain.Images.SetKeyName(10, "pngStepBackward")
        Me.imglMain.Images.SetKeyName(11, "pngStepForward")
        Me.imglMain.Images.SetKeyName(12, "pngLog")
        '
        'trbVolume
        '
        Me.trbVolume.BackColor = System.Drawing.Color.Transparent
        Me.trbVolume.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trbVolume.Location = New System.Drawing.Point(0, 0)
        Me.trbVolume.Maximum = 100
        Me.trbVolume.Name = "trbVolume"
        Me.trbVolume.Size = New System.Drawing.Size(114, 25)
        Me.trbVolume.TabIndex = 0
        Me.trbVolume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trbVolume.Value = 100
        '
        'dlgSaveFile
        '
        Me.dlgSaveFile.DefaultExt = "avi"
        Me.dlgSaveFile.Filter = resources.GetString("dlgSaveFile.Filter")
        Me.dlgSaveFile.FilterIndex = 0
        '
        'pSeekAndVolume
        '
        Me.pSeekAndVolume.Location = New System.Drawing.Point(3, 2)
        Me.pSeekAndVolume.Margin = New System.Windows.Forms.Padding(0)
        Me.pSeekAndVolume.Name = "pSeekAndVolume"
        '
        'pSeekAndVolume.Panel1
        '
        Me.pSeekAndVolume.Panel1.Controls.Add(Me.trbPlayPos)
        '
        'pSeekAndVolume.Panel2
        '
        Me.pSeekAndVolume.Panel2.Controls.Add(Me.trbVolume)
        Me.pSeekAndVolume.Size = New System.Drawing.Size(406, 25)
        Me.pSeekAndVolume.SplitterDistance = 291
        Me.pSeekAndVolume.SplitterWidth = 1
        Me.pSeekAndVolume.TabIndex = 34
        '
        'frmPlay
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(409, 76)
        Me.Controls.Add(Me.pSeekAndVolume)
        Me.Controls.Add(Me.pPlayBackControls)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPlay"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.trbPlayPos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pPlayBackControls.ResumeLayout(False)
        Me.pPlayBackControls.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.trbVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pSeekAndVolume.Panel1.ResumeLayout(False)
        Me.pSeekAndVolume.Panel1.PerformLayout()
        Me.pSeekAndVolume.Panel2.ResumeLayout(False)
        Me.pSeekAndVolume.Panel2.PerformLayout()
        Me.pSeekAndVolume.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmrPlayPos As System.Windows.Forms.Timer
    Friend WithEvents tmrLoad As System.Windows.Forms.Timer
    Friend WithEvents tmrSeek As System.Windows.Forms.Timer
    Friend WithEvents trbPlayPos As System.Windows.Forms.TrackBar
    Friend WithEvents pPlayBackControls As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsmiPlay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiPause As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents imglMain As System.Windows.Forms.ImageList
    Friend WithEvents lblTime As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsmiFrameStepRight As System.Windows.Forms.ToolStripButton
    Friend WithEvents trbVolume As Dotnetrix.Controls.TrackBar
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents tsmiFrameStepLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents pSeekAndVolume As System.Windows.Forms.SplitContainer
    Friend WithEvents tsmiMute As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiLog As System.Windows.Forms.ToolStripButton
End Class
