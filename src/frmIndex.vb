Imports System.IO
Imports System.Text
Imports FFCoder.modMediaInfo

''' <summary>
''' Turns added sources into jobs in the main window's file list. Each file is read, indexed for
''' Avisynth when it is installed, given a thumbnail and listed; unreadable files are reported.
''' </summary>
Public Class frmIndex

    Private Unsupported As String

    Public Sub AddFiles(ByVal files As List(Of FileToAdd))
        If files.Count = 0 Then Exit Sub
        Unsupported = ""
        pbFiles.Maximum = files.Count
        pbFiles.Value = 0
        Me.Show()
        For Each f As FileToAdd In files
            SetStatus(Path.GetFileName(f.SourceFile), "Reading file properties...")
            Dim j As New Job(f.SourceFile)
            j.JobName = j.SourceFile.Title
            j.RootFolder = f.DirectoryRoot
            If AddJob(j) Then
                j.OutputPathSuffix = GetOutputPathSuffix(f)
                frmMain.SourceFolder = j.SourceFile.ParentFolder
            End If
            pbFiles.Value += 1
        Next
        FinishAdding()
    End Sub

    Public Sub AddDVDSource(ByVal j As Job)
        AddJoinedSource(j)
    End Sub

    Public Sub AddCombinedSource(ByVal j As Job)
        AddJoinedSource(j)
    End Sub

    ''' <summary>
    ''' The files of the DVD/join window are opened one after the other in an Avisynth script,
    ''' which becomes the job's source.
    ''' </summary>
    Private Sub AddJoinedSource(ByVal j As Job)
        Unsupported = ""
        pbFiles.Maximum = 1
        pbFiles.Value = 0
        Me.Show()
        Dim script As New StringBuilder(AVS_Headers())
        Dim clips As New List(Of String)
        For Each item As ListViewItem In frmDVD.lvFiles.Items
            Dim m As MediaFile = DirectCast(item.Tag, MediaFile)
            SetStatus(m.Name, "Indexing...")
            IndexFile(m)
            script.AppendLine(AVS_OpenSource(m))
            clips.Add("c" & clips.Count.ToString)
            script.AppendLine(clips(clips.Count - 1) & " = c")
        Next
        script.AppendLine("c = " & String.Join(" ++ ", clips.ToArray))
        script.AppendLine("return c")
        SetStatus(j.JobName, "Reading file properties...")
        j.InitSource(AVS_WriteScripts_Source(j, script.ToString))
        AddJob(j)
        pbFiles.Value = 1
        FinishAdding()
    End Sub

    Private Sub FinishAdding()
        Me.Close()
        frmMain.HighlightRows()
        If Unsupported <> "" Then frmStatusLog.ShowLog("These files were not added, their format is not supported:" & vbCrLf & vbCrLf & Unsupported)
    End Sub

    Private Sub SetStatus(ByVal file As String, ByVal status As String)
        lblFile.Text = file
        lblStatus.Text = status
        Me.Refresh()
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The folder of a file found below DirectoryRoot, relative to it and with a leading separator,
    ''' e.g. root "C:\Videos" and file "C:\Videos\Season1\a.avi" give "\Season1". The encode writes
    ''' the target into the same subfolder of the output folder.
    ''' </summary>
    Public Function GetOutputPathSuffix(ByVal f As FileToAdd) As String
        If f.DirectoryRoot = "" Then Return ""
        Dim root As String = f.DirectoryRoot.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
        Dim folder As String = Path.GetDirectoryName(f.SourceFile)
        If folder.Length > root.Length AndAlso folder.StartsWith(root, StringComparison.OrdinalIgnoreCase) Then
            Return folder.Substring(root.Length)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Lists a job whose source has audio or video; otherwise its project folder is removed and the
    ''' file is reported.
    ''' </summary>
    Private Function AddJob(ByVal j As Job) As Boolean
        If Not j.SourceFile.InfoAvailable Then
            Unsupported &= j.SourceFile.FullPath & vbCrLf
            j.DeleteProjectFolder()
            Return False
        End If
        If Not j.IsAVS Then
            lblStatus.Text = "Indexing..."
            IndexFile(j.SourceFile)
        End If
        lblStatus.Text = "Creating thumbnail..."
        CreateThumbnail(j)

        Dim item As New ListViewItem(j.SourceFile.Name)
        Do While item.SubItems.Count < frmMain.lvFiles.Columns.Count
            item.SubItems.Add("")
        Loop
        If frmMain.chDuration.Index > 0 Then item.SubItems(frmMain.chDuration.Index).Text = j.SourceFile.General.DurationString
        If frmMain.chSize.Index > 0 Then item.SubItems(frmMain.chSize.Index).Text = FormatFileSize(j.SourceFile.FileSize)
        item.Tag = j
        item.Checked = True
        If frmMain.FileViewThumbs Then item.ImageKey = j.ThumbImageKey
        j.ParentListViewRef = item
        frmMain.lvFiles.Items.Add(item)
        Return True
    End Function

    ''' <summary>
    ''' Writes the FFMS index that the Avisynth source filter reads (source file name plus
    ''' ".ffindex"). Only indexes made here are listed for deletion on exit.
    ''' </summary>
    Private Sub IndexFile(ByVal m As MediaFile)
        If Not AvisynthIsInstalled OrElse Not FFIndexTool.IsAvailable OrElse m.Video.Count = 0 Then Exit Sub
        Dim indexFile As String = m.FullPath & ".ffindex"
        If My.Computer.FileSystem.FileExists(indexFile) Then Exit Sub
        FFIndexTool.Execute("-t -1 """ & m.FullPath & """ """ & indexFile & """", False)
        Do While FFIndexTool.IsRunning
            If FFIndexTool.Status_ProgressPercent <> "" Then lblStatus.Text = "Indexing... " & FFIndexTool.Status_ProgressPercent & "%"
            My.Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        If My.Computer.FileSystem.FileExists(indexFile) Then ListOfIndexFiles.Add(indexFile)
    End Sub

    ''' <summary>
    ''' Grabs one frame at a tenth of the duration into the project folder and adds it to the main
    ''' window's thumbnail list under the job's UID. A file without video gets no thumbnail.
    ''' </summary>
    Private Sub CreateThumbnail(ByVal j As Job)
        If j.SourceFile.Video.Count = 0 OrElse Not FFmpegEncoder.IsAvailable Then Exit Sub
        Try
            Dim thumbFile As String = Path.Combine(j.ProjectFolder, "thumb.jpg")
            Dim size As Size = frmMain.imglThumbs.ImageSize
            FFmpegEncoder.Execute("-ss " & (j.SourceFile.General.DurationMillis / 10000).ToString(CULTURE_EN_US) & " -i """ & j.SourceFile.FullPath & """ -an -vframes 1 -s " & size.Width.ToString & "x" & size.Height.ToString & " -y """ & thumbFile & """", False)
            Do While FFmpegEncoder.IsRunning
                My.Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
            If My.Computer.FileSystem.FileExists(thumbFile) Then
                Using fs As New FileStream(thumbFile, FileMode.Open, FileAccess.Read)
                    frmMain.imglThumbs.Images.Add(j.UID, New Bitmap(Image.FromStream(fs)))
                End Using
                j.ThumbImageKey = j.UID
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
