Imports System.Xml

''' <summary>
''' Holds the settings of ffmpeg's dnxhd encoder: profile, frame size and bitrate. Under the "dnxhd"
''' profile the bitrate list depends on the frame size, and size and bitrate are emitted as
''' switches. Any other profile is passed as -profile:v with its matching pixel format. Presets
''' store combo indexes, and a snapshot taken each time the form is shown is reloaded on Cancel.
''' </summary>
Public Class frmDNxHD

    Private CancelBackup As XmlElement

    Public Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    ''' <summary>
    ''' The dnxhd profile encodes only fixed frame sizes at fixed bitrates; this fills the bitrates
    ''' of the chosen size and keeps the chosen entry where the new list has one.
    ''' </summary>
    Public Sub Initialize_CodecSelectionChanged()
        ' The index is kept before Clear resets it, so the same position can be chosen in the new
        ' list.
        Dim Index As Integer = cmbBitrate.SelectedIndex
        cmbBitrate.Items.Clear()
        If cmbFrameSize.Text = "1280x720" Then
            cmbBitrate.Items.AddRange(New Object() {"60", "75", "90", "120", "145"})
        Else
            cmbBitrate.Items.AddRange(New Object() {"36", "115", "120", "185"})
        End If
        ' Example: index 4 ("145" at 1280x720) after switching to the four-entry list is clamped
        ' to 3 ("185"); -1 becomes 0.
        cmbBitrate.SelectedIndex = Math.Min(Math.Max(Index, 0), cmbBitrate.Items.Count - 1)
        ' Frame size and bitrate are editable only with the first profile entry chosen.
        cmbFrameSize.Enabled = cmbProfile.SelectedIndex = 0
        cmbBitrate.Enabled = cmbProfile.SelectedIndex = 0
    End Sub

    Public Function getFFmpegOptions() As String
        Dim s As String = ""
        Select Case cmbProfile.Text
            Case "dnxhd"
                ' Example: 1280x720 at "90" gives " -s 1280x720 -b:v 90M -pix_fmt yuv422p".
                s &= " -s " & cmbFrameSize.Text
                s &= " -b:v " & cmbBitrate.Text & "M"
                s &= " -pix_fmt yuv422p"
            Case Else
                s &= " -profile:v " & cmbProfile.Text
                Select Case cmbProfile.Text
                    ' hqx and 444 get 10-bit formats; every other profile gets 8-bit 4:2:2.
                    Case "dnxhr_hqx" : s &= " -pix_fmt yuv422p10le"
                    Case "dnxhr_444" : s &= " -pix_fmt yuv444p10le"
                    Case Else : s &= " -pix_fmt yuv422p"
                End Select
        End Select
        Return s
    End Function

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Video")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "dnxhd")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        ' Indexes, not texts, are stored, so a preset depends on the order of the combo items.
        XML_AppendChildElement(ParentDoc, XMLElem, "Profile", CStr(cmbProfile.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "FrameSize", CStr(cmbFrameSize.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", CStr(cmbBitrate.SelectedIndex))
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        Try
            ' A missing Version attribute throws here and is logged; an unknown version returns
            ' False without a log entry.
            Select Case root.Attributes("Version").Value
                Case "1.0"
                    XML_LoadOption(root, "Profile", cmbProfile, 0, False)
                    XML_LoadOption(root, "FrameSize", cmbFrameSize, 0, False)
                    ' Bitrate comes last because a profile or frame-size change rebuilds the
                    ' bitrate list through the selection handler.
                    XML_LoadOption(root, "Bitrate", cmbBitrate, 0, False)
                    Return True
            End Select
        Catch ex As Exception
            MsgLog &= ex.StackTrace & vbCrLf
        End Try
        Return False
    End Function

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("dnxhd"))
    End Sub

    ''' <summary>
    ''' Both combos share the handler, since either one changes the bitrate list or its enabled
    ''' state.
    ''' </summary>
    Private Sub cmbFrameSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFrameSize.SelectedIndexChanged, cmbProfile.SelectedIndexChanged
        Initialize_CodecSelectionChanged()
    End Sub

    Private Sub frmDNxHD_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
