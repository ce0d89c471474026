<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.tcOptions = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.tabMDW = New System.Windows.Forms.TabPage
        Me.lblTempFolder = New System.Windows.Forms.Label
        Me.txtTempFolder = New System.Windows.Forms.TextBox
        Me.cmdBrowseTemp = New System.Windows.Forms.Button
        Me.chkDeleteTempFolder = New System.Windows.Forms.CheckBox
        Me.chkDeleteFFIndexFiles = New System.Windows.Forms.CheckBox
        Me.chkMKVMergeNoCompression = New System.Windows.Forms.CheckBox
        Me.chkShowAllCodecs = New System.Windows.Forms.CheckBox
        Me.chkSelectDefaultCodecs = New System.Windows.Forms.CheckBox
        Me.lblThreadsX264 = New System.Windows.Forms.Label
        Me.numThreadsX264 = New System.Windows.Forms.NumericUpDown
        Me.lblThreadsXvid = New System.Windows.Forms.Label
        Me.numThreadsXvid = New System.Windows.Forms.NumericUpDown
        Me.lvWatchFolders = New System.Windows.Forms.ListView
        Me.chFolder = New System.Windows.Forms.ColumnHeader
        Me.cmdAddWatchFolder = New System.Windows.Forms.Button
        Me.cmdRemoveWatchFolder = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.dlgFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.tcOptions.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabMDW.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTempFolder
        '
        Me.lblTempFolder.Location = New System.Drawing.Point(10, 14)
        Me.lblTempFolder.Name = "lblTempFolder"
        Me.lblTempFolder.Size = New System.Drawing.Size(120, 20)
        Me.lblTempFolder.Text = "Temporary folder:"
        Me.tabGeneral.Controls.Add(Me.lblTempFolder)
        '
        'txtTempFolder
        '
        Me.txtTempFolder.Location = New System.Drawing.Point(130, 10)
        Me.txtTempFolder.Name = "txtTempFolder"
        Me.txtTempFolder.Size = New System.Drawing.Size(340, 23)
        Me.tabGeneral.Controls.Add(Me.txtTempFolder)
        '
        'cmdBrowseTemp
        '
        Me.cmdBrowseTemp.Location = New System.Drawing.Point(476, 9)
        Me.cmdBrowseTemp.Name = "cmdBrowseTemp"
        Me.cmdBrowseTemp.Size = New System.Drawing.Size(40, 25)
        Me.cmdBrowseTemp.Text = "..."
        Me.tabGeneral.Controls.Add(Me.cmdBrowseTemp)
        '
        'chkDeleteTempFolder
        '
        Me.chkDeleteTempFolder.Location = New System.Drawing.Point(10, 45)
        Me.chkDeleteTempFolder.Name = "chkDeleteTempFolder"
        Me.chkDeleteTempFolder.Size = New System.Drawing.Size(500, 22)
        Me.chkDeleteTempFolder.Text = "Delete the temporary folder on exit"
        Me.chkDeleteTempFolder.Checked = True
        Me.tabGeneral.Controls.Add(Me.chkDeleteTempFolder)
        '
        'chkDeleteFFIndexFiles
        '
        Me.chkDeleteFFIndexFiles.Location = New System.Drawing.Point(10, 73)
        Me.chkDeleteFFIndexFiles.Name = "chkDeleteFFIndexFiles"
        Me.chkDeleteFFIndexFiles.Size = New System.Drawing.Size(500, 22)
        Me.chkDeleteFFIndexFiles.Text = "Delete the created index files on exit"
        Me.chkDeleteFFIndexFiles.Checked = False
        Me.tabGeneral.Controls.Add(Me.chkDeleteFFIndexFiles)
        '
        'chkMKVMergeNoCompression
        '
        Me.chkMKVMergeNoCompression.Location = New System.Drawing.Point(10, 101)
        Me.chkMKVMergeNoCompression.Name = "chkMKVMergeNoCompression"
        Me.chkMKVMergeNoCompression.Size = New System.Drawing.Size(500, 22)
        Me.chkMKVMergeNoCompression.Text = "mkvmerge: no header compression"
        Me.chkMKVMergeNoCompression.Checked = False
        Me.tabGeneral.Controls.Add(Me.chkMKVMergeNoCompression)
        '
        'chkShowAllCodecs
        '
        Me.chkShowAllCodecs.Location = New System.Drawing.Point(10, 129)
        Me.chkShowAllCodecs.Name = "chkShowAllCodecs"
        Me.chkShowAllCodecs.Size = New System.Drawing.Size(500, 22)
        Me.chkShowAllCodecs.Text = "Show all codecs of the encoder, not only the container's"
        Me.chkShowAllCodecs.Checked = False
        Me.tabGeneral.Controls.Add(Me.chkShowAllCodecs)
        '
        'chkSelectDefaultCodecs
        '
        Me.chkSelectDefaultCodecs.Location = New System.Drawing.Point(10, 157)
        Me.chkSelectDefaultCodecs.Name = "chkSelectDefaultCodecs"
        Me.chkSelectDefaultCodecs.Size = New System.Drawing.Size(500, 22)
        Me.chkSelectDefaultCodecs.Text = "Select the default codecs when the container changes"
        Me.chkSelectDefaultCodecs.Checked = True
        Me.tabGeneral.Controls.Add(Me.chkSelectDefaultCodecs)
        '
        'lblThreadsX264
        '
        Me.lblThreadsX264.Location = New System.Drawing.Point(10, 188)
        Me.lblThreadsX264.Name = "lblThreadsX264"
        Me.lblThreadsX264.Size = New System.Drawing.Size(200, 20)
        Me.lblThreadsX264.Text = "x264 threads (0 = auto):"
        Me.tabGeneral.Controls.Add(Me.lblThreadsX264)
        '
        'numThreadsX264
        '
        Me.numThreadsX264.Location = New System.Drawing.Point(220, 185)
        Me.numThreadsX264.Name = "numThreadsX264"
        Me.numThreadsX264.Size = New System.Drawing.Size(80, 23)
        Me.numThreadsX264.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.numThreadsX264.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tabGeneral.Controls.Add(Me.numThreadsX264)
        '
        'lblThreadsXvid
        '
        Me.lblThreadsXvid.Location = New System.Drawing.Point(10, 218)
        Me.lblThreadsXvid.Name = "lblThreadsXvid"
        Me.lblThreadsXvid.Size = New System.Drawing.Size(200, 20)
        Me.lblThreadsXvid.Text = "Xvid threads (0 = auto):"
        Me.tabGeneral.Controls.Add(Me.lblThreadsXvid)
        '
        'numThreadsXvid
        '
        Me.numThreadsXvid.Location = New System.Drawing.Point(220, 215)
        Me.numThreadsXvid.Name = "numThreadsXvid"
        Me.numThreadsXvid.Size = New System.Drawing.Size(80, 23)
        Me.numThreadsXvid.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.numThreadsXvid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tabGeneral.Controls.Add(Me.numThreadsXvid)
        '
        'lvWatchFolders
        '
        Me.lvWatchFolders.Location = New System.Drawing.Point(10, 10)
        Me.lvWatchFolders.Name = "lvWatchFolders"
        Me.lvWatchFolders.Size = New System.Drawing.Size(500, 270)
        Me.lvWatchFolders.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chFolder})
        Me.lvWatchFolders.FullRowSelect = True
        Me.lvWatchFolders.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvWatchFolders.View = System.Windows.Forms.View.Details
        Me.chFolder.Text = "Watch folders"
        Me.chFolder.Width = 480
        Me.tabMDW.Controls.Add(Me.lvWatchFolders)
        '
        'cmdAddWatchFolder
        '
        Me.cmdAddWatchFolder.Location = New System.Drawing.Point(10, 290)
        Me.cmdAddWatchFolder.Name = "cmdAddWatchFolder"
        Me.cmdAddWatchFolder.Size = New System.Drawing.Size(100, 30)
        Me.cmdAddWatchFolder.Text = "Add"
        Me.tabMDW.Controls.Add(Me.cmdAddWatchFolder)
        '
        'cmdRemoveWatchFolder
        '
        Me.cmdRemoveWatchFolder.Location = New System.Drawing.Point(116, 290)
        Me.cmdRemoveWatchFolder.Name = "cmdRemoveWatchFolder"
        Me.cmdRemoveWatchFolder.Size = New System.Drawing.Size(100, 30)
        Me.cmdRemoveWatchFolder.Text = "Remove"
        Me.tabMDW.Controls.Add(Me.cmdRemoveWatchFolder)
        '
        'tabGeneral
        '
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Text = "General"
        '
        'tabMDW
        '
        Me.tabMDW.Name = "tabMDW"
        Me.tabMDW.Text = "Watch Folders"
        '
        'tcOptions
        '
        Me.tcOptions.Controls.Add(Me.tabGeneral)
        Me.tcOptions.Controls.Add(Me.tabMDW)
        Me.tcOptions.Location = New System.Drawing.Point(8, 8)
        Me.tcOptions.Name = "tcOptions"
        Me.tcOptions.Size = New System.Drawing.Size(538, 380)
        Me.Controls.Add(Me.tcOptions)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(340, 400)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 30)
        Me.cmdOK.Text = "OK"
        Me.Controls.Add(Me.cmdOK)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(446, 400)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.Text = "Cancel"
        Me.Controls.Add(Me.cmdCancel)
        '
        'frmOptions
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(554, 440)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preferences"
        Me.tabGeneral.ResumeLayout(False)
        Me.tabMDW.ResumeLayout(False)
        Me.tcOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcOptions As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabMDW As System.Windows.Forms.TabPage
    Friend WithEvents lblTempFolder As System.Windows.Forms.Label
    Friend WithEvents txtTempFolder As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowseTemp As System.Windows.Forms.Button
    Friend WithEvents chkDeleteTempFolder As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeleteFFIndexFiles As System.Windows.Forms.CheckBox
    Friend WithEvents chkMKVMergeNoCompression As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAllCodecs As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelectDefaultCodecs As System.Windows.Forms.CheckBox
    Friend WithEvents lblThreadsX264 As System.Windows.Forms.Label
    Friend WithEvents numThreadsX264 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblThreadsXvid As System.Windows.Forms.Label
    Friend WithEvents numThreadsXvid As System.Windows.Forms.NumericUpDown
    Friend WithEvents lvWatchFolders As System.Windows.Forms.ListView
    Friend WithEvents chFolder As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdAddWatchFolder As System.Windows.Forms.Button
    Friend WithEvents cmdRemoveWatchFolder As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents dlgFolder As System.Windows.Forms.FolderBrowserDialog
End Class
