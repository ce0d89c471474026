<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDVD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDVD))
        Me.lvFiles = New System.Windows.Forms.ListView()
        Me.chFile = New System.Windows.Forms.ColumnHeader()
        Me.chDuration = New System.Windows.Forms.ColumnHeader()
        Me.chSize = New System.Windows.Forms.ColumnHeader()
        Me.cmdMoveUp = New System.Windows.Forms.Button()
        Me.imglButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdMoveDown = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdMerge = New System.Windows.Forms.Button()
        Me.imglList = New System.Windows.Forms.ImageList(Me.components)
        Me.dlgAddFiles = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.imgInfo = New System.Windows.Forms.PictureBox()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        DirectCast(Me.imgInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvFiles
        '
        Me.lvFiles.AllowDrop = True
        Me.lvFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chFile, Me.chDuration, Me.chSize})
        Me.lvFiles.FullRowSelect = True
        Me.lvFiles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFiles.Location = New System.Drawing.Point(4, 35)
        Me.lvFiles.Name = "lvFiles"
        Me.lvFiles.Size = New System.Drawing.Size(374, 268)
        Me.lvFiles.TabIndex = 0
        Me.lvFiles.UseCompatibleStateImageBehavior = False
        Me.lvFiles.View = System.Windows.Forms.View.Details
        '
        'chFile
        '
        Me.chFile.Text = "SourceFile"
        Me.chFile.Width = 205
        '
        'chDuration
        '
        Me.chDuration.Text = "Duration"
        Me.chDuration.Width = 81
        '
        'chSize
        '
        Me.chSize.Text = "Size"
        Me.chSize.Width = 77
        '
        'cmdMoveUp
        '
        Me.cmdMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMoveUp.ImageKey = "go-up.png"
        Me.cmdMoveUp.ImageList = Me.imglButtons
        Me.cmdMoveUp.Location = New System.Drawing.Point(383, 111)
        Me.cmdMoveUp.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdMoveUp.Name = "cmdMoveUp"
        Me.cmdMoveUp.Size = New System.Drawing.Size(100, 30)
        Me.cmdMoveUp.TabIndex = 16
        Me.cmdMoveUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMoveUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdMoveUp.UseVisualStyleBackColor = True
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
        'cmdMoveDown
        '
        Me.cmdMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMoveDown.ImageKey = "go-down.png"
        Me.cmdMoveDown.ImageList = Me.imglButtons
        Me.cmdMoveDown.Location = New System.Drawing.Point(383, 145)
        Me.cmdMoveDown.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdMoveDown.Name = "cmdMoveDown"
        Me.cmdMoveDown.Size = New System.Drawing.Size(100, 30)
        Me.cmdMoveDown.TabIndex = 15
        Me.cmdMoveDown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMoveDown.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdMoveDown.UseVisualStyleBackColor = True
        '
        'cmdRemove
        '
        Me.cmdRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRemove.ImageKey = "Remove.png"
        Me.cmdRemove.Location = New System.Drawing.Point(383, 43)
        Me.cmdRemove.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(100, 30)
        Me.cmdRemove.TabIndex = 13
        Me.cmdRemove.Text = "Remove"
        Me.cmdRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.ImageKey = "Add.png"
        Me.cmdAdd.Location = New System.Drawing.Point(383, 9)
        Me.cmdAdd.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(100, 30)
        Me.cmdAdd.TabIndex = 12
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.ImageKey = "Clear.png"
        Me.cmdClear.Location = New System.Drawing.Point(383, 77)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(100, 30)
        Me.cmdClear.TabIndex = 14
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdMerge
        '
        Me.cmdMerge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMerge.Location = New System.Drawing.Point(626, 234)
        Me.cmdMerge.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdMerge.Name = "cmdMerge"
        Me.cmdMerge.Size = New System.Drawing.Size(124, 33)
        Me.cmdMerge.TabIndex = 11
        Me.cmdMerge.Text = "Merge"
        Me.cmdMerge.UseVisualStyleBackColor = True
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
        'dlgAddFiles
        '
        Me.dlgAddFiles.Filter = "DVD VOB (*.vob)|*.vob"
        Me.dlgAddFiles.Multiselect = True
        '
        'dlgSaveFile
        '
        Me.dlgSaveFile.DefaultExt = "avi"
        Me.dlgSaveFile.Filter = resources.GetString("dlgSaveFile.Filter")
        Me.dlgSaveFile.FilterIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.ImageList = Me.imglButtons
        Me.cmdOK.Location = New System.Drawing.Point(383, 180)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 30)
        Me.cmdOK.TabIndex = 17
        Me.cmdOK.Text = "OK"
        Me.cmdOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(383, 214)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Text = "Cancel"
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Location = New System.Drawing.Point(4, 9)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(374, 20)
        Me.txtTitle.TabIndex = 19
        '
        'imgInfo
        '
        Me.imgInfo.Image = Global.FFCoder.My.Resources.Resources.Info
        Me.imgInfo.Location = New System.Drawing.Point(414, 260)
        Me.imgInfo.Name = "imgInfo"
        Me.imgInfo.Size = New System.Drawing.Size(51, 43)
        Me.imgInfo.TabIndex = 20
        Me.imgInfo.TabStop = False
        Me.tt.SetToolTip(Me.imgInfo, resources.GetString("imgInfo.ToolTip"))
        '
        'frmDVD
        '
        Me.AcceptButton = Me.cmdOK
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(488, 310)
        Me.Controls.Add(Me.imgInfo)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdMoveUp)
        Me.Controls.Add(Me.cmdMoveDown)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdMerge)
        Me.Controls.Add(Me.lvFiles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDVD"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select DVD VOBs"
        DirectCast(Me.imgInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvFiles As System.Windows.Forms.ListView
    Friend WithEvents cmdMoveUp As System.Windows.Forms.Button
    Friend WithEvents cmdMoveDown As System.Windows.Forms.Button
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdMerge As System.Windows.Forms.Button
    Friend WithEvents imglButtons As System.Windows.Forms.ImageList
    Friend WithEvents imglList As System.Windows.Forms.ImageList
    Friend WithEvents dlgAddFiles As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents chFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDuration As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents imgInfo As System.Windows.Forms.PictureBox
    Friend WithEvents tt As System.Windows.Forms.ToolTip
End Class
