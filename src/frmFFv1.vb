Imports System.Xml

''' <summary>
''' Holds the FFV1 settings for ffmpeg: the entropy coder, mapped from the combo index to its ffmpeg
''' name, and the context model as the index itself. Presets store both as indexes. A snapshot taken
''' each time the form is shown is reloaded on Cancel.
''' </summary>
Public Class frmFFv1

    Private CancelBackup As XmlElement

    Public Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Public Function getFFmpegOptions() As String
        Dim s As String = ""
        ' Index 0, 1 or 2 gives "rice", "range_def" or "range_tab"; any other index, including -1,
        ' throws.
        s &= " -coder " & {"rice", "range_def", "range_tab"}(cmbCoder.SelectedIndex)
        ' The context option is the combo position itself, e.g. the second entry gives " -context
        ' 1".
        s &= " -context " & cmbContext.SelectedIndex.ToString
        Return s
    End Function

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Video")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "ffv1")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "Coder", CStr(cmbCoder.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "Context", CStr(cmbContext.SelectedIndex))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        Try
            ' A missing Version attribute throws and is logged; other versions return False.
            Select Case root.Attributes("Version").Value
                Case "1.0"
                    XML_LoadOption(root, "Coder", cmbCoder, 0, False)
                    XML_LoadOption(root, "Context", cmbContext, 0, False)
                    Return True
            End Select
        Catch ex As Exception
            MsgLog &= ex.StackTrace & vbCrLf
        End Try
        Return False
    End Function

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("ffv1"))
    End Sub

    Private Sub frmFFv1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Taken each time the form is shown, so Cancel undoes only this visit's edits.
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
