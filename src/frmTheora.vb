Imports System.Xml

Public Class frmTheora

    Private CancelBackup As XmlElement

    Public Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    ''' <summary>
    ''' The speed level exists only in ffmpeg2theora.
    ''' </summary>
    Public Sub EncoderChanged()
        ' With no encoder chosen, the speed level is disabled.
        numSpeedLevel.Enabled = VideoEncoder IsNot Nothing AndAlso VideoEncoder.Name = FF2TheoraEnc.Name
    End Sub

    ''' <summary>
    ''' True for the two-pass mode, or whenever auto mode has a target size.
    ''' </summary>
    Public ReadOnly Property TwoPass() As Boolean
        Get
            ' A target size forces two passes, whatever the mode combo shows.
            Return TargetSizeMode OrElse cmbVideoMode.SelectedIndex = 2
        End Get
    End Property

    Private ReadOnly Property TargetSizeMode() As Boolean
        Get
            ' And evaluates both sides, so frmMain.TargetSizeEnabled is read even when the encoder
            ' is not auto.
            Return SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled
        End Get
    End Property

    Public Function getFFmpegOptions(ByRef j As Job, ByVal PassNumber As Integer) As String
        Dim s As String = ""
        If TargetSizeMode Then
            ' The bitrate stays as the %VBITRATE% placeholder text instead of a number.
            s &= " -b:v %VBITRATE%"
        ElseIf cmbVideoMode.SelectedIndex = 0 Then
            ' Mode 0 is quality; modes 1 and 2 use the bitrate in kbit/s.
            s &= " -q:v " & numQuality.Value.ToString
        Else
            s &= " -b:v " & numBitrate.Value.ToString & "k"
        End If
        s &= " -g " & numKeyInt.Value.ToString
        If TwoPass Then
            ' The pass log sits next to the target. For target X, the prefix is "X.log" and the
            ' file recorded for removal is "X.log-0.log".
            Dim LogFN As String = j.TargetFile.FullPath & ".log"
            ' This is added on every call, so both passes record the same name.
            j.PassLogFiles.Add(LogFN & "-0.log")
            s &= " -pass " & PassNumber.ToString & " -passlogfile """ & LogFN & """"
        End If
        Return s
    End Function

    Public Function getFF2TheoraOptions(ByRef j As Job, ByVal PassNumber As Integer) As String
        Dim s As String = ""
        If TargetSizeMode Then
            s &= " --videobitrate %VBITRATE%"
        ElseIf cmbVideoMode.SelectedIndex = 0 Then
            s &= " --videoquality " & numQuality.Value.ToString
        Else
            s &= " --videobitrate " & numBitrate.Value.ToString
        End If
        s &= " --keyint " & numKeyInt.Value.ToString
        s &= " --speedlevel " & numSpeedLevel.Value.ToString
        If TwoPass Then
            Dim LogFN As String = j.TargetFile.FullPath & ".log"
            ' ffmpeg2theora uses the file name exactly as given, so this name itself is recorded.
            j.PassLogFiles.Add(LogFN)
            ' Any PassNumber other than 1 selects the second pass.
            s &= If(PassNumber = 1, " --first-pass """, " --second-pass """) & LogFN & """"
        End If
        Return s
    End Function

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Video")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "libtheora")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        ' Numbers are written via CStr, under the culture set in Initialize.
        XML_AppendChildElement(ParentDoc, XMLElem, "Mode", CStr(cmbVideoMode.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "Quality", CStr(numQuality.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", CStr(numBitrate.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "KeyFrameMax", CStr(numKeyInt.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "SpeedLevel", CStr(numSpeedLevel.Value))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        Try
            ' As in the other codec forms: a missing Version throws and is logged, and an unknown
            ' one returns False.
            Select Case root.Attributes("Version").Value
                Case "1.0"
                    XML_LoadOption(root, "Mode", cmbVideoMode, 0, False)
                    XML_LoadOption(root, "Quality", numQuality, 0)
                    XML_LoadOption(root, "Bitrate", numBitrate, 0)
                    XML_LoadOption(root, "KeyFrameMax", numKeyInt, 0)
                    XML_LoadOption(root, "SpeedLevel", numSpeedLevel, 0)
                    Return True
            End Select
        Catch ex As Exception
            MsgLog &= ex.StackTrace & vbCrLf
        End Try
        Return False
    End Function

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("libtheora"))
    End Sub

    Private Sub cmbVideoMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVideoMode.SelectedIndexChanged
        numQuality.Enabled = cmbVideoMode.SelectedIndex = 0
        ' Modes 1 and 2 both take a bitrate.
        numBitrate.Enabled = cmbVideoMode.SelectedIndex <> 0
    End Sub

    Private Sub frmTheora_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            CancelBackup = GetPreset_XMLElement(New XmlDocument)
            ' The encoder may have changed while the window was hidden, so the speed level's state
            ' is refreshed on each showing.
            EncoderChanged()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Restores the values from when the window was last shown, without closing it.
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
