' Lets the user gather media files in a list view, flags whether their first audio and video
' stream properties match, and joins them with mencoder, followed by an ffmpeg pass for most
' output types. Files come in through addFile from the shared JobList on load, the add dialog or
' drag and drop. Each row keeps its Job in Tag, and Check recomputes the column icons and the
' ShowWarning flag after adds and removals. cmdMerge_Click reuses the first row's Job, fills its
' task list with command lines and hands it to frmSimpleProgress. Closing clears JobList and sets
' every form in RestoreOnExit back to Normal.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.IO
Imports System.Threading

Public Class frmMerge

    ''' <summary>
    ''' Set by Check when any compared column differs from the first row. It is reset only when the
    ''' list has at least two rows, and cmdMerge_Click reads it to ask before joining.
    ''' </summary>
    Private ShowWarning As Boolean

    ''' <summary>
    ''' Forms to restore on exit.
    ''' </summary>
    Private RestoreOnExit As List(Of Form)

    Public Sub Initialize()
        ' From here on, formatting and parsing on the calling thread follow CULTURE_EN_US.
        Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    ''' <summary>
    ''' Clear the restore-on-exit list.
    ''' </summary>
    Public Sub ClearRestoreList()
        If RestoreOnExit IsNot Nothing Then RestoreOnExit.Clear()
    End Sub

    ''' <summary>
    ''' Populate the restore-on-exit list.
    ''' </summary>
    ''' <param name="frm">Form</param>
    Public Sub AddToRestoreList(ByVal frm As Form)
        ' The list is created lazily, so it stays Nothing until the first form is added, and the
        ' closing handler must test for that.
        If RestoreOnExit Is Nothing Then RestoreOnExit = New List(Of Form)
        RestoreOnExit.Add(frm)
    End Sub

    Private Sub frmMerge_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Empties the shared JobList that frmMerge_Load reads its starting files from.
        If JobList IsNot Nothing Then JobList.Clear()

        If RestoreOnExit IsNot Nothing AndAlso RestoreOnExit.Count > 0 Then
            For Each frm As Form In RestoreOnExit
                frm.WindowState = FormWindowState.Normal
            Next
        End If
    End Sub

    Private Sub frmMerge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lvFiles.Items.Clear()

        If JobList IsNot Nothing Then
            For Each J As Job In JobList
                ' Only the path is reused: addFile builds a fresh Job for it and skips the file if
                ' its info is missing or its duration is zero.
                addFile(J.SourceFile.FullPath)
            Next
        End If

        BringToFront()

        Check()
    End Sub

    Public Sub Check()
        Dim Equal As Boolean
        Dim Value1, Value2 As String
        Value1 = ""
        ' With fewer than two rows nothing can be compared, so every compared column gets icon 3
        ' and ShowWarning keeps its previous value.
        If lvFiles.Items.Count < 2 Then
            For i As Integer = 2 To 7
                lvFiles.Columns(i).ImageIndex = 3
            Next

            setColumnWidth()

            Exit Sub
        End If

        ShowWarning = False

        If lvFiles.Items.Count > 0 Then
            For col = 2 To 7
                Equal = True
                ' Columns 2 to 7 hold the audio format, channels, sampling rate and three video
                ' values written by addFile, and each row is compared with the first as trimmed
                ' text. For example, sampling rates "44100" and "48000" give that column icon 2
                ' and set ShowWarning. Because every row is compared with the same first row, the
                ' result does not depend on row order.
                Value1 = lvFiles.Items(0).SubItems(col).Text.Trim
                For i As Integer = 1 To lvFiles.Items.Count - 1
                    Value2 = lvFiles.Items(i).SubItems(col).Text.Trim
                    If Value2 <> Value1 Then
                        Equal = False
                        ShowWarning = True
                        Exit For
                    End If
                Next

                If Equal Then
                    lvFiles.Columns(col).ImageIndex = 1
                Else
                    lvFiles.Columns(col).ImageIndex = 2
                End If
            Next
            setColumnWidth()
        End If
    End Sub

    Public Sub SetColumnWidth()
        chFile.Width = 200
        chDuration.Width = 80
        chAudioFormat.Width = 120
        chChannels.Width = 100
        chSamplingRate.Width = 100
        chVideoFormat.Width = 120
        chFrameRate.Width = 100
        chFrameSize.Width = 100
    End Sub

    Public Function GetTotalDuration() As Long
        Dim J As Job
        Dim LI As ListViewItem
        Dim Dur As Long

        Dur = 0
        ' Adds up the millisecond durations of the Jobs held in each row's Tag. Three 60000 ms
        ' files give 180000, which cmdMerge_Click divides by 1000 into 180 seconds.
        For Each LI In lvFiles.Items
            J = LI.Tag
            Dur += J.SourceFile.General.DurationMillis
        Next

        Return Dur
    End Function

    Public Function GetTotalSize() As Long
        Dim J As Job
        Dim LI As ListViewItem
        Dim Dur As Long

        ' Dur starts at the Long default of zero and collects the file size of every row's Job.
        For Each LI In lvFiles.Items
            J = LI.Tag
            Dur += J.SourceFile.FileSize
        Next

        Return Dur
    End Function

    Public Sub addFiles(ByVal Files() As String)
        Cursor = Cursors.WaitCursor

        For Each ff As String In Files
            addFile(ff)
            ' Lets the form repaint and handle input between files, since each Job is built on the
            ' UI thread.
            My.Application.DoEvents()
        Next

        ' Check runs once after the whole batch rather than once per file.
        Check()

        Cursor = Cursors.Default
    End Sub

    Public Sub addFile(ByVal File As String)
        Dim LI As ListViewItem
        Dim J As New Job(File)

        ' Files without info or with zero duration are dropped without any message.
        If J.SourceFile.InfoAvailable AndAlso J.SourceFile.General.DurationMillis > 0 Then
            LI = lvFiles.Items.Add(J.SourceFile.Name)
            With J.SourceFile
                LI.SubItems.Add(.General.DurationString)
                If .Audio.Count > 0 Then
                    LI.SubItems.Add(.Audio(0).Format)
                    LI.SubItems.Add(.Audio(0).Channels)
                    LI.SubItems.Add(.Audio(0).SamplingRate)
                Else
                    ' Blank cells keep every row at eight columns so Check can index columns 2 to
                    ' 7. As a result, two files that both lack audio compare equal on the audio
                    ' columns.
                    LI.SubItems.Add("")
                    LI.SubItems.Add("")
                    LI.SubItems.Add("")
                End If

                If .Video.Count > 0 Then
                    LI.SubItems.Add(.Video(0).Format)
                    LI.SubItems.Add(.Video(0).FrameSize)
                    LI.SubItems.Add(.Video(0).FrameRate)
                Else
                    LI.SubItems.Add("")
                    LI.SubItems.Add("")
                    LI.SubItems.Add("")
                End If
            End With
            ' The totals, the tooltip and the merge all read the Job stored in Tag.
            LI.Tag = J
            LI.ImageIndex = 0
        End If
    End Sub

    Public Sub removeSelectedFiles()
        If lvFiles.SelectedItems.Count > 0 Then
            Dim Sel As New List(Of Integer)

            For Each lvi As Integer In lvFiles.SelectedIndices
                Sel.Add(lvi)
            Next

            ' Removing from the highest index down keeps the remaining indices valid. With rows 1
            ' and 3 selected, row 3 is removed first, whereas removing row 1 first would shift the
            ' old row 3 to index 2.
            Sel.Sort()
            Sel.Reverse()

            For Each i As Integer In Sel
                lvFiles.Items.RemoveAt(i)
            Next

            Check()
        End If
    End Sub

    Public Sub removeAllFiles()
        lvFiles.Items.Clear()
        Check()
    End Sub

    Private Sub frmMerge_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop
        ' FileDrop data is an array of the dropped paths, which is passed on as the file list.
        addFiles(e.Data.GetData(DataFormats.FileDrop))
    End Sub

    Private Sub frmMerge_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        ' Other data leaves the effect at None, so only file drops reach frmMerge_DragDrop.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub lvFiles_ItemMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemMouseHoverEventArgs) Handles lvFiles.ItemMouseHover
        Dim J As Job
        J = e.Item.Tag
        ' The tooltip is read from the hovered row's Job each time the pointer rests on that row.
        e.Item.ToolTipText = J.SourceFile.Description
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If dlgAddFiles.ShowDialog = Windows.Forms.DialogResult.OK Then
            addFiles(dlgAddFiles.FileNames)
        End If
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        removeSelectedFiles()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        removeAllFiles()
    End Sub

    Private Sub cmdMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveUp.Click
        Dim tmp As String
        Dim SelectedItem As ListViewItem

        If lvFiles.SelectedItems.Count > 0 Then
            SelectedItem = lvFiles.SelectedItems(0)
            tmp = SelectedItem.Index
            Dim tmp2 As String = tmp - 1
            ' Row 0 cannot move up. Any other row is taken out and reinserted one place earlier.
            ' Check is not rerun because the comparison ignores order.
            If tmp <> 0 Then
                lvFiles.Items.Remove(SelectedItem)
                lvFiles.Items.Insert(tmp2, SelectedItem)
            End If
        End If
    End Sub

    Private Sub cmdMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveDown.Click
        Dim tmp As String
        Dim SelectedItem As ListViewItem

        If lvFiles.SelectedItems.Count > 0 Then
            SelectedItem = lvFiles.SelectedItems(0)
            tmp = SelectedItem.Index
            Dim tmp2 As String = tmp + 1
            ' The last row cannot move down. Removing the item shifts the later rows up, so
            ' inserting at the old index plus one places it after the row that followed it.
            If tmp <> (lvFiles.Items.Count - 1) Then
                lvFiles.Items.Remove(SelectedItem)
                lvFiles.Items.Insert(tmp2, SelectedItem)
            End If
        End If
    End Sub

    Private Sub cmdMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMerge.Click
        Dim Cmd As String
        Dim J As Job
        Dim FileJob As Job
        Dim LI As ListViewItem
        Dim Fmt As String

        If lvFiles.Items.Count < 2 Then
            MsgBox("Please add two or more video files.")
            Exit Sub
        End If

        If ShowWarning Then
            If MsgBox("These video files are not similar!" & vbNewLine & _
                      "Joining may fail!" & vbNewLine & vbNewLine & _
                      "Continue anyway?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' The first row's Job becomes the job that runs, and its source supplies the default
        ' output name and the ffmpeg frame rate.
        J = lvFiles.Items(0).Tag

        With dlgSaveFile
            .Filter = ""

            .Filter &= "ASF (*.asf)|*.asf"
            .Filter &= "|AVI (*.avi)|*.avi"
            .Filter &= "|Flash (*.flv)|*.flv"
            .Filter &= "|Matroska (*.mkv)|*.mkv"
            .Filter &= "|MPEG (*.mpg)|*.mpg"
            .Filter &= "|MPEG-4 (*.mp4)|*.mp4"
            .Filter &= "|OGG (*.ogg)|*.ogg"
            .Filter &= "|Quicktime (*.mov)|*.mov"
            .Filter &= "|RealMedia (*.rm)|*.rm"
            .Filter &= "|Shockwave Flash (*.swf)|*.swf"
            .Filter &= "|Windows Media (*.wmv)|*.wmv"

            ' FilterIndex is 1-based, so 2 preselects AVI. The Select below relies on these
            ' positions, where 2 means AVI and 5 means MPEG.
            .FilterIndex = 2
            .DefaultExt = ""
            .FileName = J.SourceFile.Title & "_joined"
            .InitialDirectory = OutputFolder

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Cmd = ""

                J.TargetFile = New MediaFile(dlgSaveFile.FileName, False)

                J.TotalDuration = GetTotalDuration() / 1000
                ' Tasks from any earlier run of this Job are discarded before the new ones are
                ' added.
                J.TaskList.Clear()

                Select Case .FilterIndex
                    ' AVI and MPEG outputs are written by mencoder alone, which takes every row's
                    ' quoted path in list order and copies the audio and video streams unchanged.
                    Case 2, 5 'avi, mpg
                        Cmd = ""
                        For Each LI In lvFiles.Items
                            FileJob = LI.Tag
                            Cmd &= " """ & FileJob.SourceFile.FullPath & """"
                        Next

                        Cmd &= MEnc.GetFormatOption(dlgSaveFile.FileName)

                        Cmd &= " -oac copy -ovc copy -o """ & dlgSaveFile.FileName & """"

                        J.TaskList.Add(New Task("mencoder", Cmd, False, ""))

                    Case Else
                        Cmd = ""

                        For Each LI In lvFiles.Items
                            FileJob = LI.Tag
                            Cmd &= " """ & FileJob.SourceFile.FullPath & """"
                        Next

                        ' Other output types are first joined by mencoder into an AVI next to the
                        ' target, with ".temp" appended to its name, for example
                        ' "clip_joined.mkv.temp".
                        Cmd &= " -of avi -oac copy -ovc copy -o """ & dlgSaveFile.FileName & ".temp"""

                        J.TaskList.Add(New Task("mencoder", Cmd, False, ""))

                        Cmd = ""

                        Cmd &= " -i """ & dlgSaveFile.FileName & ".temp"""
                        ' The frame rate comes from the first file's first video stream, and is
                        ' left out when that file has no video stream.
                        If J.SourceFile.Video.Count > 0 Then Cmd &= " -r " & J.SourceFile.Video(0).FrameRate.ToString

                        Cmd &= FFmpegEncoder.FormatOptionFromFilename(dlgSaveFile.FileName)

                        ' ffmpeg then copies both streams from the temporary file into the chosen
                        ' container, and -y lets it overwrite an existing target.
                        Cmd &= " -acodec copy -vcodec copy -y """ & dlgSaveFile.FileName & """"

                        Fmt = Path.GetExtension(dlgSaveFile.FileName).ToUpper.Replace(".", "")

                        J.TaskList.Add(New Task("ffmpeg", Cmd, False, ""))

                End Select

                ' This form is registered in the progress form's restore list before the job
                ' starts with the "join" tool.
                frmSimpleProgress.ClearRestoreList()
                frmSimpleProgress.AddToRestoreList(Me)
                frmSimpleProgress.RunTool(J, "join")
            End If
        End With
    End Sub

    Private Sub lvFiles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvFiles.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Marking the key as handled stops the list view from processing Delete any further
            ' once the selection has been removed.
            e.Handled = True
            removeSelectedFiles()
        End If
    End Sub


End Class
