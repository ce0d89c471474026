<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDuration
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDuration))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.tmrPlayPos = New System.Windows.Forms.Timer(Me.components)
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSeek = New System.Windows.Forms.Timer(Me.components)
        Me.cmdResetStartPos = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdResetEndPos = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.imglMain = New System.Windows.Forms.ImageList(Me.components)
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.cmdSetEndPos = New System.Windows.Forms.Button()
        Me.cmdSetStartPos = New System.Windows.Forms.Button()
        Me.pSetDurationControls = New System.Windows.Forms.TableLayoutPanel()
        Me.txtEndPos = New System.Windows.Forms.TextBox()
        Me.txtStartPos = New System.Windows.Forms.TextBox()
        Me.cmdSaveClip = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pSetDurationControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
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
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(462, 18)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(106, 33)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'tmrLoad
        '
        Me.tmrLoad.Interval = 500
        '
        'tmrSeek
        '
        Me.tmrSeek.Interval = 1000
        '
        'cmdResetStartPos
        '
        Me.cmdResetStartPos.Location = New System.Drawing.Point(234, 3)
        Me.cmdResetStartPos.Name = "cmdResetStartPos"
        Me.cmdResetStartPos.Size = New System.Drawing.Size(76, 23)
        Me.cmdResetStartPos.TabIndex = 22
        Me.cmdResetStartPos.Text = "Reset"
        Me.cmdResetStartPos.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "START:"
        '
        'cmdResetEndPos
        '
        Me.cmdResetEndPos.Location = New System.Drawing.Point(234, 32)
        Me.cmdResetEndPos.Name = "cmdResetEndPos"
        Me.cmdResetEndPos.Size = New System.Drawing.Size(76, 23)
        Me.cmdResetEndPos.TabIndex = 24
        Me.cmdResetEndPos.Text = "Reset"
        Me.cmdResetEndPos.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 33)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "END:"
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
        Me.imglMain.Images.SetKeyName(5, "pngAudioUnMute")
        Me.imglMain.Images.SetKeyName(6, "pngAudioMute")
        Me.imglMain.Images.SetKeyName(7, "pngFrameStep")
        Me.imglMain.Images.SetKeyName(8, "pngSeekBackward")
        Me.imglMain.Images.SetKeyName(9, "pngSeekForward")
        Me.imglMain.Images.SetKeyName(10, "pngStepBackward")
        Me.imglMain.Images.SetKeyName(11, "pngStepForward")
        '
        'dlgSaveFile
        '
        Me.dlgSaveFile.DefaultExt = "avi"
        Me.dlgSaveFile.Filter = resources.GetString("dlgSaveFile.Filter")
        Me.dlgSaveFile.FilterIndex = 0
        '
        'cmdSetEndPos
        '
        Me.cmdSetEndPos.Location = New System.Drawing.Point(152, 32)
        Me.cmdSetEndPos.Name = "cmdSetEndPos"
        Me.cmdSetEndPos.Size = New System.Drawing.Size(76, 23)
        Me.cmdSetEndPos.TabIndex = 37
        Me.cmdSetEndPos.Text = "Set"
        Me.cmdSetEndPos.UseVisualStyleBackColor = True
        '
        'cmdSetStartPos
        '
        Me.cmdSetStartPos.Location = New System.Drawing.Point(152, 3)
        Me.cmdSetStartPos.Name = "cmdSetStartPos"
        Me.cmdSetStartPos.Size = New System.Drawing.Size(76, 23)
        Me.cmdSetStartPos.TabIndex = 36
        Me.cmdSetStartPos.Text = "Set"
        Me.cmdSetStartPos.UseVisualStyleBackColor = True
        '
        'pSetDurationControls
        '
        Me.pSetDurationControls.ColumnCount = 4
        Me.pSetDurationControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pSetDurationControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pSetDurationControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pSetDurationControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pSetDurationControls.Controls.Add(Me.txtEndPos, 1, 1)
        Me.pSetDurationControls.Controls.Add(Me.txtStartPos, 1, 0)
        Me.pSetDurationControls.Controls.Add(Me.Label1, 0, 0)
        Me.pSetDurationControls.Controls.Add(Me.cmdSetEndPos, 2, 1)
        Me.pSetDurationControls.Controls.Add(Me.cmdResetEndPos, 3, 1)
        Me.pSetDurationControls.Controls.Add(Me.Label4, 0, 1)
        Me.pSetDurationControls.Controls.Add(Me.cmdResetStartPos, 3, 0)
        Me.pSetDurationControls.Controls.Add(Me.cmdSetStartPos, 2, 0)
        Me.pSetDurationControls.Location = New System.Drawing.Point(5, 5)
        Me.pSetDurationControls.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.pSetDurationControls.Name = "pSetDurationControls"
        Me.pSetDurationControls.RowCount = 3
        Me.pSetDurationControls.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pSetDurationControls.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pSetDurationControls.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pSetDurationControls.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pSetDurationControls.Size = New System.Drawing.Size(338, 68)
        Me.pSetDurationControls.TabIndex = 38
        '
        'txtEndPos
        '
        Me.txtEndPos.Location = New System.Drawing.Point(55, 32)
        Me.txtEndPos.Name = "txtEndPos"
        Me.txtEndPos.ReadOnly = True
        Me.txtEndPos.Size = New System.Drawing.Size(91, 20)
        Me.txtEndPos.TabIndex = 1
        Me.txtEndPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStartPos
        '
        Me.txtStartPos.Location = New System.Drawing.Point(55, 3)
        Me.txtStartPos.Name = "txtStartPos"
        Me.txtStartPos.ReadOnly = True
        Me.txtStartPos.Size = New System.Drawing.Size(91, 20)
        Me.txtStartPos.TabIndex = 0
        Me.txtStartPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdSaveClip
        '
        Me.cmdSaveClip.Location = New System.Drawing.Point(350, 18)
        Me.cmdSaveClip.Margin = New System.Windows.Forms.Padding(50, 3, 3, 3)
        Me.cmdSaveClip.Name = "cmdSaveClip"
        Me.cmdSaveClip.Size = New System.Drawing.Size(106, 33)
        Me.cmdSaveClip.TabIndex = 38
        Me.cmdSaveClip.Text = "Save Clip"
        Me.cmdSaveClip.UseVisualStyleBackColor = True
        '
        'frmDuration
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(580, 66)
        Me.Controls.Add(Me.pSetDurationControls)
        Me.Controls.Add(Me.cmdSaveClip)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDuration"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Trim"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.pSetDurationControls.ResumeLayout(False)
        Me.pSetDurationControls.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents tmrPlayPos As System.Windows.Forms.Timer
    Friend WithEvents tmrLoad As System.Windows.Forms.Timer
    Friend WithEvents tmrSeek As System.Windows.Forms.Timer
    Friend WithEvents cmdResetStartPos As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdResetEndPos As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents imglMain As System.Windows.Forms.ImageList
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdSetEndPos As System.Windows.Forms.Button
    Friend WithEvents cmdSetStartPos As System.Windows.Forms.Button
    Friend WithEvents pSetDurationControls As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtEndPos As System.Windows.Forms.TextBox
    Friend WithEvents txtStartPos As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveClip As System.Windows.Forms.Button
End Class
