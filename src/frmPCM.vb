Imports System.Xml

''' <summary>
''' Keeps one ffmpeg PCM or ADPCM codec name as an audio preset. The two option buttons choose which
''' of the two codec lists fills cmbCodec. CodecName is what gets written to the XML preset and read
''' back from it.
''' </summary>
Public Class frmPCM

    ''' <summary>
    ''' A snapshot of the preset taken in Load. Cancel loads it back, so the settings return to how
    ''' they were when the form first loaded.
    ''' </summary>
    Private CancelBackup As XmlElement

    ''' <summary>
    ''' Shown while PCM is chosen. After every switch of the option buttons, the first entry of the
    ''' list becomes the selection.
    ''' </summary>
    Private ReadOnly PCMCodecs() As String = {"pcm_s16le", "pcm_s16be", "pcm_s24le", "pcm_s24be", "pcm_s32le", "pcm_s32be", "pcm_f32le", "pcm_f32be", "pcm_u8", "pcm_s8", "pcm_alaw", "pcm_mulaw"}
    Private ReadOnly ADPCMCodecs() As String = {"adpcm_ima_wav", "adpcm_ms", "adpcm_yamaha", "adpcm_swf", "adpcm_g722", "adpcm_g726"}

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("pcm"))
    End Sub

    ''' <summary>
    ''' The ffmpeg codec name, e.g. "pcm_s16le" or "adpcm_yamaha". A name that is not listed is
    ''' added to the list.
    ''' </summary>
    Public Property CodecName() As String
        Get
            Return cmbCodec.Text
        End Get
        Set(ByVal value As String)
            ' Checking optADPCM raises the handler below, which refills cmbCodec and selects index
            ' 0. This is why the name is added and selected only after the option is set.
            If value.StartsWith("adpcm") Then optADPCM.Checked = True Else optPCM.Checked = True
            ' A name from a preset that is in neither array still becomes a selectable entry,
            ' instead of being lost.
            If Not cmbCodec.Items.Contains(value) Then cmbCodec.Items.Add(value)
            cmbCodec.SelectedItem = value
        End Set
    End Property

    Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Audio")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "pcm")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "CodecName", CodecName)
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        ' Only version 1.0 is read. A missing attribute also fails this test, and the controls are
        ' left as they were.
        If root.GetAttribute("Version") <> "1.0" Then
            MsgLog &= "Unknown version of the PCM preset!" & vbNewLine
            Return False
        End If
        ' An absent or empty CodecName tag keeps the current selection.
        If XML_NonEmptyTagExists(root, "CodecName") Then CodecName = XML_GetChildValue(root, "CodecName", "")
        Return True
    End Function

    Private Sub optADPCM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optADPCM.CheckedChanged
        cmbCodec.Items.Clear()
        cmbCodec.Items.AddRange(If(optADPCM.Checked, ADPCMCodecs, PCMCodecs))
        cmbCodec.SelectedIndex = 0
    End Sub

    Private Sub frmPCM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The snapshot carries Version 1.0, so it always passes the version check.
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
