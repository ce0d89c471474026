Imports System.Xml

Public Class frmSubEmbed

    Private CancelBackup As XmlElement

    Public Sub Initialize()
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        ' A new form starts with utf-8 and no language, even before any preset is loaded.
        LoadSafeDefaults()
    End Sub

    Public Sub LoadSafeDefaults()
        cmbEncoding.SelectedItem = "utf-8"
        txtLanguage.Text = ""
    End Sub

    ''' <summary>
    ''' ffmpeg2theora options that add the job's SRT file as a subtitle track.
    ''' </summary>
    Public Function getEmbeddingOptions(ByRef j As Job) As String
        ' A job without an SRT file adds nothing to the command line.
        If j.SubtitleFileSRT = "" Then Return ""
        ' The path is quoted so that spaces in it survive. The encoding combo's text is passed
        ' unchecked.
        Dim s As String = " --subtitles """ & j.SubtitleFileSRT & """"
        s &= " --subtitles-encoding " & cmbEncoding.Text
        ' A blank language is left out, so the option appears only with a trimmed, non-empty
        ' value.
        If txtLanguage.Text.Trim <> "" Then s &= " --subtitles-language " & txtLanguage.Text.Trim
        Return s
    End Function

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Subtitles")
        XML_AppendAttribute(ParentDoc, XMLElem, "Mode", "embed")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "Encoding", cmbEncoding.Text)
        XML_AppendChildElement(ParentDoc, XMLElem, "Language", txtLanguage.Text)
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        ' No version is checked. Any element with these tags is loaded.
        XML_LoadOption(root, "Encoding", cmbEncoding, 0, True)
        XML_LoadOption(root, "Language", txtLanguage)
        Return True
    End Function

    Private Sub frmSubEmbed_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ' Cancel restores the snapshot from this showing, then closes; OK closes and keeps the
        ' edits.
        LoadPreset_XMLElement(CancelBackup)
        Me.Close()
    End Sub

End Class
