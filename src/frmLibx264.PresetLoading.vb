' Loads x264 encoder settings onto this form from XML presets. The native loader branches on the
' root's Version attribute and writes each child element into a form control or property. For
' version 1.0 it then makes a second pass that turns older numeric codes into the text values the
' first pass set. The MeGUI path checks a file's element structure and hands its Settings element
' to a separate loader. Both report failure by returning False and appending text to the shared
' MsgLog string rather than throwing.
Partial Public Class frmLibx264
    Inherits System.Windows.Forms.Form

    Function LoadPreset_XMLElement_FFCoder(ByVal root As Xml.XmlElement) As Boolean

        ' Stays False unless a recognised version is matched, so an unknown Version value leaves
        ' every control untouched and returns False.
        Dim actionOK As Boolean = False
        Try
            ' A root with no Version attribute makes this lookup throw, which the Catch below
            ' turns into a False result.
            Select Case root.Attributes("Version").Value

                ' Both known versions share this full load; for version 1.0 the Select further
                ' down then overwrites the fields whose stored format differs.
                Case "1.0", "1.1"

                    Profile = XML_GetChildValue(root, "Profile", "high")
                    FourCC = XML_GetChildValue(root, "FourCC", "")

                    XML_LoadOption(root, "Mode", cmbVideoMode, 0, False)
                    XML_LoadOption(root, "Bitrate", numBitrate, 0)
                    XML_LoadOption(root, "Quantizer", numQuantizer, 0)
                    XML_LoadOption(root, "BitrateTolerance", numBitrateTolerance, 0)
                    XML_LoadOption(root, "Maxrate", numVBVMaxrate, 0)
                    XML_LoadOption(root, "BufferSize", numVBVBufferSize, 0)
                    XML_LoadOption(root, "InitialOccupancy", numInitialOccupancy, 0)
                    XML_LoadOption(root, "QComp", numQComp, 0)
                    XML_LoadOption(root, "ComplexityBlur", numComplexityBlur, 0)
                    XML_LoadOption(root, "QScaleBlur", numQScaleBlur, 0)
                    XML_LoadOption(root, "QMin", numQMin, 0)
                    XML_LoadOption(root, "QMax", numQMax, 0)
                    XML_LoadOption(root, "QDelta", numQDelta, 0)
                    XML_LoadOption(root, "ChromaQPOffset", numChromaOffset, 0)
                    XML_LoadOption(root, "IPRatio", numIPRatio, 0)
                    XML_LoadOption(root, "PBRatio", numPBRatio, 0)
                    XML_LoadOption(root, "DeadzoneInter", numDeadzoneInter, 0)
                    XML_LoadOption(root, "DeadzoneIntra", numDeadzoneIntra, 0)
                    XML_LoadOption(root, "KeyIntMin", numKeyIntMin, 0)
                    XML_LoadOption(root, "KeyIntMax", numKeyIntMax, 0)
                    XML_LoadOption(root, "KeyFrameAdaptive", chkKeyFrameAdaptive, False)
                    XML_LoadOption(root, "KeyIntThreshold", numKeyFrameThreshold, 0)
                    XML_LoadOption(root, "IntraRefresh", chkIntraRefresh, False)
                    XML_LoadOption(root, "ConstrainedIntra", chkConstrainedIntra, False)

                    ' The one BFrameMax element feeds both the checkbox and the count, and the
                    ' count is read only when the checkbox ends up checked.
                    XML_LoadOption(root, "BFrameMax", chkBFrames, False)
                    If chkBFrames.Checked Then XML_LoadOption(root, "BFrameMax", numBFrameMax, 0)
                    XML_LoadOption(root, "BFrameBias", numBFrameBias, 0)
                    XML_LoadOption(root, "BFramePredictionMode", cmbBFramePredictionMode, 0, False)
                    BFrameAdaptive = XML_GetChildValue(root, "BFrameAdaptive", "Disabled")
                    BPyramid = XML_GetChildValue(root, "BFramePyramid", "Normal")
                    XML_LoadOption(root, "WeightB", chkWeightB, False)

                    WeightP = XML_GetChildValue(root, "WeightP", "2")
                    OpenGOP = XML_GetChildValue(root, "OpenGOP", "False")
                    XML_LoadOption(root, "CABAC", chkCABAC, False)

                    XML_LoadOption(root, "Interlaced", optInterlaced, False)
                    ' Makes sure one of the two scan-type options is always selected, falling back
                    ' to progressive when Interlaced did not set the interlaced option.
                    If optInterlaced.Checked = False Then optProgressive.Checked = True
                    FieldOrder = XML_GetChildValue(root, "FieldOrder", "tff")
                    XML_LoadOption(root, "FakeInterlaced", chkFakeInterlaced, False)

                    XML_LoadOption(root, "Deblock", chkDeblock, False)
                    XML_LoadOption(root, "DeblockAlpha", numDeblockAlpha, 0)
                    XML_LoadOption(root, "DeblockBeta", numDeblockBeta, 0)
                    XML_LoadOption(root, "ReferenceFrames", numReferenceFrames, 0)
                    XML_LoadOption(root, "MEMethod", cmbMEMethod, 0, False)
                    XML_LoadOption(root, "SubME", numSubME, 0)
                    XML_LoadOption(root, "MERange", numMERange, 0)
                    XML_LoadOption(root, "MVLength", numMVLength, 0)
                    XML_LoadOption(root, "MVBuffer", numMVBuffer, 0)
                    XML_LoadOption(root, "Partition8x8dct", chk8x8dct, False)
                    XML_LoadOption(root, "Partition8x8p", chk8x8p, False)
                    XML_LoadOption(root, "Partition4x4i", chk4x4i, False)
                    XML_LoadOption(root, "Partition4x4p", chk4x4p, False)
                    XML_LoadOption(root, "Partition8x8b", chk8x8b, False)
                    XML_LoadOption(root, "Partition8x8i", chk8x8i, False)
                    XML_LoadOption(root, "PartitionAll", chkPartitionsAll, False)
                    XML_LoadOption(root, "PartitionNone", chkPartitionsNone, False)
                    XML_LoadOption(root, "Trellis", chkTrellis, False)
                    ' As with BFrameMax, the Trellis element is read a second time into the combo
                    ' box only when the checkbox came out checked.
                    If chkTrellis.Checked Then XML_LoadOption(root, "Trellis", cmbTrellis, -1, False)
                    XML_LoadOption(root, "ChromaME", chkChromaME, False)
                    XML_LoadOption(root, "FastPSkip", chkFastPSkip, False)
                    XML_LoadOption(root, "MixedReferences", chkMixedReferences, False)
                    XML_LoadOption(root, "DCTDecimate", chkDCTDecimate, False)
                    XML_LoadOption(root, "PsyRD", numPsyRD, 0)
                    XML_LoadOption(root, "PsyTrellis", numPsyTrellis, 0)
                    AQMode = XML_GetChildValue(root, "AQMode", "1")
                    XML_LoadOption(root, "AQStrength", numAQStrength, 0)
                    XML_LoadOption(root, "Level", cmbLevel, 0, False)
                    XML_LoadOption(root, "CalculatePSNR", chkPSNR, False)
                    XML_LoadOption(root, "CalculateSSIM", chkSSIM, False)
                    XML_LoadOption(root, "Zones", txtZones, 0)
                    XML_LoadOption(root, "MBTree", chkMBTree, False)
                    XML_LoadOption(root, "RCLookahead", numRCLookahead, 0)

                    ' A preset with no CQM element throws here, after all the controls above have
                    ' already been changed, so the form keeps those values while the function
                    ' returns False.
                    Dim CQM As String = root.Item("CQM").InnerText
                    If CQM = "Flat" Then
                        txtMatrix.Text = "Flat"
                    ElseIf CQM = "JVT" Then
                        txtMatrix.Text = "JVT"
                    ElseIf CQM = "Custom" Then
                        ' Custom matrices are stored as a file path in a separate element; the
                        ' path is checked on disk before it is kept.
                        txtMatrix.Text = XML_GetChildValue(root, "QuantMatrixFile", "")
                        ' A missing file warns the user and falls back to Flat instead of keeping
                        ' a path that cannot be opened.
                        If My.Computer.FileSystem.FileExists(txtMatrix.Text) = False Then
                            MsgBox("The quantization matrix file defined by this preset is missing!" & vbNewLine & _
                                    "The quantization matrix will be set to 'Flat'", MsgBoxStyle.Exclamation)
                            txtMatrix.Text = ""
                            txtMatrix.Text = "Flat"
                        End If
                    Else
                        ' Any other CQM value, including an empty one, is treated as Flat.
                        txtMatrix.Text = "Flat"
                    End If

                    actionOK = True

            End Select

            ' Runs after the block above, so the legacy mappings here replace values it already
            ' assigned.
            Select Case root.Attributes("Version").Value

                Case "1.0"
                    ' Version 1.0 stored the adaptive B-frame choice as a number under a different
                    ' element name. For example "2" becomes "Optimal", and both an absent element
                    ' (default "1") and an unrecognised value become "Fast".
                    Select Case XML_GetChildValue(root, "BFrameAdaptiveDecisionMethod", "1")
                        Case "0" : BFrameAdaptive = "Disabled"
                        Case "1" : BFrameAdaptive = "Fast"
                        Case "2" : BFrameAdaptive = "Optimal"
                        Case Else : BFrameAdaptive = "Fast"
                    End Select

                    ' The same BFramePyramid element that the first block copied verbatim is read
                    ' again here as a number. For example "1" becomes "Strict", and an absent or
                    ' unknown value becomes "Normal".
                    Select Case XML_GetChildValue(root, "BFramePyramid", "2")
                        Case "0" : BPyramid = "None"
                        Case "1" : BPyramid = "Strict"
                        Case "2" : BPyramid = "Normal"
                        Case Else : BPyramid = "Normal"
                    End Select

                    ' Version 1.0 stored weighted B prediction under this older name, and loading
                    ' it overwrites the WeightB checkbox value set earlier.
                    XML_LoadOption(root, "BFrameWeightedPrediction", chkWeightB, False)

                    WeightP = XML_GetChildValue(root, "WeightP", "2")

                    actionOK = True

            End Select

        Catch ex As Exception
            ' Only the stack trace is logged, and the caller sees just the False result.
            MsgLog &= ex.StackTrace & vbNewLine
            actionOK = False
        End Try

        Return actionOK
    End Function

    Function LoadPreset_XMLFile_MeGUI(ByVal XMLFile As String) As Boolean

        Dim xDoc As New Xml.XmlDocument
        ' With no resolver, loading does not fetch external DTDs or entities that the file refers
        ' to.
        xDoc.XmlResolver = Nothing
        ' Leaving here returns the Boolean default, False, without writing anything to MsgLog.
        If My.Computer.FileSystem.FileExists(XMLFile) = False Then Exit Function

        Try
            xDoc.Load(XMLFile)
        Catch ex As Exception
            ' Parse or I/O errors are logged by message, and the form is left unchanged.
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try

        ' The document's top-level element must have this name, or the file is rejected before any
        ' setting is read.
        Dim xMeGUIPreset As Xml.XmlElement = xDoc.Item("GenericProfileOfx264Settings")
        If xMeGUIPreset Is Nothing Then
            MsgLog &= "This MeGUI x264 preset file is not valid!" & vbNewLine
            MsgLog &= "<GenericProfileOfx264Settings> element is missing!" & vbNewLine
            Return False
        End If

        ' The actual option values sit under this child element, which the MeGUI element loader
        ' expects as its root.
        Dim root As Xml.XmlElement = xMeGUIPreset.Item("Settings")
        If root Is Nothing Then
            MsgLog &= "This MeGUI x264 preset file is not valid!" & vbNewLine
            MsgLog &= "<Settings> element is missing!" & vbNewLine
            Return False
        End If

        ' The result depends entirely on that loader; this method only validates the file
        ' structure and finds the element.
        Return LoadPreset_XMLElement_MeGUI(root)

    End Function
End Class
