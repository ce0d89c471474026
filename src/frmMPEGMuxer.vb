Imports System.Xml

''' <summary>
''' Lets the user pick the MPEG muxer output format and undo changes with Cancel. Each time the form
''' becomes visible it snapshots the current format as a Preset-Muxer element; Cancel reloads that
''' snapshot before closing, while OK keeps the edits.
''' </summary>
Public Class frmMPEGMuxer

    Private CancelBackup As XmlElement

    Public Sub Initialize()
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        cmbFormat.SelectedItem = "mpeg2"
    End Sub

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("menc_mpeg_muxer"))
    End Sub

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Muxer")
        XML_AppendAttribute(ParentDoc, XMLElem, "Muxer", "mpeg_menc")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "Format", cmbFormat.Text)
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        XML_LoadOption(root, "Format", cmbFormat, 0, True)
        Return True
    End Function

    Private Sub frmMPEGMuxer_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        ' The snapshot lives in a throwaway XmlDocument; it is only read back through
        ' LoadPreset_XMLElement, never appended, so no shared document is needed.
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ' Restores the format captured when the form was last shown.
        LoadPreset_XMLElement(CancelBackup)
        Me.Close()
    End Sub

End Class
