Imports System.Xml

Public Class frmLibVpx

    Private CancelBackup As XmlElement

    ''' <summary>
    ''' Options of vpxenc. In two-pass mode both passes share one first-pass statistics file named
    ''' after the job's target.
    ''' </summary>
    Public Function VPXEncOptions(ByRef j As Job, ByVal PassNumber As Integer) As String
        Dim s As String = ""
        ' The codec is fixed at vp8, whatever the preset holds.
        s &= " --codec=vp8"
        ' The deadline combo's text becomes the flag itself, so an item named X yields " --X".
        s &= " --" & cmbDeadline.Text
        s &= " --cpu-used=" & numCpuUsed.Value.ToString
        s &= " --end-usage=" & cmbEndUsage.Text
        s &= " --target-bitrate=" & numBitrate.Value.ToString
        ' The CQ level is written only for the "cq" end usage, matching the handler that enables
        ' numCQLevel only then.
        If cmbEndUsage.Text = "cq" Then s &= " --cq-level=" & numCQLevel.Value.ToString
        s &= " --kf-max-dist=" & numKeyInt.Value.ToString
        If chkTwoPass.Checked Then
            ' Both passes get the same name, the target path plus ".fpf" (e.g. clip.webm.fpf). It
            ' is added to PassLogFiles on every call, so once per pass.
            Dim LogFN As String = j.TargetFile.FullPath & ".fpf"
            j.PassLogFiles.Add(LogFN)
            s &= " --passes=2 --pass=" & PassNumber.ToString & " --fpf=""" & LogFN & """"
        Else
            ' Without two-pass, no statistics file is named or listed.
            s &= " --passes=1"
        End If
        Return s
    End Function

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Video")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "libvpx")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        ' Combo settings are saved by index while VPXEncOptions reads their Text. The item lists
        ' must keep their order for presets to keep meaning the same options.
        XML_AppendChildElement(ParentDoc, XMLElem, "EndUsage", CStr(cmbEndUsage.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "TwoPass", CStr(chkTwoPass.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", CStr(numBitrate.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "CQLevel", CStr(numCQLevel.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "Deadline", CStr(cmbDeadline.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "CpuUsed", CStr(numCpuUsed.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "KeyFrameMax", CStr(numKeyInt.Value))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        Try
            ' A missing Version throws and the Catch logs the stack trace, while an unknown
            ' version returns False silently. Options loaded before an exception keep their new
            ' values.
            Select Case root.Attributes("Version").Value
                Case "1.0"
                    XML_LoadOption(root, "EndUsage", cmbEndUsage, 0, False)
                    XML_LoadOption(root, "TwoPass", chkTwoPass, False)
                    XML_LoadOption(root, "Bitrate", numBitrate, 0)
                    XML_LoadOption(root, "CQLevel", numCQLevel, 0)
                    XML_LoadOption(root, "Deadline", cmbDeadline, 0, False)
                    XML_LoadOption(root, "CpuUsed", numCpuUsed, 0)
                    XML_LoadOption(root, "KeyFrameMax", numKeyInt, 0)
                    Return True
            End Select
        Catch ex As Exception
            MsgLog &= ex.StackTrace & vbCrLf
        End Try
        Return False
    End Function

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("libvpx"))
    End Sub

    Private Sub cmbEndUsage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEndUsage.SelectedIndexChanged
        ' Tied to the combo's text, so the enable state and VPXEncOptions agree on when the CQ
        ' level applies.
        numCQLevel.Enabled = cmbEndUsage.Text = "cq"
    End Sub

    Private Sub frmLibVpx_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each showing retakes the snapshot that cmdCancel_Click restores.
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
