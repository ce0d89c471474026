Imports System.Xml

''' <summary>
''' Holds the AMR audio codec settings for ffmpeg: the encoder (narrow- or wideband) and a bitrate
''' taken from that encoder's own list. Changing the encoder swaps the bitrate list unless it
''' already matches. Settings serialize to a "Preset-Codec-Audio" element marked "amr". A snapshot
''' taken on Load is reloaded on Cancel.
''' </summary>
Public Class frmAMR

    ''' <summary>
    ''' Taken in frmAMR_Load; cmdCancel_Click reloads it.
    ''' </summary>
    Private CancelBackup As XmlElement

    ''' <summary>
    ''' Allowed bitrates in bit/s for each encoder. The two lists differ in length (8 and 9) and in
    ''' their first entry, which cmbCodec_SelectedIndexChanged relies on.
    ''' </summary>
    Private ReadOnly NBBitrates() As String = {"4750", "5150", "5900", "6700", "7400", "7950", "10200", "12200"}
    Private ReadOnly WBBitrates() As String = {"6600", "8850", "12650", "14250", "15850", "18250", "19850", "23050", "23850"}

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("amr"))
    End Sub

    ''' <summary>
    ''' The ffmpeg encoder: "libopencore_amrnb" (AMR-NB) or "libvo_amrwbenc" (AMR-WB).
    ''' </summary>
    Public Property CodecName() As String
        Get
            Return cmbCodec.Text
        End Get
        Set(ByVal value As String)
            cmbCodec.SelectedItem = value
        End Set
    End Property

    ''' <summary>
    ''' The bitrate in bit/s, e.g. "12200". A rate that the codec does not have is ignored.
    ''' </summary>
    Public Property Bitrate() As String
        Get
            Return cmbBitrate.Text
        End Get
        Set(ByVal value As String)
            If cmbBitrate.Items.Contains(value) Then cmbBitrate.SelectedItem = value
        End Set
    End Property

    ''' <summary>
    ''' Options for ffmpeg, after "-acodec", e.g. " -b:a 12200".
    ''' </summary>
    Public Function FFmpegOptions() As String
        Return " -b:a " & Bitrate
    End Function

    Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Audio")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "amr")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "CodecName", CodecName)
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", Bitrate)
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        ' Any version other than "1.0" is rejected before a control is touched.
        If root.GetAttribute("Version") <> "1.0" Then
            MsgLog &= "Unknown version of the AMR preset!" & vbNewLine
            Return False
        End If
        ' The codec is set before the bitrate because the Bitrate setter accepts only rates
        ' already in the list, which the codec's selection handler fills.
        CodecName = XML_GetChildValue(root, "CodecName", CodecName)
        Bitrate = XML_GetChildValue(root, "Bitrate", Bitrate)
        Return True
    End Function

    Private Sub cmbCodec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCodec.SelectedIndexChanged
        ' Example: choosing libvo_amrwbenc loads the nine wideband rates and selects "23850", the
        ' last one.
        Dim rates() As String = If(CodecName = "libvo_amrwbenc", WBBitrates, NBBitrates)
        ' If the list already holds this codec's rates, it and the chosen rate are kept.
        If cmbBitrate.Items.Count = rates.Length AndAlso cmbBitrate.Items.Contains(rates(0)) Then Exit Sub
        cmbBitrate.Items.Clear()
        cmbBitrate.Items.AddRange(rates)
        cmbBitrate.SelectedIndex = rates.Length - 1
    End Sub

    Private Sub frmAMR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs when the form is first shown, so the snapshot holds the settings of that
        ' moment.
        CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
