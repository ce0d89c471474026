Imports System.Xml

Public Class frmSubRender

    Private CancelBackup As XmlElement

    Public Sub Initialize()
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        LoadSafeDefaults()
    End Sub

    Public Sub LoadSafeDefaults()
        ' The defaults give " -subcp utf-8 -subfont-text-scale 5 -subpos 95".
        cmbEncoding.SelectedItem = "utf-8"
        numTextScale.Value = 5
        numPosition.Value = 95
    End Sub

    ''' <summary>
    ''' mencoder options that draw the job's SRT file into the picture.
    ''' </summary>
    Public Function getRenderingOptions(ByRef j As Job) As String
        ' Without an SRT file the options are empty, and nothing is drawn.
        If j.SubtitleFileSRT = "" Then Return ""
        ' The path is quoted so that spaces in it survive.
        Dim s As String = " -sub """ & j.SubtitleFileSRT & """"
        s &= " -subcp " & cmbEncoding.Text
        s &= " -subfont-text-scale " & numTextScale.Value.ToString
        ' The position is the control's value as is, for example 95 with the defaults.
        s &= " -subpos " & numPosition.Value.ToString
        Return s
    End Function

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Subtitles")
        XML_AppendAttribute(ParentDoc, XMLElem, "Mode", "render")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "Encoding", cmbEncoding.Text)
        XML_AppendChildElement(ParentDoc, XMLElem, "TextScale", numTextScale.Value.ToString)
        XML_AppendChildElement(ParentDoc, XMLElem, "Position", numPosition.Value.ToString)
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        ' There is no version check. Tags missing from the element are handled by XML_LoadOption
        ' for each control.
        XML_LoadOption(root, "Encoding", cmbEncoding, 0, True)
        XML_LoadOption(root, "TextScale", numTextScale)
        XML_LoadOption(root, "Position", numPosition)
        Return True
    End Function

    Private Sub frmSubRender_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        ' Taken on each showing, so Cancel undoes only the edits of this showing.
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ' The restored values stay in the controls after the window closes.
        LoadPreset_XMLElement(CancelBackup)
        Me.Close()
    End Sub

End Class
