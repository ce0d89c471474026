Imports System.Xml

''' <summary>
''' Settings form for the LAME MP3 encoder with three modes: quality, constant bitrate and average
''' bitrate. The last two share the bitrate slider and are told apart by chkCBR. Three builders turn
''' the same controls into options for ffmpeg, mencoder and lame.exe. Each tests quality first, then
''' CBR, and falls back to average bitrate. Settings round-trip through a Preset-Codec-Audio
''' element, and the snapshot taken at Load is reloaded on Cancel.
''' </summary>
Public Class frmLibmp3lame

    Private CancelBackup As XmlElement

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        UpdateControls()
    End Sub

    ''' <summary>
    ''' Every encoder (lame, ffmpeg, mencoder) takes all three modes, so only the controls are
    ''' brought in line with the selected mode.
    ''' </summary>
    Public Sub EncoderChanged()
        UpdateControls()
    End Sub

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("libmp3lame"))
    End Sub

    ''' <summary>
    ''' Options for ffmpeg, after "-acodec libmp3lame", e.g. " -b:a 128k".
    ''' </summary>
    Public Function FFmpegOptions() As String
        ' Quality mode is tested first, so chkCBR is ignored while quality is selected.
        If optQuality.Checked Then Return " -q:a " & trbQuality.Value
        If chkCBR.Checked Then Return " -b:a " & trbBitrate.Value & "k"
        ' Average bitrate reuses the CBR bitrate option and adds -abr 1, e.g. 128 gives " -b:a
        ' 128k -abr 1".
        Return " -b:a " & trbBitrate.Value & "k -abr 1"
    End Function

    ''' <summary>
    ''' Options for mencoder, after "-oac mp3lame", e.g. " -lameopts cbr:br=128".
    ''' </summary>
    Public Function MEncOptions() As String
        ' Quality mode always asks for vbr=2, with the slider as q.
        If optQuality.Checked Then Return " -lameopts vbr=2:q=" & trbQuality.Value
        If chkCBR.Checked Then Return " -lameopts cbr:br=" & trbBitrate.Value
        Return " -lameopts abr:br=" & trbBitrate.Value
    End Function

    ''' <summary>
    ''' Options for lame.exe, e.g. " -V 4" or " -b 128 --cbr".
    ''' </summary>
    Public Function LAMEOptions() As String
        If optQuality.Checked Then Return " -V " & trbQuality.Value
        If chkCBR.Checked Then Return " -b " & trbBitrate.Value & " --cbr"
        ' Average bitrate gives only --abr with the slider value, e.g. " --abr 160".
        Return " --abr " & trbBitrate.Value
    End Function

    Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Audio")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "libmp3lame")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        ' Unlike the other audio forms, the mode is decided from optQuality, so any state that is
        ' not quality is saved as bitrate.
        XML_AppendChildElement(ParentDoc, XMLElem, "Mode", If(optQuality.Checked, "quality", "bitrate"))
        XML_AppendChildElement(ParentDoc, XMLElem, "Quality", CStr(trbQuality.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", CStr(trbBitrate.Value))
        ' CBR is saved as Boolean text, True or False.
        XML_AppendChildElement(ParentDoc, XMLElem, "CBR", CStr(chkCBR.Checked))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        If root.GetAttribute("Version") <> "1.0" Then
            MsgLog &= "Unknown version of the LAME preset!" & vbNewLine
            Return False
        End If
        ' A missing Mode gives quality; any text other than quality gives bitrate mode.
        optQuality.Checked = (XML_GetChildValue(root, "Mode", "quality") = "quality")
        optBitrate.Checked = Not optQuality.Checked
        XML_LoadOption(root, "Quality", trbQuality)
        XML_LoadOption(root, "Bitrate", trbBitrate)
        XML_LoadOption(root, "CBR", chkCBR)
        Return True
    End Function

    Private Sub UpdateControls() Handles optQuality.CheckedChanged, trbQuality.ValueChanged, trbBitrate.ValueChanged
        trbQuality.Enabled = optQuality.Checked
        trbBitrate.Enabled = Not optQuality.Checked
        ' chkCBR only chooses between the two bitrate modes, so it is locked together with the
        ' bitrate slider.
        chkCBR.Enabled = Not optQuality.Checked
        lblQuality.Text = "Quality: " & trbQuality.Value & " (0 = best)"
        lblBitrate.Text = "Bitrate: " & trbBitrate.Value & " kbit/s"
    End Sub

    Private Sub frmLibmp3lame_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
