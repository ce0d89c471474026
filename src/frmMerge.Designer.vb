<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMerge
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMerge))
        Me.lvFiles = New System.Windows.Forms.ListView()
        Me.chFile = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.chDuration = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.chAudioFormat = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.chChannels = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.chSamplingRate = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.chVideoFormat = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.chFrameSize = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.chFrameRate = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.imglList = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdMerge = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.imglButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdMoveDown = New System.Windows.Forms.Button()
        Me.cmdMoveUp = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dlgAddFiles = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'lvFiles
        '
        Me.lvFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chFile, Me.chDuration, Me.chAudioFormat, Me.chChannels, Me.chSamplingRate, Me.chVideoFormat, Me.chFrameSize, Me.chFrameRate})
        Me.lvFiles.FullRowSelect = True
        Me.lvFiles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFiles.HideSelection = False
        Me.lvFiles.Location = New System.Drawing.Point(2, 3)
        Me.lvFiles.Margin = New System.Windows.Forms.Padding(2)
        Me.lvFiles.Name = "lvFiles"
        Me.lvFiles.ShowItemToolTips = True
        Me.lvFiles.Size = New System.Drawing.Size(713, 184)
        Me.lvFiles.SmallImageList = Me.imglList
        Me.lvFiles.TabIndex = 0
        Me.lvFiles.UseCompatibleStateImageBehavior = False
        Me.lvFiles.View = System.Windows.Forms.View.Details
        '
        'chFile
        '
        Me.chFile.Text = "File"
        Me.chFile.Width = 65
        '
        'chDuration
        '
        Me.chDuration.Text = "Duration"
        '
        'chAudioFormat
        '
        Me.chAudioFormat.Text = "Audio Format"
        '
        'chChannels
        '
        Me.chChannels.Text = "Channels"
        '
        'chSamplingRate
        '
        Me.chSamplingRate.Text = "Sampling"
        '
        'chVideoFormat
        '
        Me.chVideoFormat.Text = "Video Format"
        '
        'chFrameSize
        '
        Me.chFrameSize.Text = "FrameSize"
        '
        'chFrameRate
        '
        Me.chFrameRate.Text = "Frame Rate"
        '
        'imglList
        '
        Me.imglList.ImageStream = CType(resources.GetObject("imglList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglList.TransparentColor = System.Drawing.Color.Transparent
        Me.imglList.Images.SetKeyName(0, "YellowDot.png")
        Me.imglList.Images.SetKeyName(1, "dialog-apply.png")
        Me.imglList.Images.SetKeyName(2, "dialog-cancel.png")
        Me.imglList.Images.SetKeyName(3, "pngBlank")
        '
        'cmdMerge
        '
        Me.cmdMerge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMerge.Location = New System.Drawing.Point(593, 191)
        Me.cmdMerge.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdMerge.Name = "cmdMerge"
        Me.cmdMerge.Size = New System.Drawing.Size(124, 33)
        Me.cmdMerge.TabIndex = 1
        Me.cmdMerge.Text = "Merge"
        Me.cmdMerge.UseVisualStyleBackColor = True
        '
        'cmdRemove
        '
        Me.cmdRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdRemove.ImageKey = "Remove.png"
        Me.cmdRemove.Location = New System.Drawing.Point(108, 191)
        Me.cmdRemove.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(102, 33)
        Me.cmdRemove.TabIndex = 7
        Me.cmdRemove.Text = "Remove"
        Me.cmdRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'imglButtons
        '
        Me.imglButtons.ImageStream = CType(resources.GetObject("imglButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglButtons.TransparentColor = System.Drawing.Color.Transparent
        Me.imglButtons.Images.SetKeyName(0, "Add.png")
        Me.imglButtons.Images.SetKeyName(1, "Remove.png")
        Me.imglButtons.Images.SetKeyName(2, "Clear.png")
        Me.imglButtons.Images.SetKeyName(3, "drive-harddisk.png")
        Me.imglButtons.Images.SetKeyName(4, "audio-x-generic.png")
        Me.imglButtons.Images.SetKeyName(5, "exaile.png")
        Me.imglButtons.Images.SetKeyName(6, "emblem-important.png")
        Me.imglButtons.Images.SetKeyName(7, "go-next.png")
        Me.imglButtons.Images.SetKeyName(8, "go-previous.png")
        Me.imglButtons.Images.SetKeyName(9, "go-down.png")
        Me.imglButtons.Images.SetKeyName(10, "go-up.png")
        Me.imglButtons.Images.SetKeyName(11, "applications-system.png")
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.ImageKey = "Add.png"
        Me.cmdAdd.Location = New System.Drawing.Point(2, 191)
        Me.cmdAdd.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(102, 33)
        Me.cmdAdd.TabIndex = 6
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.ImageKey = "Clear.png"
        Me.cmdClear.Location = New System.Drawing.Point(214, 191)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(102, 33)
        Me.cmdClear.TabIndex = 8
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdMoveDown
        '
        Me.cmdMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMoveDown.ImageKey = "go-down.png"
        Me.cmdMoveDown.ImageList = Me.imglButtons
        Me.cmdMoveDown.Location = New System.Drawing.Point(437, 191)
        Me.cmdMoveDown.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdMoveDown.Name = "cmdMoveDown"
        Me.cmdMoveDown.Size = New System.Drawing.Size(130, 33)
        Me.cmdMoveDown.TabIndex = 9
        Me.cmdMoveDown.Text = "Move Down"
        Me.cmdMoveDown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMoveDown.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdMoveDown.UseVisualStyleBackColor = True
        '
        'cmdMoveUp
        '
        Me.cmdMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMoveUp.ImageKey = "go-up.png"
        Me.cmdMoveUp.ImageList = Me.imglButtons
        Me.cmdMoveUp.Location = New System.Drawing.Point(320, 191)
        Me.cmdMoveUp.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdMoveUp.Name = "cmdMoveUp"
        Me.cmdMoveUp.Size = New System.Drawing.Size(113, 33)
        Me.cmdMoveUp.TabIndex = 10
        Me.cmdMoveUp.Text = "Move Up"
        Me.cmdMoveUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMoveUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdMoveUp.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 239)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(402, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Note: The files to be joined must be similar otherwise joining will fail."
        '
        'dlgAddFiles
        '
        Me.dlgAddFiles.Filter = resources.GetString("dlgAddFiles.Filter")
        Me.dlgAddFiles.Multiselect = True
        '
        'dlgSaveFile
        '
        Me.dlgSaveFile.DefaultExt = "avi"
        Me.dlgSaveFile.Filter = resources.GetString("dlgSaveFile.Filter")
        Me.dlgSaveFile.FilterIndex = 0
        '
        'frmMerge
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(718, 258)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdMoveUp)
        Me.Controls.Add(Me.cmdMoveDown)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdMerge)
        Me.Controls.Add(Me.lvFiles)
        Me.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmMerge"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvFiles As System.Windows.Forms.ListView
    Friend WithEvents cmdMerge As System.Windows.Forms.Button
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdMoveDown As System.Windows.Forms.Button
    Friend WithEvents cmdMoveUp As System.Windows.Forms.Button
    Friend WithEvents chFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDuration As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAudioFormat As System.Windows.Forms.ColumnHeader
    Friend WithEvents chChannels As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSamplingRate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVideoFormat As System.Windows.Forms.ColumnHeader
    Friend WithEvents chFrameSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents chFrameRate As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents imglList As System.Windows.Forms.ImageList
    Friend WithEvents imglButtons As System.Windows.Forms.ImageList
    Friend WithEvents dlgAddFiles As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
End Class
