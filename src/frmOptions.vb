Imports System.Xml

Public Class frmOptions

    ''' <summary>
    ''' Snapshot of every setting taken at each load; Cancel restores it.
    ''' </summary>
    Private CancelBackup As XmlElement
    ''' <summary>
    ''' Set by OpenTab and used once by the Shown handler.
    ''' </summary>
    Private TabToOpen As String = ""

    Public Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Public ReadOnly Property DeleteTempFolderOnExit() As Boolean
        Get
            Return chkDeleteTempFolder.Checked
        End Get
    End Property

    ''' <summary>
    ''' When set, the codec lists offer every codec of the encoder, not only those of the container.
    ''' </summary>
    Public ReadOnly Property ShowAllCodecs() As Boolean
        Get
            Return chkShowAllCodecs.Checked
        End Get
    End Property

    Public ReadOnly Property SelectDefaultCodecs() As Boolean
        Get
            Return chkSelectDefaultCodecs.Checked
        End Get
    End Property

    ''' <summary>
    ''' 0 lets x264 choose the number of threads itself.
    ''' </summary>
    Public Function GetThreadCount_X264() As Integer
        Return CInt(numThreadsX264.Value)
    End Function

    ''' <summary>
    ''' Xvid runs single-threaded with 0, so 0 (automatic) becomes the number of processors.
    ''' </summary>
    Public Function GetThreadCount_Xvid() As Integer
        ' For example, 0 gives 4 on a machine with four processors.
        If numThreadsXvid.Value = 0 Then Return Environment.ProcessorCount
        Return CInt(numThreadsXvid.Value)
    End Function

    Public Sub OpenTab(ByVal tabName As String)
        TabToOpen = tabName
        ' Modal, so this returns only after the window closes.
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' The tab is switched once the window is shown; Mono ignores the switch before that.
    ''' </summary>
    Private Sub frmOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The name is matched against the keys of the tab pages.
        If TabToOpen <> "" Then tcOptions.SelectedTab = tcOptions.TabPages(TabToOpen)
        ' Cleared so that a later plain ShowDialog does not switch tabs again.
        TabToOpen = ""
    End Sub

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim PresetElement As XmlElement = ParentDoc.CreateElement("Preset-Options")
        ' LoadPreset_XMLElement never checks this version.
        XML_AppendAttribute(ParentDoc, PresetElement, "Version", "1.1")
        XML_AppendChildElement(ParentDoc, PresetElement, "TempFolder", txtTempFolder.Text)
        ' CStr of a Boolean gives "True" or "False".
        XML_AppendChildElement(ParentDoc, PresetElement, "DeleteTempFolderOnExit", CStr(chkDeleteTempFolder.Checked))
        XML_AppendChildElement(ParentDoc, PresetElement, "DeleteFFIndexFiles", CStr(chkDeleteFFIndexFiles.Checked))
        XML_AppendChildElement(ParentDoc, PresetElement, "MKVMergeNoCompression", CStr(chkMKVMergeNoCompression.Checked))
        XML_AppendChildElement(ParentDoc, PresetElement, "ShowAllCodecs", CStr(chkShowAllCodecs.Checked))
        XML_AppendChildElement(ParentDoc, PresetElement, "SelectDefaultCodecs", CStr(chkSelectDefaultCodecs.Checked))
        XML_AppendChildElement(ParentDoc, PresetElement, "ThreadsX264", numThreadsX264.Value.ToString)
        XML_AppendChildElement(ParentDoc, PresetElement, "ThreadsXvid", numThreadsXvid.Value.ToString)
        ' Each watch folder becomes its own WatchFolder element, in list order.
        For Each item As ListViewItem In lvWatchFolders.Items
            XML_AppendChildElement(ParentDoc, PresetElement, "WatchFolder", item.Text)
        Next
        Return PresetElement
    End Function

    Public Sub LoadPreset_XMLElement(ByVal root As XmlElement)
        XML_LoadOption(root, "TempFolder", txtTempFolder)
        XML_LoadOption(root, "DeleteTempFolderOnExit", chkDeleteTempFolder)
        XML_LoadOption(root, "DeleteFFIndexFiles", chkDeleteFFIndexFiles)
        XML_LoadOption(root, "MKVMergeNoCompression", chkMKVMergeNoCompression)
        XML_LoadOption(root, "ShowAllCodecs", chkShowAllCodecs)
        XML_LoadOption(root, "SelectDefaultCodecs", chkSelectDefaultCodecs)
        XML_LoadOption(root, "ThreadsX264", numThreadsX264)
        XML_LoadOption(root, "ThreadsXvid", numThreadsXvid)
        ' Cleared first, so a preset without WatchFolder elements leaves the list empty.
        lvWatchFolders.Items.Clear()
        ' Only direct WatchFolder children of the root are read.
        For Each node As XmlNode In root.SelectNodes("WatchFolder")
            lvWatchFolders.Items.Add(node.InnerText)
        Next
    End Sub

    ''' <summary>
    ''' A missing or unreadable Config.xml leaves the defaults. The temp folder is applied through
    ''' TempFolder, which falls back to the default folder when the saved one cannot be created.
    ''' </summary>
    Public Sub LoadConfigFile()
        If My.Computer.FileSystem.FileExists(file_config_xml) Then
            Try
                Dim xDoc As New XmlDocument
                xDoc.Load(file_config_xml)
                LoadPreset_XMLElement(xDoc.DocumentElement)
            Catch ex As Exception
                MsgBox("The preferences could not be loaded: " & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
        ' Runs whether or not the file was read, so the text box value, loaded or default, always
        ' reaches TempFolder.
        TempFolder = txtTempFolder.Text
    End Sub

    Public Sub SaveConfigFile()
        Dim xDoc As New XmlDocument
        ' The declaration goes in before the root element, as XML requires.
        xDoc.AppendChild(xDoc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        xDoc.AppendChild(GetPreset_XMLElement(xDoc))
        ' Overwrites the file with the current controls.
        xDoc.Save(file_config_xml)
    End Sub

    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Only OK applies a changed temp folder; Cancel restores the text box without touching
        ' TempFolder.
        TempFolder = txtTempFolder.Text
        SaveConfigFile()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Puts every control back to its state at load, including the watch folder list.
        LoadPreset_XMLElement(CancelBackup)
        Me.Close()
    End Sub

    Private Sub cmdBrowseTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseTemp.Click
        ' The dialog starts at the current folder, and cancelling it leaves the text unchanged.
        dlgFolder.SelectedPath = txtTempFolder.Text
        If dlgFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then txtTempFolder.Text = dlgFolder.SelectedPath
    End Sub

    Private Sub cmdAddWatchFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddWatchFolder.Click
        If dlgFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The exact, case-sensitive comparison skips a folder already listed with the same
            ' text.
            If Not lvWatchFolders.Items.Cast(Of ListViewItem).Any(Function(i) i.Text = dlgFolder.SelectedPath) Then lvWatchFolders.Items.Add(dlgFolder.SelectedPath)
        End If
    End Sub

    Private Sub cmdRemoveWatchFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveWatchFolder.Click
        For Each item As ListViewItem In lvWatchFolders.SelectedItems
            item.Remove()
        Next
    End Sub

End Class
