Imports System.Xml

Public Class frmVFW

    ''' <summary>
    ''' A snapshot taken whenever the form becomes visible. Cancel loads it back into the combo.
    ''' </summary>
    Private CancelBackup As XmlElement

    Public Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Private ReadOnly Property Passes() As Integer
        Get
            ' The combo index is zero-based, so the first item means one pass and no selection
            ' gives 0.
            Return cmbPasses.SelectedIndex + 1
        End Get
    End Property

    ''' <summary>
    ''' avs2avi runs the chosen number of passes with the codec settings that the Configure button
    ''' saved for that count; without saved settings avs2avi asks for the codec itself.
    ''' </summary>
    Public Function AVS2AVIOptions() As String
        Dim s As String = ""
        ' The file is named after the pass count, e.g. 2.conf. The -l option is added only if that
        ' file exists.
        Dim ConfigFile As String = IO.Path.Combine(folder_presets_codec_vfw, Passes.ToString & ".conf")
        s &= " -P " & Passes.ToString
        If My.Computer.FileSystem.FileExists(ConfigFile) Then s &= " -l """ & ConfigFile & """"
        Return s
    End Function

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Video")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "vfw")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        ' Stores the combo index, not the pass count, so 1 means two passes.
        XML_AppendChildElement(ParentDoc, XMLElem, "Passes", CStr(cmbPasses.SelectedIndex))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        Try
            ' Only version 1.0 loads, and any other value returns False. A missing Version
            ' attribute throws, is logged with its stack trace and also returns False.
            Select Case root.Attributes("Version").Value
                Case "1.0"
                    XML_LoadOption(root, "Passes", cmbPasses, 0, False)
                    Return True
            End Select
        Catch ex As Exception
            MsgLog &= ex.StackTrace & vbCrLf
        End Try
        Return False
    End Function

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("vfw"))
    End Sub

    Private Sub cmdConfigure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConfigure.Click
        ' Hands the current pass count to Avs2AviEnc.SaveCodecConfig, the same count
        ' AVS2AVIOptions uses to pick the file.
        Avs2AviEnc.SaveCodecConfig(Passes)
    End Sub

    Private Sub frmVFW_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
