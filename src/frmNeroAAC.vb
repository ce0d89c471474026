Imports System.Xml

Public Class frmNeroAAC

    ''' <summary>
    ''' Snapshot taken at each load; Cancel reloads it.
    ''' </summary>
    Private CancelBackup As XmlElement

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        UpdateControls()
    End Sub

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("nero_aac"))
    End Sub

    ''' <summary>
    ''' Options for neroAacEnc, e.g. " -q 0.50" or " -br 128000 -he". The encoder takes bitrates
    ''' in bit/s.
    ''' </summary>
    Public Function NeroAACOptions() As String
        Dim s As String
        If optABR.Checked Then
            ' The control holds kbit/s and is multiplied by 1000; for example, 128 gives " -br
            ' 128000".
            s = " -br " & CInt(numBitrate.Value * 1000)
        ElseIf optCBR.Checked Then
            s = " -cbr " & CInt(numBitrate.Value * 1000)
        Else
            ' Always two decimals with a dot whatever the culture; for example, 0.5 gives " -q
            ' 0.50".
            s = " -q " & numQuality.Value.ToString("0.00", CULTURE_EN_US)
        End If
        ' Any profile other than "auto" becomes a flag as typed; "he" gives " -he".
        If cmbProfile.Text <> "auto" Then s &= " -" & cmbProfile.Text
        Return s
    End Function

    Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Audio")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "nero_aac")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        ' LoadPreset_XMLElement maps "abr" and "cbr" back and reads any other or missing value as
        ' quality.
        XML_AppendChildElement(ParentDoc, XMLElem, "Mode", If(optABR.Checked, "abr", If(optCBR.Checked, "cbr", "quality")))
        XML_AppendChildElement(ParentDoc, XMLElem, "Quality", numQuality.Value.ToString(CULTURE_EN_US))
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", numBitrate.Value.ToString(CULTURE_EN_US))
        XML_AppendChildElement(ParentDoc, XMLElem, "Profile", cmbProfile.Text)
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        ' Any version other than exactly "1.0" leaves the controls unchanged, adds a line to
        ' MsgLog and returns False.
        If root.GetAttribute("Version") <> "1.0" Then
            MsgLog &= "Unknown version of the Nero AAC preset!" & vbNewLine
            Return False
        End If
        Select Case XML_GetChildValue(root, "Mode", "quality")
            Case "abr" : optABR.Checked = True
            Case "cbr" : optCBR.Checked = True
            Case Else : optQuality.Checked = True
        End Select
        XML_LoadOption(root, "Quality", numQuality)
        XML_LoadOption(root, "Bitrate", numBitrate)
        XML_LoadOption(root, "Profile", cmbProfile)
        Return True
    End Function

    ''' <summary>
    ''' Only optQuality's change is handled; checking it enables the quality box, and either bitrate
    ''' mode enables the bitrate box instead.
    ''' </summary>
    Private Sub UpdateControls() Handles optQuality.CheckedChanged
        numQuality.Enabled = optQuality.Checked
        numBitrate.Enabled = Not optQuality.Checked
    End Sub

    Private Sub frmNeroAAC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The new XmlDocument only serves to create the element.
        CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
