Imports System.Xml

Public Class frmWavPack

    ''' <summary>
    ''' Taken in the form's Load event, which runs when the form is first shown. Cancel loads it
    ''' back.
    ''' </summary>
    Private CancelBackup As XmlElement

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("wv"))
    End Sub

    ''' <summary>
    ''' Options for wavpack.exe, e.g. " -h -x3". Normal compression takes no switch.
    ''' </summary>
    Public Function WavPackOptions() As String
        Dim s As String = ""
        ' Any other text, including normal, adds no compression switch.
        Select Case cmbCompression.Text
            Case "fast" : s &= " -f"
            Case "high" : s &= " -h"
            Case "very high" : s &= " -hh"
        End Select
        ' Extra 0 adds nothing. The value is formatted without decimals, so a fractional value is
        ' rounded.
        If numExtra.Value > 0 Then s &= " -x" & numExtra.Value.ToString("0", CULTURE_EN_US)
        Return s
    End Function

    Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Audio")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "wv")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "Compression", cmbCompression.Text)
        XML_AppendChildElement(ParentDoc, XMLElem, "Extra", numExtra.Value.ToString(CULTURE_EN_US))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        ' A missing Version attribute fails this check too, so nothing is loaded unless the
        ' version is 1.0.
        If root.GetAttribute("Version") <> "1.0" Then
            MsgLog &= "Unknown version of the WavPack preset!" & vbNewLine
            Return False
        End If
        ' No Try surrounds these calls, so an exception from XML_LoadOption reaches the caller.
        XML_LoadOption(root, "Compression", cmbCompression)
        XML_LoadOption(root, "Extra", numExtra)
        Return True
    End Function

    Private Sub frmWavPack_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
