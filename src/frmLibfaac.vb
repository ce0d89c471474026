Imports System.Xml

''' <summary>
''' Settings form for the faac encoder that turns its controls into options for faac.exe and for
''' mencoder's -faacopts. The same controls are saved to and read from a Preset-Codec-Audio XML
''' element. Load keeps such an element as a snapshot, and Cancel reloads it. Initialize sets the
''' en-US culture and calls UpdateControls, which keeps the enabled sliders and the label texts in
''' step with the mode and slider values.
''' </summary>
Public Class frmLibfaac

    ''' <summary>
    ''' Snapshot of the settings taken at Load. Cancel reloads it, so edits made since Load are
    ''' undone.
    ''' </summary>
    Private CancelBackup As XmlElement

    Sub Initialize()
        ' With the en-US culture, numbers turned into text use a period as the decimal separator.
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        UpdateControls()
    End Sub

    ''' <summary>
    ''' faac and mencoder take the same settings, so only the controls are brought in line with
    ''' the selected mode.
    ''' </summary>
    Public Sub EncoderChanged()
        UpdateControls()
    End Sub

    Public Sub LoadSafeDefaults()
        ' The stored libfaac defaults go through the normal loader, so they must carry Version 1.0
        ' to be applied.
        LoadPreset_XMLElement(DefaultSettings("libfaac"))
    End Sub

    ''' <summary>
    ''' "2" or "4".
    ''' </summary>
    Public Property MPEGVersion() As String
        Get
            Return cmbMPEGVersion.Text
        End Get
        Set(ByVal value As String)
            cmbMPEGVersion.SelectedItem = value
        End Set
    End Property

    ''' <summary>
    ''' "lc", "main" or "ltp".
    ''' </summary>
    Public Property ObjectType() As String
        Get
            Return cmbObjectType.Text
        End Get
        Set(ByVal value As String)
            cmbObjectType.SelectedItem = value
        End Set
    End Property

    ''' <summary>
    ''' Options for faac.exe, e.g. " --mpeg-vers 4 --obj-type LC -q 100".
    ''' </summary>
    Public Function FAACOptions() As String
        Dim s As String = " --mpeg-vers " & MPEGVersion
        ' Only main and ltp are mapped by name; lc, an empty value or any other text gives LC.
        Select Case ObjectType
            Case "main" : s &= " --obj-type Main"
            Case "ltp" : s &= " --obj-type LTP"
            Case Else : s &= " --obj-type LC"
        End Select
        If optBitrate.Checked Then
            s &= " -b " & trbBitrate.Value
        Else
            s &= " -q " & trbQuality.Value
        End If
        Return s
    End Function

    ''' <summary>
    ''' Options for mencoder, after "-oac faac", e.g. " -faacopts mpeg=4:object=2:br=128".
    ''' </summary>
    Public Function getMEncOptions() As String
        Dim s As String = " -faacopts mpeg=" & MPEGVersion
        ' mencoder takes the object type as a number: main is 1, ltp is 4 and everything else is
        ' 2.
        Select Case ObjectType
            Case "main" : s &= ":object=1"
            Case "ltp" : s &= ":object=4"
            Case Else : s &= ":object=2"
        End Select
        If optBitrate.Checked Then
            s &= ":br=" & trbBitrate.Value
        Else
            s &= ":quality=" & trbQuality.Value
        End If
        Return s
    End Function

    Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Audio")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "libfaac")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "Mode", If(optBitrate.Checked, "bitrate", "quality"))
        XML_AppendChildElement(ParentDoc, XMLElem, "Quality", CStr(trbQuality.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", CStr(trbBitrate.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "MPEGVersion", MPEGVersion)
        XML_AppendChildElement(ParentDoc, XMLElem, "ObjectType", ObjectType)
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        ' A preset with another Version, or none, is refused and the controls keep their values.
        If root.GetAttribute("Version") <> "1.0" Then
            MsgLog &= "Unknown version of the FAAC preset!" & vbNewLine
            Return False
        End If
        ' A missing Mode falls back to quality; only the exact text bitrate selects bitrate mode.
        optBitrate.Checked = (XML_GetChildValue(root, "Mode", "quality") = "bitrate")
        optQuality.Checked = Not optBitrate.Checked
        XML_LoadOption(root, "Quality", trbQuality)
        XML_LoadOption(root, "Bitrate", trbBitrate)
        ' The current selection is the fallback, so a missing element leaves the combo as it is.
        MPEGVersion = XML_GetChildValue(root, "MPEGVersion", MPEGVersion)
        ObjectType = XML_GetChildValue(root, "ObjectType", ObjectType)
        Return True
    End Function

    ''' <summary>
    ''' Runs on mode and slider changes, so the labels show the current slider values and only the
    ''' slider for the chosen mode can be moved.
    ''' </summary>
    Private Sub UpdateControls() Handles optBitrate.CheckedChanged, trbQuality.ValueChanged, trbBitrate.ValueChanged
        trbQuality.Enabled = Not optBitrate.Checked
        trbBitrate.Enabled = optBitrate.Checked
        lblQuality.Text = "Quality: " & trbQuality.Value & " %"
        lblBitrate.Text = "Bitrate: " & trbBitrate.Value & " kbit/s"
    End Sub

    Private Sub frmLibfaac_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Built in a throwaway document; the element is kept only to be loaded back on Cancel.
        CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Restores the Load snapshot; this handler does not close the form.
        LoadPreset_XMLElement(CancelBackup)
    End Sub

End Class
