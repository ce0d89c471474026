Imports System.Xml

''' <summary>
''' Holds the Dirac settings for ffmpeg: the encoder name, a bitrate in kbit/s and, for the vc2
''' encoder only, a wavelet type. The enabled state of the wavelet combo follows the same vc2 test
''' used when building options. Presets store the encoder and wavelet as combo indexes and the
''' bitrate as its value. A snapshot taken each time the form is shown is reloaded on Cancel.
''' </summary>
Public Class frmDirac

    Private CancelBackup As XmlElement

    Public Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    ''' <summary>
    ''' The ffmpeg encoder that writes Dirac: the native vc2 or libschroedinger.
    ''' </summary>
    Public Function GetCodecName() As String
        Return cmbEncoder.Text
    End Function

    Public Function getFFmpegOptions() As String
        Dim s As String = ""
        ' Example: 5000 gives " -b:v 5000k".
        s &= " -b:v " & numBitrate.Value.ToString & "k"
        ' The wavelet switch is added only when the encoder text is exactly "vc2".
        If GetCodecName() = "vc2" Then s &= " -wavelet_type " & cmbWavelet.Text
        Return s
    End Function

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Video")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "dirac")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "Encoder", CStr(cmbEncoder.SelectedIndex))
        ' Unlike the two combos, the bitrate is stored as its number rather than an index.
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", CStr(numBitrate.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "Wavelet", CStr(cmbWavelet.SelectedIndex))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        Try
            ' A missing Version attribute throws and is logged; other versions return False.
            Select Case root.Attributes("Version").Value
                Case "1.0"
                    XML_LoadOption(root, "Encoder", cmbEncoder, 0, False)
                    XML_LoadOption(root, "Bitrate", numBitrate, 0)
                    XML_LoadOption(root, "Wavelet", cmbWavelet, 0, False)
                    Return True
            End Select
        Catch ex As Exception
            MsgLog &= ex.StackTrace & vbCrLf
        End Try
        Return False
    End Function

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("dirac"))
    End Sub

    Private Sub cmbEncoder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEncoder.SelectedIndexChanged
        ' Matches getFFmpegOptions, which uses the wavelet only for vc2.
        cmbWavelet.Enabled = GetCodecName() = "vc2"
    End Sub

    Private Sub frmDirac_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
