' Saves the libxvid encoder settings shown on this form as an XML preset and loads them back from
' FFCoder or MeGUI preset files. SavePreset_XMLFile_FFCoder wraps the element built by
' GetPreset_XMLElement_FFCoder in an FFCoder-Preset root and writes the file. LoadPreset_XMLFile
' reads only the root element's name and hands the path to the matching loader. That loader opens
' the file again, checks the nesting, and passes the inner element to an element-level loader that
' writes the values into the controls. Most failures are appended to MsgLog as text, and each
' entry point returns a Boolean instead of throwing.
Imports System
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.Text.RegularExpressions
Imports System.Xml

Partial Public Class frmLibxvid
    Inherits System.Windows.Forms.Form

#Region "Preset Functions (SAVE)"
    ''' <summary>
    ''' ParentDoc is used only to create nodes, and the returned element is not attached, so the
    ''' caller must append it. The Version attribute "1.0" is the only value accepted by the Select
    ''' Case in LoadPreset_XMLElement_FFCoder, so a change to one must be matched in the other.
    ''' Every child name here must equal the name the loader passes for the same control.
    ''' </summary>
    Public Function GetPreset_XMLElement_FFCoder(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim root As XmlElement = ParentDoc.CreateElement("Preset-Codec-Video")
        XML_AppendAttribute(ParentDoc, root, "Codec", "libxvid")
        XML_AppendAttribute(ParentDoc, root, "Version", "1.0")

        XML_AppendChildElement(ParentDoc, root, "FourCC", FourCC)
        XML_AppendChildElement(ParentDoc, root, "Mode", cmbVideoMode.SelectedIndex)
        XML_AppendChildElement(ParentDoc, root, "Bitrate", numBitrate.Value)
        XML_AppendChildElement(ParentDoc, root, "Quantizer", numQuantizer.Value)
        XML_AppendChildElement(ParentDoc, root, "AveragingPeriod", numAveragingPeriod.Value.ToString)
        XML_AppendChildElement(ParentDoc, root, "ReactionDelayFactor", numReactionDelayFactor.Value.ToString)
        XML_AppendChildElement(ParentDoc, root, "BufferSize", numSmoothingBufferSize.Value.ToString)
        XML_AppendChildElement(ParentDoc, root, "CCLow", numCurveCompressionLow.Value)
        XML_AppendChildElement(ParentDoc, root, "CCHigh", numCurveCompressionHigh.Value)
        XML_AppendChildElement(ParentDoc, root, "OverflowStrength", numOverflowStrength.Value)
        XML_AppendChildElement(ParentDoc, root, "OverflowMaxDegradation", numOverflowMaxDegradation.Value)
        XML_AppendChildElement(ParentDoc, root, "OverflowMaxImprovement", numOverflowMaxImprovement.Value)
        XML_AppendChildElement(ParentDoc, root, "KeyframeMax", numKeyIntMax.Value)
        XML_AppendChildElement(ParentDoc, root, "KeyframeMin", numKeyIntMin.Value)
        XML_AppendChildElement(ParentDoc, root, "KeyframeBoost", numKeyframeBoost.Value)
        XML_AppendChildElement(ParentDoc, root, "KeyframeReduction", numKeyframeReduction.Value)
        XML_AppendChildElement(ParentDoc, root, "KeyframeThreshold", numKeyframeThreshold.Value)
        ' One element stores both the checkbox and the count, and "0" is written whenever B-frames
        ' are off. For example, an unchecked box with numBFrameMax at 2 saves 0. On load, this
        ' element is first given to chkBFrames, and numBFrameMax is read from it only if that box
        ' ends up checked.
        If chkBFrames.Checked Then
            XML_AppendChildElement(ParentDoc, root, "BFrameMax", numBFrameMax.Value)
        Else
            XML_AppendChildElement(ParentDoc, root, "BFrameMax", "0")
        End If

        XML_AppendChildElement(ParentDoc, root, "BFrameThreshold", numBFrameThreshold.Value)
        XML_AppendChildElement(ParentDoc, root, "BFrameQOffset", numBFrameQOffset.Value)
        XML_AppendChildElement(ParentDoc, root, "BFrameQRatio", numBFrameQRatio.Value)
        XML_AppendChildElement(ParentDoc, root, "BVHQ", chkBVHQ.Checked)
        ' Combo boxes are saved as their selected index rather than their text. Reordering the
        ' items in cmbVideoMode, cmbMEQuality or cmbVHQ would silently change what existing
        ' presets select.
        XML_AppendChildElement(ParentDoc, root, "MEQuality", cmbMEQuality.SelectedIndex.ToString)
        XML_AppendChildElement(ParentDoc, root, "VHQ", cmbVHQ.SelectedIndex.ToString)
        XML_AppendChildElement(ParentDoc, root, "QPEL", chkQPEL.Checked)
        XML_AppendChildElement(ParentDoc, root, "MV4", chkMV4.Checked)
        XML_AppendChildElement(ParentDoc, root, "GMC", chkGMC.Checked)
        XML_AppendChildElement(ParentDoc, root, "ChromaME", chkChromaME.Checked)
        XML_AppendChildElement(ParentDoc, root, "ChromaOpt", chkChromaOpt.Checked)
        XML_AppendChildElement(ParentDoc, root, "HQAC", chkHQAC.Checked)
        XML_AppendChildElement(ParentDoc, root, "LumiMask", chkLumiMask.Checked)
        XML_AppendChildElement(ParentDoc, root, "CGOP", chkClosedGOP.Checked)
        ' QuantType is written from a form member but read back through the radio buttons in
        ' pQuantType. The saved text must therefore be something XML_LoadOption_RadioButton can
        ' match against those buttons.
        XML_AppendChildElement(ParentDoc, root, "QuantType", QuantType)
        XML_AppendChildElement(ParentDoc, root, "Trellis", chkTrellis.Checked)
        XML_AppendChildElement(ParentDoc, root, "QMinI", numQMinIFrame.Value)
        XML_AppendChildElement(ParentDoc, root, "QMinP", numQMinPFrame.Value)
        XML_AppendChildElement(ParentDoc, root, "QMinB", numQMinBFrame.Value)
        XML_AppendChildElement(ParentDoc, root, "QMaxI", numQMaxIFrame.Value)
        XML_AppendChildElement(ParentDoc, root, "QMaxP", numQMaxPFrame.Value)
        XML_AppendChildElement(ParentDoc, root, "QMaxB", numQMaxBFrame.Value)
        XML_AppendChildElement(ParentDoc, root, "Profile", Profile)
        XML_AppendChildElement(ParentDoc, root, "VBVBuffer", numVBVBufferSize.Value)
        XML_AppendChildElement(ParentDoc, root, "VBVMaxRate", numVBVMaxrate.Value)
        XML_AppendChildElement(ParentDoc, root, "VBVPeakRate", numVBVPeakRate.Value)
        XML_AppendChildElement(ParentDoc, root, "Cartoon", chkCartoon.Checked)
        XML_AppendChildElement(ParentDoc, root, "Greyscale", chkGRAY.Checked)
        XML_AppendChildElement(ParentDoc, root, "Interlaced", chkInterlaced.Checked)
        XML_AppendChildElement(ParentDoc, root, "FieldOrder", FieldOrder)
        XML_AppendChildElement(ParentDoc, root, "Packed", chkPacked.Checked)
        ' Zones is saved from a form member but loaded back into txtZones, so the two must carry
        ' the same text.
        XML_AppendChildElement(ParentDoc, root, "Zones", Zones)

        Return root
    End Function

    ''' <summary>
    ''' The XML declaration names no encoding. The whole document is built before the Try, so only
    ''' the write itself is caught; its message goes to MsgLog and the function returns False.
    ''' </summary>
    Public Function SavePreset_XMLFile_FFCoder(ByVal XMLFile As String) As Boolean
        Dim xmlDoc As New XmlDocument()
        Dim xmlDeclaration As XmlDeclaration
        xmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", Nothing, Nothing)
        xmlDoc.AppendChild(xmlDeclaration)

        Dim root As XmlElement = xmlDoc.CreateElement("FFCoder-Preset")
        xmlDoc.AppendChild(root)
        XML_AppendAttribute(xmlDoc, root, "Version", "1.0")

        root.AppendChild(GetPreset_XMLElement_FFCoder(xmlDoc))

        Try
            xmlDoc.Save(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbCrLf
            Return False
        End Try
        Return True
    End Function

#End Region

#Region "Preset Functions (LOAD)"
    Public Function LoadPreset_XMLFile(ByVal XMLFile As String) As Boolean
        Dim xmlDoc As New XmlDocument()
        ' A missing file exits with the Boolean default, False, and nothing is logged. Callers
        ' cannot tell this case apart from other failures by reading MsgLog.
        If Not My.Computer.FileSystem.FileExists(XMLFile) Then Exit Function

        Try
            ' The file is parsed here only to inspect the root element. The chosen loader below
            ' parses it a second time from the path.
            xmlDoc.Load(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbCrLf
            Return False
        End Try

        ' The indexer returns the first child element with this name, or Nothing. On a document
        ' node that means the document element, because the XML declaration is not an element.
        Dim root As XmlElement = xmlDoc("FFCoder-Preset")
        If Not root Is Nothing Then
            ' When the root matches, the loader's result is returned as is. Only roots that match
            ' neither format reach the messages below.
            Return LoadPreset_XMLFile_FFCoder(XMLFile)
        Else
            root = xmlDoc("GenericProfileOfxvidSettings")
            If Not root Is Nothing Then
                Return LoadPreset_XMLFile_MeGUI(XMLFile)
            End If
        End If

        'Root invalid
        MsgLog &= "Preset file is not valid!" & vbCrLf
        MsgLog &= "It does not contain a valid root element!" & vbCrLf
        Return False
    End Function

    ''' <summary>
    ''' Checks the nesting FFCoder-Preset &gt; Preset-Codec-Video and requires Codec="libxvid". The
    ''' outer Version attribute is not checked. The same Exit Function behaviour applies when the
    ''' file is missing.
    ''' </summary>
    Public Function LoadPreset_XMLFile_FFCoder(ByVal XMLFile As String) As Boolean
        Dim XmlDoc As New XmlDocument()
        If Not My.Computer.FileSystem.FileExists(XMLFile) Then Exit Function

        Try
            xmlDoc.Load(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbCrLf
            Return False
        End Try

        Dim root As XmlElement = xmlDoc("FFCoder-Preset")
        If root Is Nothing Then
            MsgLog &= "This FFCoder XVID preset file is not valid!" & vbCrLf
            MsgLog &= "<FFCoder-Preset> element is missing!" & vbCrLf
            Return False
        End If

        ' Only the first Preset-Codec-Video child is used; any later ones are ignored.
        Dim data As XmlElement = root("Preset-Codec-Video")
        If data Is Nothing Then
            MsgLog &= "This FFCoder XVID preset file is not valid!" & vbCrLf
            MsgLog &= "<Preset-Codec-Videot> element is missing!" & vbCrLf
            Return False
        End If

        ' GetAttribute returns an empty string when the attribute is absent, so a missing Codec
        ' attribute fails this test the same way a different codec does.
        If data.GetAttribute("Codec") <> "libxvid" Then
            MsgLog &= "This FFCoder XVID preset file is not valid!" & vbCrLf
            MsgLog &= "Codec name does not match!" & vbCrLf
            Return False
        End If

        Return LoadPreset_XMLElement_FFCoder(data)
    End Function

    ''' <summary>
    ''' Takes the Preset-Codec-Video element directly, so it can also read an element produced by
    ''' GetPreset_XMLElement_FFCoder without writing a file. If the Version attribute is missing,
    ''' the .Value access throws and the Catch below handles it. An unknown version matches no Case
    ''' and reaches the final Return False without any log entry.
    ''' </summary>
    Public Function LoadPreset_XMLElement_FFCoder(ByVal root As XmlElement) As Boolean
        Try
            Dim Version As String
            Version = root.Attributes("Version").Value

            Select Case Version
            Case "1.0"
                ' FourCC, Profile and FieldOrder are assigned directly rather than through a
                ' control. Each receives the default passed here when its element is absent.
                FourCC = XML_GetChildValue(root, "FourCC", "")
                XML_LoadOption(root, "Mode", cmbVideoMode, 0, False)
                XML_LoadOption(root, "Bitrate", numBitrate, 0)
                XML_LoadOption(root, "Quantizer", numQuantizer, 0)
                XML_LoadOption(root, "AveragingPeriod", numAveragingPeriod, 0)
                XML_LoadOption(root, "ReactionDelayFactor", numReactionDelayFactor, 0)
                XML_LoadOption(root, "BufferSize", numSmoothingBufferSize, 0)
                XML_LoadOption(root, "CCLow", numCurveCompressionLow, 0)
                XML_LoadOption(root, "CCHigh", numCurveCompressionHigh, 0)
                XML_LoadOption(root, "OverflowStrength", numOverflowStrength, 0)
                XML_LoadOption(root, "OverflowMaxDegradation", numOverflowMaxDegradation, 0)
                XML_LoadOption(root, "OverflowMaxImprovement", numOverflowMaxImprovement, 0)
                XML_LoadOption(root, "KeyframeMax", numKeyIntMax, 0)
                XML_LoadOption(root, "KeyframeMin", numKeyIntMin, 0)
                XML_LoadOption(root, "KeyframeBoost", numKeyframeBoost, 0)
                XML_LoadOption(root, "KeyframeReduction", numKeyframeReduction, 0)
                XML_LoadOption(root, "KeyframeThreshold", numKeyframeThreshold, 0)
                ' The B-frame checkbox must be set before the count is read. Otherwise
                ' numBFrameMax would take the 0 that is saved for disabled B-frames.
                XML_LoadOption(root, "BFrameMax", chkBFrames, False)
                If chkBFrames.Checked Then
                    XML_LoadOption(root, "BFrameMax", numBFrameMax, 0)
                End If

                XML_LoadOption(root, "BFrameThreshold", numBFrameThreshold, 0)
                XML_LoadOption(root, "BFrameQOffset", numBFrameQOffset, 0)
                XML_LoadOption(root, "BFrameQRatio", numBFrameQRatio, 0)
                XML_LoadOption(root, "BVHQ", chkBVHQ, False)
                XML_LoadOption(root, "MEQuality", cmbMEQuality, 0, False)
                XML_LoadOption(root, "VHQ", cmbVHQ, 0, False)
                XML_LoadOption(root, "QPEL", chkQPEL, False)
                XML_LoadOption(root, "MV4", chkMV4, False)
                XML_LoadOption(root, "GMC", chkGMC, False)
                XML_LoadOption(root, "ChromaME", chkChromaME, False)
                XML_LoadOption(root, "ChromaOpt", chkChromaOpt, False)
                XML_LoadOption(root, "HQAC", chkHQAC, False)
                XML_LoadOption(root, "LumiMask", chkLumiMask, False)
                XML_LoadOption(root, "CGOP", chkClosedGOP, False)
                ' Quantizer type goes through a radio-button group, unlike the other options, so
                ' it uses a separate helper.
                XML_LoadOption_RadioButton(root, "QuantType", pQuantType)
                XML_LoadOption(root, "Trellis", chkTrellis, False)
                XML_LoadOption(root, "QMinI", numQMinIFrame, 0)
                XML_LoadOption(root, "QMinP", numQMinPFrame, 0)
                XML_LoadOption(root, "QMinB", numQMinBFrame, 0)
                XML_LoadOption(root, "QMaxI", numQMaxIFrame, 0)
                XML_LoadOption(root, "QMaxP", numQMaxPFrame, 0)
                XML_LoadOption(root, "QMaxB", numQMaxBFrame, 0)
                Profile = XML_GetChildValue(root, "Profile", "unrestricted")
                XML_LoadOption(root, "VBVBuffer", numVBVBufferSize, 0)
                XML_LoadOption(root, "VBVMaxRate", numVBVMaxrate, 0)
                XML_LoadOption(root, "VBVPeakRate", numVBVPeakRate, 0)
                XML_LoadOption(root, "Cartoon", chkCartoon, False)
                XML_LoadOption(root, "Greyscale", chkGRAY, False)
                XML_LoadOption(root, "Interlaced", chkInterlaced, False)
                FieldOrder = XML_GetChildValue(root, "FieldOrder", "tff")
                XML_LoadOption(root, "Packed", chkPacked, False)
                ' Zones is the last option loaded. A preset missing any element that the helpers
                ' cannot default will stop the load at that point.
                XML_LoadOption(root, "Zones", txtZones, 0)
                Return True
            End Select
        Catch ex As Exception
            ' The stack trace is logged, not the message. Controls already set before the
            ' exception keep their new values, so a failed load can leave the form holding a mix
            ' of old and preset settings.
            MsgLog &= ex.StackTrace & vbCrLf
            Return False
        End Try
        ' Reached only when the Version attribute holds a value other than "1.0".
        Return False
    End Function

    ''' <summary>
    ''' Reads the MeGUI layout GenericProfileOfxvidSettings &gt; Settings and passes the Settings
    ''' element to LoadPreset_XMLElement_MeGUI. A missing file again returns False with no log
    ''' entry.
    ''' </summary>
    Public Function LoadPreset_XMLFile_MeGUI(ByVal XMLFile As String) As Boolean
        Dim xmlDoc As New XmlDocument()
        If Not My.Computer.FileSystem.FileExists(XMLFile) Then Exit Function

        Try
            xmlDoc.Load(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbCrLf
            Return False
        End Try

        Dim rootGO As XmlElement = xmlDoc("GenericProfileOfxvidSettings")
        If rootGO Is Nothing Then
            MsgLog &= "This MeGUI XVID preset file is not valid!" & vbCrLf
            MsgLog &= "<GenericProfileOfxvidSettings> element is missing!" & vbCrLf
            Return False
        End If

        ' Only the first Settings child of the root is used.
        Dim root As XmlElement = rootGO("Settings")
        If root Is Nothing Then
            MsgLog &= "This MeGUI XVID preset file is not valid!" & vbCrLf
            MsgLog &= "<Settings> element is missing!" & vbCrLf
            Return False
        End If

        Return LoadPreset_XMLElement_MeGUI(root)
    End Function

#End Region
End Class
