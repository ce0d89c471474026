Imports System.Xml

''' <summary>
''' Keeps the named Avisynth filters in a list view: each item's Tag is an AvisynthFilter holding
''' the script, and the check mark enables it. The list is loaded at start from the user's file, or
''' else from the shipped defaults, and written back by SaveMasterList. The whole list serializes as
''' one "Avisynth" element, which serves both for saving and for the Cancel snapshot taken each time
''' the form is shown. The script box edits the single selected filter and writes each change
''' straight into its Tag. frmAF.IsNeroSinkUsed reads the checked items.
''' </summary>
Public Class frmAvisynth

    ''' <summary>
    ''' Snapshot of the whole list taken whenever the form becomes visible.
    ''' </summary>
    Private CancelBackup As XmlElement

    Public Sub Initialize()
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        ' The user's list is read first; the scripts shipped with the program are the fallback.
        For Each file As String In New String() {file_avisynth_xml, file_avs_scripts_default}
            If My.Computer.FileSystem.FileExists(file) Then
                Try
                    Dim xmlDoc As New XmlDocument
                    xmlDoc.Load(file)
                    ' LoadPreset_XMLElement logs its own errors instead of throwing, so a file
                    ' that parses always ends the search. Only a file that fails to parse moves on
                    ' to the next.
                    LoadPreset_XMLElement(xmlDoc.DocumentElement)
                    Exit For
                Catch ex As Exception
                    MsgLog &= ex.Message & vbNewLine
                End Try
            End If
        Next
    End Sub

    Public Sub SaveMasterList()
        Dim xmlDoc As New XmlDocument
        xmlDoc.AppendChild(xmlDoc.CreateXmlDeclaration("1.0", Nothing, Nothing))
        xmlDoc.AppendChild(GetPreset_XMLElement(xmlDoc))
        Try
            ' A failed save is logged and does not interrupt the caller.
            xmlDoc.Save(file_avisynth_xml)
        Catch ex As Exception
            MsgLog &= ex.Message & vbNewLine
        End Try
    End Sub

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("avisynth"))
    End Sub

    ''' <summary>
    ''' Holds every filter of the list with its script; Enabled marks the checked ones.
    ''' </summary>
    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Avisynth")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        For Each item As ListViewItem In lvFilters.Items
            Dim fil As AvisynthFilter = CType(item.Tag, AvisynthFilter)
            Dim filElem As XmlElement = XML_AppendChildElement(ParentDoc, XMLElem, "Filter", fil.Script)
            XML_AppendAttribute(ParentDoc, filElem, "Name", fil.Name)
            ' Stored as "True" or "False", which Boolean.Parse in LoadPreset_XMLElement reads
            ' back.
            XML_AppendAttribute(ParentDoc, filElem, "Enabled", CStr(item.Checked))
        Next
        Return XMLElem
    End Function

    ''' <summary>
    ''' Checks the filters the element enables and unchecks the others. Filters that the list
    ''' does not hold yet are added.
    ''' </summary>
    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        Try
            For Each item As ListViewItem In lvFilters.Items
                ' Filters missing from the element stay in the list but end up unchecked.
                item.Checked = False
            Next
            For Each filElem As XmlElement In root.GetElementsByTagName("Filter")
                Dim name As String = filElem.GetAttribute("Name")
                ' Filters are matched by their item text.
                Dim item As ListViewItem = FindFilter(name)
                If item Is Nothing Then item = AddFilter(name)
                CType(item.Tag, AvisynthFilter).Script = filElem.InnerText
                ' A missing or unreadable Enabled attribute throws. The filters after it are then
                ' skipped and the function returns False.
                item.Checked = Boolean.Parse(filElem.GetAttribute("Enabled"))
            Next
        Catch ex As Exception
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try
        Return True
    End Function

    Private Function FindFilter(ByVal name As String) As ListViewItem
        For Each item As ListViewItem In lvFilters.Items
            ' Exact, case-sensitive match; the first matching item wins.
            If item.Text = name Then Return item
        Next
        Return Nothing
    End Function

    Private Function AddFilter(ByVal name As String) As ListViewItem
        Dim item As ListViewItem = lvFilters.Items.Add(name)
        ' A new filter starts with an empty script.
        item.Tag = New AvisynthFilter(name, "")
        Return item
    End Function

    Private Sub lvFilters_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvFilters.SelectedIndexChanged
        ' The editor works only with exactly one filter selected, and is emptied otherwise.
        txtScript.Enabled = lvFilters.SelectedItems.Count = 1
        If txtScript.Enabled Then txtScript.Text = CType(lvFilters.SelectedItems(0).Tag, AvisynthFilter).Script Else txtScript.Text = ""
    End Sub

    Private Sub txtScript_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtScript.TextChanged
        ' The guard keeps the clearing on deselection from wiping a filter's script.
        If lvFilters.SelectedItems.Count = 1 Then CType(lvFilters.SelectedItems(0).Tag, AvisynthFilter).Script = txtScript.Text
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
        ' An empty name, as the InputBox returns on cancel, adds nothing.
        Dim name As String = InputBox("Name of the new filter:", "Avisynth").Trim
        If name = "" Then Exit Sub
        Dim item As ListViewItem = FindFilter(name)
        ' An existing name is only selected, so names stay unique.
        If item Is Nothing Then item = AddFilter(name)
        item.Selected = True
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRemove.Click
        For Each item As ListViewItem In lvFilters.SelectedItems
            item.Remove()
        Next
    End Sub

    Private Sub frmAvisynth_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ' The list is cleared first so filters added since the snapshot go away; filters removed
        ' since then are added back by the load.
        lvFilters.Items.Clear()
        LoadPreset_XMLElement(CancelBackup)
        Me.Close()
    End Sub

End Class
