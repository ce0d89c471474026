''' <summary>
''' Collects media files into an ordered list for use as DVD input. Files come in through the add
''' dialog or drag and drop, and each is kept only if its media info loads and it runs longer than
''' one second. Each row's Tag holds its MediaFile, which the OK handler reads back. Callers should
''' open the form through ShowWindow, which sets the Add DVD flag before showing the dialog, because
''' OK checks that flag when every file is a VOB.
''' </summary>
Public Class frmDVD

    Public addDVDMode As Boolean
    Private boldFont As Font

    Public Sub addFile(ByVal File As String)
        ' Each row's Tag keeps this MediaFile so that cmdOK_Click can check its extension later.
        Dim m As New modMediaInfo.MediaFile(File, True)
        ' A file with no media info, or one lasting one second or less, is skipped, but the row
        ' colours and button text are still refreshed.
        If m.InfoAvailable AndAlso m.General.DurationMillis > 1000 Then
            Dim lvi As ListViewItem = lvFiles.Items.Add(m.Name)
            lvi.SubItems.Add(m.General.DurationString)
            lvi.SubItems.Add(FormatFileSize(m.FileSize))
            lvi.Tag = m
        End If
        HighlightRows()
        ChangeButtonText()
    End Sub

    Public Sub addFiles(ByVal Files() As String)
        Me.Cursor = Cursors.WaitCursor
        For Each file As String In Files
            addFile(file)
            ' Lets the form repaint between files, because building each MediaFile may take time.
            My.Application.DoEvents()
        Next
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub removeAllFiles()
        lvFiles.Items.Clear()
        ChangeButtonText()
    End Sub

    Private Sub frmMerge_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        addFiles(DirectCast(e.Data.GetData(DataFormats.FileDrop), String()))
    End Sub

    Private Sub frmMerge_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' If no file list is present, the effect is left unchanged and the drop is not
            ' accepted.
            e.Effect = DragDropEffects.Copy
        End If
    End Sub


    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If dlgAddFiles.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            addFiles(dlgAddFiles.FileNames)
        End If
    End Sub

    Public Sub ChangeButtonText()
        If lvFiles.Items.Count > 0 Then
            cmdAdd.Text = "Append"
        Else
            cmdAdd.Text = "Add"
        End If
    End Sub

    Public Sub HighlightRows()
        Dim first As Boolean = True
        For Each lvi As ListViewItem In lvFiles.Items
            If first Then
                ' Rows alternate colours starting from the top, so rows 0, 2 and 4 are Azure and
                ' rows 1 and 3 are white.
                lvi.BackColor = Color.Azure
            Else
                lvi.BackColor = Color.White
            End If
            first = Not first
        Next
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        If lvFiles.SelectedItems.Count > 0 Then
            ' Remove indexes in LIFO order
            Dim i As Integer
            Dim items As New List(Of Integer)
            For Each i In lvFiles.SelectedIndices
                items.Add(i)
            Next
            ' Removing in descending order keeps the lower indices valid. With rows 1 and 3
            ' selected, row 3 goes first and then row 1. In ascending order, removing row 1 would
            ' shift the old row 4 down to index 3, and that row would be removed instead.
            items.Sort()
            items.Reverse()
            For Each i In items
                lvFiles.Items.RemoveAt(i)
            Next
            HighlightRows()
        End If
        ChangeButtonText()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        removeAllFiles()
    End Sub

    Private Sub cmdMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveUp.Click
        If lvFiles.SelectedItems.Count > 0 Then
            ' Only the first selected row moves. The index goes through string and Double
            ' conversions before it is used as an Integer position.
            Dim lvi As ListViewItem = lvFiles.SelectedItems.Item(0)
            Dim index As String = CStr(lvi.Index)
            Dim newindex As String = CStr(CDbl(index) - 1)
            ' A row at index 0 stays put. A row at index 2 is removed and reinserted at index 1.
            If Not CDbl(index) = 0 Then
                lvFiles.Items.Remove(lvi)
                lvFiles.Items.Insert(CInt(newindex), lvi)
            End If
        End If
    End Sub

    Private Sub cmdMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveDown.Click
        If lvFiles.SelectedItems.Count > 0 Then
            Dim lvi As ListViewItem = lvFiles.SelectedItems.Item(0)
            Dim index As String = CStr(lvi.Index)
            Dim newindex As String = CStr(CDbl(index) + 1)
            ' The last row stays put. For a row at index 1 of 4, removing it leaves 3 rows, and
            ' inserting it at index 2 places it after the row that was originally at index 2.
            If Not CDbl(index) = lvFiles.Items.Count - 1 Then
                lvFiles.Items.Remove(lvi)
                lvFiles.Items.Insert(CInt(newindex), lvi)
            End If
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If (lvFiles.Items.Count < 1) Then
            MsgBox("Please add one or more files to continue," & vbNewLine & _
                   "or click Cancel to exit")
            Return
        End If

        Dim dialog As Boolean = True
        For Each i As ListViewItem In lvFiles.Items
            Dim m As modMediaInfo.MediaFile = DirectCast(i.Tag, modMediaInfo.MediaFile)
            ' The flag stays True only if every row's extension equals ".vob".
            If Not m.Extension.Equals(".vob") Then
                dialog = False
            End If
        Next
        ' When all the files are VOBs but the form was not opened in Add DVD mode, the dialog
        ' returns Cancel.
        If dialog And Not addDVDMode Then
            MsgBox("Please use the 'Add DVD' option for adding VOB files")
            DialogResult = System.Windows.Forms.DialogResult.Cancel
        Else
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub frmDVD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ResizeForm()
    End Sub

    Public Function ShowWindow(ByVal addDVD As Boolean) As DialogResult
        ' Must be set before ShowDialog, because cmdOK_Click reads this flag while the dialog is
        ' open.
        Me.addDVDMode = addDVD
        Return ShowDialog()
    End Function

    Public Sub ResizeForm()
        chDuration.Width = 70
        chSize.Width = 70
        ' The file column takes the width that is left over. With a client width of 500, it gets
        ' 500 − 30 − 70 − 70 = 330.
        chFile.Width = lvFiles.ClientSize.Width - 30 - chSize.Width - chDuration.Width
    End Sub

    Private Sub lvFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFiles.SelectedIndexChanged
        For Each lvi As ListViewItem In lvFiles.Items
            ' Resets every row to the list's normal font first, so only the current first selected
            ' row ends up bold.
            lvi.Font = lvFiles.Font
        Next
        If lvFiles.SelectedItems.Count > 0 Then
            If boldFont Is Nothing Then
                ' The bold font is created once, on first use, and reused for later selections.
                boldFont = New Font(lvFiles.Font, FontStyle.Bold)
            End If
            lvFiles.SelectedItems.Item(0).Font = boldFont
        End If
    End Sub


    Private Sub imgInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgInfo.Click
        MessageBox.Show(tt.GetToolTip(imgInfo))
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

    End Sub
End Class
