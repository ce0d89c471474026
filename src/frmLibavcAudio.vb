Imports System.Xml

Public Class frmLibavcAudio

    Private CancelBackup As XmlElement

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    ''' <summary>
    ''' g726 takes 16 to 40 kbit/s, and the GSM codecs have a fixed bitrate.
    ''' </summary>
    Public Sub CodecChanged()
        ' The GSM codecs disable the spinner, which makes both option functions return an empty
        ' string.
        Select Case SelectedAudioCodec
            Case "libgsm", "libgsm_ms"
                numBitrate.Enabled = False
            Case "g726"
                numBitrate.Enabled = True
                ' Minimum is raised before Maximum is lowered. NumericUpDown pulls the current
                ' value into the new 16 to 40 range, so 128 becomes 40.
                numBitrate.Minimum = 16
                numBitrate.Maximum = 40
            Case Else
                numBitrate.Enabled = True
                ' Maximum goes up before Minimum comes down. A value clamped to 40 for g726 stays
                ' 40 after switching to another codec.
                numBitrate.Maximum = 640
                numBitrate.Minimum = 8
        End Select
    End Sub

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("libavcodec_audio"))
    End Sub

    ''' <summary>
    ''' Options for ffmpeg, after "-acodec", e.g. " -b:a 128k".
    ''' </summary>
    Public Function FFmpegOptions() As String
        If Not numBitrate.Enabled Then Return ""
        Return " -b:a " & numBitrate.Value.ToString("0", CULTURE_EN_US) & "k"
    End Function

    ''' <summary>
    ''' The audio part of mencoder's -lavcopts, after ":acodec=...", e.g. ":abitrate=128".
    ''' </summary>
    Public Function MEncoderOptions() As String
        If Not numBitrate.Enabled Then Return ""
        Return ":abitrate=" & numBitrate.Value.ToString("0", CULTURE_EN_US)
    End Function

    Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Audio")
        ' The preset is stored under the codec name "libavcodec" inside a Preset-Codec-Audio
        ' element, with Bitrate formatted under CULTURE_EN_US.
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "libavcodec")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", numBitrate.Value.ToString(CULTURE_EN_US))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        ' GetAttribute yields an empty string for a missing Version, so that case is logged as an
        ' unknown version instead of throwing.
        If root.GetAttribute("Version") <> "1.0" Then
            MsgLog &= "Unknown version of the libavcodec audio preset!" & vbNewLine
            Return False
        End If
        ' Only the bitrate is loaded. The spinner's enabled state and range come from
        ' CodecChanged, not from the preset.
        XML_LoadOption(root, "Bitrate", numBitrate)
        Return True
    End Function

    Private Sub frmLibavcAudio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load fires only before the first showing, so Cancel returns to the settings of that
        ' moment even after later openings.
        CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
