Imports System.Xml

''' <summary>
''' Settings form for the Vorbis encoder that holds a quality or a bitrate in two numeric boxes and
''' writes them as options for oggenc or for ffmpeg2theora's audio. Numbers are formatted with the
''' en-US culture throughout, so the decimal separator is a period in both options and presets.
''' Presets round-trip through a Preset-Codec-Audio element, and the snapshot made at Load is
''' reloaded on Cancel.
''' </summary>
Public Class frmLibvorbis

    Private CancelBackup As XmlElement

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        UpdateControls()
    End Sub

    ''' <summary>
    ''' oggenc and ffmpeg2theora take the same settings, so only the controls are brought in line
    ''' with the selected mode.
    ''' </summary>
    Public Sub EncoderChanged()
        UpdateControls()
    End Sub

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("libvorbis"))
    End Sub

    ''' <summary>
    ''' Options for oggenc, e.g. " --quality 5.0" or " --bitrate 128".
    ''' </summary>
    Public Function OggEncOptions() As String
        ' The bitrate is rounded to a whole number, e.g. 128.6 becomes 129.
        If optBitrate.Checked Then Return " --bitrate " & numBitrate.Value.ToString("0", CULTURE_EN_US)
        ' The quality keeps one decimal, e.g. 5 becomes 5.0 and 4.27 becomes 4.3.
        Return " --quality " & numQuality.Value.ToString("0.0", CULTURE_EN_US)
    End Function

    ''' <summary>
    ''' Audio options for ffmpeg2theora, e.g. " --audioquality 5.0" or " --audiobitrate 128".
    ''' </summary>
    Public Function FF2TheoraOptions() As String
        If optBitrate.Checked Then Return " --audiobitrate " & numBitrate.Value.ToString("0", CULTURE_EN_US)
        Return " --audioquality " & numQuality.Value.ToString("0.0", CULTURE_EN_US)
    End Function

    Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Audio")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "libvorbis")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "Mode", If(optBitrate.Checked, "bitrate", "quality"))
        ' No format is given, so every decimal the box holds is stored, not only the one shown in
        ' the options.
        XML_AppendChildElement(ParentDoc, XMLElem, "Quality", numQuality.Value.ToString(CULTURE_EN_US))
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", numBitrate.Value.ToString(CULTURE_EN_US))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        If root.GetAttribute("Version") <> "1.0" Then
            MsgLog &= "Unknown version of the Vorbis preset!" & vbNewLine
            Return False
        End If
        ' A missing Mode gives quality; only the exact text bitrate chooses bitrate.
        optBitrate.Checked = (XML_GetChildValue(root, "Mode", "quality") = "bitrate")
        optQuality.Checked = Not optBitrate.Checked
        XML_LoadOption(root, "Quality", numQuality)
        XML_LoadOption(root, "Bitrate", numBitrate)
        Return True
    End Function

    ''' <summary>
    ''' Only the enabled state changes; the numeric boxes show their own values, so no label needs
    ''' updating.
    ''' </summary>
    Private Sub UpdateControls() Handles optBitrate.CheckedChanged
        numQuality.Enabled = Not optBitrate.Checked
        numBitrate.Enabled = optBitrate.Checked
    End Sub

    Private Sub frmLibvorbis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
