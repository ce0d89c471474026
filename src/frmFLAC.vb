Imports System.Xml

Public Class frmFLAC

    Private CancelBackup As XmlElement

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("flac"))
    End Sub

    ''' <summary>
    ''' Options for flac.exe, the compression level, e.g. " -5".
    ''' </summary>
    Public Function FLACOptions() As String
        ' The spinner is formatted with no decimals under CULTURE_EN_US, so a level of 8 gives "
        ' -8".
        Return " -" & numCompression.Value.ToString("0", CULTURE_EN_US)
    End Function

    Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Audio")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "flac")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        ' Written with CULTURE_EN_US, so the stored number does not depend on the thread's
        ' culture.
        XML_AppendChildElement(ParentDoc, XMLElem, "Compression", numCompression.Value.ToString(CULTURE_EN_US))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        ' GetAttribute returns an empty string when the attribute is missing, so a preset without
        ' Version is reported as unknown instead of throwing.
        If root.GetAttribute("Version") <> "1.0" Then
            MsgLog &= "Unknown version of the FLAC preset!" & vbNewLine
            Return False
        End If
        XML_LoadOption(root, "Compression", numCompression)
        Return True
    End Function

    Private Sub frmFLAC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs only before the form's first showing, so the Cancel snapshot reflects the
        ' settings at that point, not at later openings.
        CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
