Imports System.Xml

Public Class frmSnow

    ''' <summary>
    ''' Refreshed every time the window becomes visible, so Cancel returns to the values of the
    ''' current showing.
    ''' </summary>
    Private CancelBackup As XmlElement

    Public Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Public ReadOnly Property TwoPass() As Boolean
        Get
            ' Index 2 of cmbVideoMode is the two-pass mode.
            Return cmbVideoMode.SelectedIndex = 2
        End Get
    End Property

    ''' <summary>
    ''' In two-pass mode FirstPass picks -pass 1 or -pass 2; ffmpeg keeps the pass log in its own
    ''' folder under its default name.
    ''' </summary>
    Public Function getFFmpegOptions(ByVal FirstPass As Boolean) As String
        Dim s As String = ""
        ' Index 1 uses the quantizer. Every other index, including 0, 2 and -1, uses the bitrate;
        ' for example, 800 gives " -b:v 800k".
        Select Case cmbVideoMode.SelectedIndex
            Case 1 : s &= " -q:v " & numQuantizer.Value.ToString
            Case Else : s &= " -b:v " & numBitrate.Value.ToString & "k"
        End Select
        ' cmbPrediction's index picks from the two names, so it must be 0 or 1.
        s &= " -pred " & {"dwt97", "dwt53"}(cmbPrediction.SelectedIndex)
        ' The motion estimation is passed as the combo text, while the preset stores its index.
        s &= " -motion_est " & cmbMotionEst.Text
        ' No -passlogfile is given, so both passes must run in the same working folder to find the
        ' log.
        If TwoPass Then s &= If(FirstPass, " -pass 1", " -pass 2")
        Return s
    End Function

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Video")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "snow")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        ' Combo boxes are stored by index and numbers via CStr. Loading relies on the lists
        ' keeping the same order.
        XML_AppendChildElement(ParentDoc, XMLElem, "Mode", CStr(cmbVideoMode.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", CStr(numBitrate.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "Quantizer", CStr(numQuantizer.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "Prediction", CStr(cmbPrediction.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "MotionEstimation", CStr(cmbMotionEst.SelectedIndex))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        Try
            ' A missing Version attribute throws here; the stack trace is logged and False is
            ' returned. An unknown version returns False without a log entry.
            Select Case root.Attributes("Version").Value
                Case "1.0"
                    XML_LoadOption(root, "Mode", cmbVideoMode, 0, False)
                    XML_LoadOption(root, "Bitrate", numBitrate, 0)
                    XML_LoadOption(root, "Quantizer", numQuantizer, 0)
                    XML_LoadOption(root, "Prediction", cmbPrediction, 0, False)
                    XML_LoadOption(root, "MotionEstimation", cmbMotionEst, 0, False)
                    Return True
            End Select
        Catch ex As Exception
            MsgLog &= ex.StackTrace & vbCrLf
        End Try
        Return False
    End Function

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("snow"))
    End Sub

    Private Sub cmbVideoMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVideoMode.SelectedIndexChanged
        ' Modes 0 and 2 both use -b:v, so the bitrate stays editable in each of them.
        numBitrate.Enabled = cmbVideoMode.SelectedIndex <> 1
        numQuantizer.Enabled = cmbVideoMode.SelectedIndex = 1
    End Sub

    Private Sub frmSnow_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel restores the snapshot but leaves the window open.
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
