Imports System.Xml

Public Class frmVP8

    ''' <summary>
    ''' A snapshot taken whenever the form becomes visible. Cancel loads it back.
    ''' </summary>
    Private CancelBackup As XmlElement

    Public Sub Initialize_ApplicationStart()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Private ReadOnly Property TargetSizeMode() As Boolean
        Get
            ' True only when the automatic encoder is selected and the main form has target size
            ' on. In that case the bitrate is written as a token.
            Return SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled
        End Get
    End Property

    ''' <summary>
    ''' True for the two-pass mode, or whenever auto mode has a target size.
    ''' </summary>
    Public ReadOnly Property TwoPass() As Boolean
        Get
            ' Mode index 2 is two-pass and index 1 is constant quality.
            Return TargetSizeMode OrElse cmbVideoMode.SelectedIndex = 2
        End Get
    End Property

    ''' <summary>
    ''' Options of ffmpeg's libvpx encoder. In constant quality mode the bitrate is the ceiling.
    ''' </summary>
    Public Function FFmpegOptions(ByRef j As Job, ByVal PassNumber As Integer) As String
        Dim s As String = ""
        If TargetSizeMode Then
            ' The literal %VBITRATE% token is written in place of a number.
            s &= " -b:v %VBITRATE%"
        Else
            ' Example: constant quality with CRF 10 and bitrate 1000 gives " -crf 10 -b:v 1000k".
            ' Other modes get only the bitrate.
            If cmbVideoMode.SelectedIndex = 1 Then s &= " -crf " & numCRF.Value.ToString
            s &= " -b:v " & numBitrate.Value.ToString & "k"
        End If
        ' The deadline is written as the combo's text, while presets store its index.
        s &= " -deadline " & cmbDeadline.Text
        s &= " -cpu-used " & numCpuUsed.Value.ToString
        s &= " -g " & numKeyInt.Value.ToString
        If TwoPass Then
            ' The pass-log prefix is the target path plus .log. ffmpeg names the first stream's
            ' file prefix-0.log, and the job records that name on each call, so both passes add
            ' the same name.
            Dim LogFN As String = j.TargetFile.FullPath & ".log"
            j.PassLogFiles.Add(LogFN & "-0.log")
            s &= " -pass " & PassNumber.ToString & " -passlogfile """ & LogFN & """"
        End If
        Return s
    End Function

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Video")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "vp8")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        ' Combos are stored by index and numbers by value, so reordering the combo items changes
        ' what old presets load.
        XML_AppendChildElement(ParentDoc, XMLElem, "Mode", CStr(cmbVideoMode.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", CStr(numBitrate.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "CRF", CStr(numCRF.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "Deadline", CStr(cmbDeadline.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "CpuUsed", CStr(numCpuUsed.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "KeyFrameMax", CStr(numKeyInt.Value))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        Try
            ' Only version 1.0 loads. A missing Version attribute throws, is logged with its stack
            ' trace, and returns False like any other version.
            Select Case root.Attributes("Version").Value
                Case "1.0"
                    XML_LoadOption(root, "Mode", cmbVideoMode, 0, False)
                    XML_LoadOption(root, "Bitrate", numBitrate, 0)
                    XML_LoadOption(root, "CRF", numCRF, 0)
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
        LoadPreset_XMLElement(DefaultSettings("vp8"))
    End Sub

    Private Sub cmbVideoMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVideoMode.SelectedIndexChanged
        ' CRF applies only to the constant-quality mode, index 1, matching FFmpegOptions.
        numCRF.Enabled = cmbVideoMode.SelectedIndex = 1
    End Sub

    Private Sub frmVP8_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
