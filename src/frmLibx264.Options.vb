Imports System.Xml

Partial Public Class frmLibx264
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the option string for a standalone x264 run by reading the controls in a fixed order.
    ''' Every option starts with a space, so the pieces simply concatenate. In two-pass mode it also
    ''' adds the stats log name to j.PassLogFiles, and PassNumber chooses the pass only then.
    ''' </summary>
    Public Function X264Options(ByRef j As Job, ByVal PassNumber As Integer) As String

        Dim s As String = ""
        ' Collects the enabled partition names, each with a leading comma, when neither All nor
        ' None is chosen.
        Dim SMED As String = "" ' subme: disabled flags

        'Main
        If SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled Then
            ' With the auto encoder and a target size, the literal token %VBITRATE% is written in
            ' place of a number, and the mode list below is not consulted.
            s &= " --bitrate %VBITRATE%"
        Else
            ' Indices 0 and 3 both mean bitrate, 1 is crf, 2 is qp, and 4 forces qp 0. Any other
            ' index writes no rate option.
            Select Case cmbVideoMode.SelectedIndex '--bitrate, --crf, --qp
                Case 0, 3 'bitrate (CBR/VBR)
                    ' The bitrate is written as a bare number; the ffmpeg builder appends a k
                    ' instead.
                    s &= " --bitrate " & numBitrate.Value.ToString
                Case 1
                    s &= " --crf " & numQuantizer.Value.ToString
                Case 2 'Constant quantizer (CQP)
                    s &= " --qp " & numQuantizer.Value.ToString
                Case 4
                    s &= " --qp 0"
            End Select
        End If

        ' The thread count comes from the options form, not from this one.
        s &= " --threads " & frmOptions.GetThreadCount_X264.ToString
        ' Profile gives the selected profile ID, or high when nothing is selected; unlike the
        ' ffmpeg builder, this one writes it even in lossless mode.
        s &= " --profile " & Profile

        ' Each call appends this pass log name to j.PassLogFiles, so the two passes of one job add
        ' the same name twice. PassNumber is ignored unless TwoPass is set.
        If TwoPass Then
            ' The stats file sits beside the target, e.g. movie.mkv gives movie.mkv.log, so both
            ' passes of one job read and write the same file.
            Dim LogFN As String = j.TargetFile.FullPath & ".log"
            j.PassLogFiles.Add(LogFN)
            s &= " --stats """ & LogFN & """"
            ' Any PassNumber other than 1 is treated as the second pass.
            If PassNumber = 1 Then
                s &= " --pass 1"
            Else
                s &= " --pass 2"
            End If
        End If

        ' Rate tuning applies only to the bitrate modes 0 and 3. The initial occupancy is a
        ' percentage and is scaled to a fraction, so 90 becomes 0.9. Zero buffer size means no VBV
        ' options, and maxrate is never written without a buffer size.
        If cmbVideoMode.SelectedIndex = 0 Or cmbVideoMode.SelectedIndex = 3 Then
            'vbr
            s &= " --qcomp " & numQComp.Value.ToString

            'qscale blur
            If TwoPass Then
                s &= " --qblur " & numQScaleBlur.Value.ToString

                'complexity blur
                s &= " --cplxblur " & numComplexityBlur.Value.ToString
            End If

            'bitrate tolerance
            s &= " --ratetol " & numBitrateTolerance.Value.ToString

            'buffer size
            If numVBVBufferSize.Value <> 0 Then
                s &= " --vbv-bufsize " & numVBVBufferSize.Value.ToString

                'maxrate
                If numVBVMaxrate.Value <> 0 Then
                    s &= " --vbv-maxrate " & numVBVMaxrate.Value.ToString
                End If

            End If

            'initial occupancy
            s &= " --vbv-init " & (Convert.ToDouble(numInitialOccupancy.Value) * 0.01).ToString

        End If

        'mbtree
        If chkMBTree.Checked Then
            ' A lookahead of 40 is not written; only other values are. With mbtree off the
            ' lookahead is never written.
            If numRCLookahead.Value <> 40 Then
                s &= " --rc-lookahead " & numRCLookahead.Value.ToString
            End If
        Else
            ' Only the disabled state is written; an enabled mbtree adds no flag of its own.
            s &= " --no-mbtree"
        End If

        'qminmax/qpstep  
        If cmbVideoMode.SelectedIndex <> 2 Then
            'Omit for CQP mode
            s &= " --qpmin " & numQMin.Value.ToString
            s &= " --qpmax " & numQMax.Value.ToString
            s &= " --qpstep " & numQDelta.Value.ToString
        End If

        ' The frame-type quantizer ratios, the chroma offset and the deadzones are always written,
        ' whatever the rate mode.
        s &= " --ipratio " & numIPRatio.Value.ToString
        s &= " --pbratio " & numPBRatio.Value.ToString

        s &= " --chroma-qp-offset " & numChromaOffset.Value.ToString

        s &= " --deadzone-intra " & numDeadzoneIntra.Value.ToString
        s &= " --deadzone-inter " & numDeadzoneInter.Value.ToString

        ' Trellis is only written with CABAC on. The list index is shifted by one because 0 stands
        ' for the unchecked box, so index 0 writes --trellis 1.
        If chkCABAC.Checked Then
            If chkTrellis.Checked Then
                s &= " --trellis " & (cmbTrellis.SelectedIndex + 1).ToString
            Else
                s &= " --trellis 0"
            End If
        Else
            ' Without CABAC no trellis option is written at all, whatever chkTrellis holds.
            s &= " --no-cabac"
        End If

        If chkChromaME.Checked = False Then
            ' Chroma ME, fast P-skip and DCT decimation are each written only when switched off; a
            ' checked box adds nothing.
            s &= " --no-chroma-me"
        End If

        If chkFastPSkip.Checked = False Then
            s &= " --no-fast-pskip"
        End If

        ' Mixed references only matter with more than one reference frame, so with one frame the
        ' option is never written.
        If numReferenceFrames.Value > 1 Then
            If chkMixedReferences.Checked = False Then
                s &= " --no-mixed-refs"
            End If
        End If

        If chkDCTDecimate.Checked = False Then
            s &= " --no-dct-decimate"
        End If

        s &= " --min-keyint " & numKeyIntMin.Value.ToString
        s &= " --keyint " & numKeyIntMax.Value.ToString

        If chkIntraRefresh.Checked Then
            s &= " --intra-refresh"
        End If

        If chkConstrainedIntra.Checked Then
            s &= " --constrained-intra"
        End If

        If chkKeyFrameAdaptive.Checked Then
            ' With adaptive keyframes on, the threshold becomes the scenecut value; with them off
            ' a separate flag is written instead.
            s &= " --scenecut " & numKeyFrameThreshold.Value.ToString
        Else
            s &= " --no-scenecut"
        End If

        ' The reference count is always written, even when it is 1 and the mixed-refs test above
        ' was skipped.
        s &= " --ref " & numReferenceFrames.Value.ToString

        If optInterlaced.Checked Then
            ' FieldOrder returns bff only for the second list entry, so any other selection,
            ' including none, gives --tff.
            If FieldOrder = "tff" Then
                s &= " --tff"
            Else
                s &= " --bff"
            End If
        Else
            s &= " --no-interlaced"
            ' Fake interlacing needs the box to be both enabled and checked. A checked but
            ' disabled box is ignored.
            If chkFakeInterlaced.Enabled And chkFakeInterlaced.Checked Then
                s &= " --fake-interlaced"
            End If
        End If

        If chkDeblock.Checked Then
            ' Alpha and beta are joined by a colon, e.g. the Film tuning's -1 and -1 give
            ' --deblock -1:-1.
            s &= " --deblock " & numDeblockAlpha.Value.ToString & ":" _
                & numDeblockBeta.Value.ToString
        Else
            s &= " --no-deblock"
        End If

        ' An index outside 0 to 4 writes no --me option.
        Select Case cmbMEMethod.SelectedIndex
            Case 0
                s &= " --me dia"
            Case 1
                s &= " --me hex"
            Case 2
                s &= " --me umh"
            Case 3
                s &= " --me esa"
            Case 4
                s &= " --me tesa"
        End Select

        s &= " --merange " & numMERange.Value.ToString

        ' A value of -1 means unset and writes nothing.
        If numMVLength.Value > -1 Then
            s &= " --mvrange " & numMVLength.Value.ToString
        End If

        If numMVBuffer.Value > -1 Then
            s &= " --mvrange-thread " & numMVBuffer.Value.ToString
        End If

        ' subme is always written; the B-frame options that follow depend on chkBFrames.
        s &= " --subme " & numSubME.Value.ToString
        If chkBFrames.Checked Then
            s &= " --bframes " & numBFrameMax.Value.ToString
            s &= " --b-bias " & numBFrameBias.Value.ToString

            ' DirectPred gives the lowercased list text, or spatial with no selection, and
            ' BFrameAdaptive_Index gives the list index, with no selection counted as 0.
            s &= " --direct " & DirectPred
            s &= " --b-adapt " & BFrameAdaptive_Index

            ' Pyramid and weightb are only written with two or more B frames.
            If numBFrameMax.Value > 1 Then
                s &= " --b-pyramid " & BPyramid.ToLower
                If chkWeightB.Checked = False Then s &= " --no-weightb "
            End If

            ' Open GOP is only written while B frames are on and the box is enabled.
            If chkOpenGOP.Checked And chkOpenGOP.Enabled Then
                s &= " --open-gop"
            End If

        Else
            ' With the box off the count is forced to 0, so numBFrameMax is ignored.
            s &= " --bframes 0"
        End If

        If chkPartitionsAll.Checked Then
            ' All and None take precedence over the individual boxes, which are then not read.
            s &= " --partitions all"
        Else
            If chkPartitionsNone.Checked Then
                ' None also turns the 8x8 transform off, whatever chk8x8dct holds.
                s &= " --partitions none --no-8x8dct"
            Else
                If chk4x4i.Checked Then
                    SMED &= ",i4x4"
                End If
                If chk8x8dct.Checked And chk8x8i.Checked Then
                    SMED &= ",i8x8"
                End If
                ' p4x4 is only listed when p8x8 is also checked, and i8x8 above only when 8x8dct
                ' is checked. Either box alone adds nothing.
                If chk8x8p.Checked And chk4x4p.Checked Then
                    SMED &= ",p4x4"
                End If
                If chk8x8p.Checked Then
                    SMED &= ",p8x8"
                End If
                If chk8x8b.Checked Then
                    SMED &= ",b8x8"
                End If

                If SMED <> "" Then
                    ' Each partition name was added with a leading comma, so removing the first
                    ' character leaves a plain list, e.g. ",i4x4,p8x8" becomes "i4x4,p8x8". If no
                    ' box qualified, no --partitions option is written at all.
                    s &= " --partitions """ & SMED.Remove(0, 1) & """"
                End If

                If chk8x8dct.Checked = False Then
                    ' The 8x8 transform is switched off only when its box is clear; a checked box
                    ' writes nothing.
                    s &= " --no-8x8dct"
                End If
            End If
        End If

        'weighted prediction P frames
        s &= " --weightp " & WeightP

        ' "auto" in any letter case leaves the level out; any other text is passed through as
        ' typed.
        Select Case cmbLevel.Text.ToLower
            Case "auto"
            Case Else
                ' The combo text is written as it stands, so a typed value reaches the command
                ' line unchanged.
                s &= " --level " & cmbLevel.Text
        End Select

        'Extra
        If AQMode <> "0" Then
            ' AQ strength is written only while AQ is on; mode 0 writes just --aq-mode 0.
            s &= " --aq-mode " & AQMode
            s &= " --aq-strength " & numAQStrength.Value.ToString
        Else
            s &= " --aq-mode 0"
        End If

        ' Psy-RD and psy-trellis share one option joined by a colon, e.g. 1 and 0.15 give --psy-rd
        ' 1:0.15.
        s &= " --psy-rd " & numPsyRD.Value.ToString & ":" & numPsyTrellis.Value.ToString

        If chkPSNR.Checked Then
            s &= " --psnr"
        End If

        If chkSSIM.Checked Then
            s &= " --ssim"
        End If

        If Zones <> "" Then
            ' Zones already has its surrounding spaces and slashes trimmed; an empty result writes
            ' nothing.
            s &= " --zones " & Zones
        End If

        Dim im As String = ""
        Select Case txtMatrix.Text.ToLower
            Case "flat"
                ' The matrix keywords match in any letter case but are always written lowercase.
                s &= " --cqm flat"
            Case "jvt"
                s &= " --cqm jvt"
            Case Else
                ' A matrix file name that does not exist falls back to the flat matrix rather than
                ' failing.
                If My.Computer.FileSystem.FileExists(txtMatrix.Text) Then
                    ' The existence check uses the untrimmed text, but the trimmed path is
                    ' written, in quotes so that spaces in it survive.
                    s &= " --cqmfile """ & txtMatrix.Text.Trim & """"
                Else
                    s &= " --cqm flat"
                End If
        End Select

        'Return the full command line
        Return s

    End Function

    ''' <summary>
    ''' Builds the video codec element of a preset. With B frames off, BFrameMax is stored as 0, and
    ''' an unchecked trellis is stored as 0, the same as on the command line. Level is stored as its
    ''' list index, not its text.
    ''' </summary>
    Public Function GetPreset_XMLElement_FFCoder(ByRef ParentDoc As XmlDocument) As XmlElement
        ' The element is created in ParentDoc but not attached; the caller appends it where it
        ' belongs.
        Dim XmlNode As XmlElement

        XmlNode = ParentDoc.CreateElement("Preset-Codec-Video")

        'Version ID
        XML_AppendAttribute(ParentDoc, XmlNode, "Codec", "libx264")
        ' This is the codec element version, which is separate from the root version written when
        ' the file is saved.
        XML_AppendAttribute(ParentDoc, XmlNode, "Version", "1.1")


        ' Values are stored as the controls hold them, and several list settings are stored as
        ' indexes, so their meaning depends on the list order.
        XML_AppendChildElement(ParentDoc, XmlNode, "Profile", Profile)
        ' FourCC is stored empty when the box is blank or says auto.
        XML_AppendChildElement(ParentDoc, XmlNode, "FourCC", FourCC)
        ' The mode is saved as its list index, 0 to 4, not as an EncodingMode name such as crf.
        XML_AppendChildElement(ParentDoc, XmlNode, "Mode", cmbVideoMode.SelectedIndex)
        XML_AppendChildElement(ParentDoc, XmlNode, "Bitrate", numBitrate.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "Quantizer", numQuantizer.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "BitrateTolerance", numBitrateTolerance.Value)

        XML_AppendChildElement(ParentDoc, XmlNode, "Maxrate", numVBVMaxrate.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "BufferSize", numVBVBufferSize.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "InitialOccupancy", numInitialOccupancy.Value)

        XML_AppendChildElement(ParentDoc, XmlNode, "QComp", numQComp.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "ComplexityBlur", numComplexityBlur.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "QScaleBlur", numQScaleBlur.Value)

        XML_AppendChildElement(ParentDoc, XmlNode, "QMin", numQMin.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "QMax", numQMax.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "QDelta", numQDelta.Value)

        XML_AppendChildElement(ParentDoc, XmlNode, "ChromaQPOffset", numChromaOffset.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "IPRatio", numIPRatio.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "PBRatio", numPBRatio.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "DeadzoneInter", numDeadzoneInter.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "DeadzoneIntra", numDeadzoneIntra.Value)

        XML_AppendChildElement(ParentDoc, XmlNode, "KeyIntMin", numKeyIntMin.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "KeyIntMax", numKeyIntMax.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "KeyFrameAdaptive", chkKeyFrameAdaptive.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "KeyIntThreshold", numKeyFrameThreshold.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "IntraRefresh", chkIntraRefresh.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "ConstrainedIntra", chkConstrainedIntra.Checked)

        If chkBFrames.Checked Then
            XML_AppendChildElement(ParentDoc, XmlNode, "BFrameMax", numBFrameMax.Value)
        Else
            XML_AppendChildElement(ParentDoc, XmlNode, "BFrameMax", "0")
        End If
        XML_AppendChildElement(ParentDoc, XmlNode, "BFrameBias", numBFrameBias.Value)
        ' Direct prediction is stored by index, while B-frame adaptivity and pyramid are stored by
        ' name.
        XML_AppendChildElement(ParentDoc, XmlNode, "BFramePredictionMode", cmbBFramePredictionMode.SelectedIndex)
        ' BFrameAdaptive stores Disabled, Fast or Optimal, and its setter accepts these names back
        ' in any letter case.
        XML_AppendChildElement(ParentDoc, XmlNode, "BFrameAdaptive", BFrameAdaptive)
        XML_AppendChildElement(ParentDoc, XmlNode, "BFramePyramid", BPyramid)
        XML_AppendChildElement(ParentDoc, XmlNode, "WeightB", chkWeightB.Checked)
        ' WeightP stores 0 when unchecked, otherwise the list index plus one.
        XML_AppendChildElement(ParentDoc, XmlNode, "WeightP", WeightP)

        XML_AppendChildElement(ParentDoc, XmlNode, "OpenGOP", chkOpenGOP.Checked)

        XML_AppendChildElement(ParentDoc, XmlNode, "CABAC", chkCABAC.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "ReferenceFrames", numReferenceFrames.Value)

        ' Only the interlaced option is stored; false means progressive.
        XML_AppendChildElement(ParentDoc, XmlNode, "Interlaced", optInterlaced.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "FieldOrder", FieldOrder)
        XML_AppendChildElement(ParentDoc, XmlNode, "FakeInterlaced", chkFakeInterlaced.Checked)

        XML_AppendChildElement(ParentDoc, XmlNode, "Deblock", chkDeblock.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "DeblockAlpha", numDeblockAlpha.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "DeblockBeta", numDeblockBeta.Value)

        ' The ME method is stored as an index in the order dia, hex, umh, esa, tesa, unlike the
        ' name used by X264Params.
        XML_AppendChildElement(ParentDoc, XmlNode, "MEMethod", cmbMEMethod.SelectedIndex)
        XML_AppendChildElement(ParentDoc, XmlNode, "SubME", numSubME.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "MERange", numMERange.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "MVLength", numMVLength.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "MVBuffer", numMVBuffer.Value)

        XML_AppendChildElement(ParentDoc, XmlNode, "PartitionAll", chkPartitionsAll.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "PartitionNone", chkPartitionsNone.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "Partition4x4i", chk4x4i.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "Partition4x4p", chk4x4p.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "Partition8x8b", chk8x8b.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "Partition8x8i", chk8x8i.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "Partition8x8p", chk8x8p.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "Partition8x8dct", chk8x8dct.Checked)

        If chkTrellis.Checked Then
            XML_AppendChildElement(ParentDoc, XmlNode, "Trellis", cmbTrellis.SelectedIndex + 1)
        Else
            XML_AppendChildElement(ParentDoc, XmlNode, "Trellis", "0")
        End If
        XML_AppendChildElement(ParentDoc, XmlNode, "ChromaME", chkChromaME.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "FastPSkip", chkFastPSkip.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "MixedReferences", chkMixedReferences.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "DCTDecimate", chkDCTDecimate.Checked)

        XML_AppendChildElement(ParentDoc, XmlNode, "PsyRD", numPsyRD.Value)
        XML_AppendChildElement(ParentDoc, XmlNode, "PsyTrellis", numPsyTrellis.Value)

        ' AQMode stores the list index as text, with no selection stored as 0.
        XML_AppendChildElement(ParentDoc, XmlNode, "AQMode", AQMode)
        XML_AppendChildElement(ParentDoc, XmlNode, "AQStrength", numAQStrength.Value)

        ' Index 0 is the auto entry, as the Level property treats it.
        XML_AppendChildElement(ParentDoc, XmlNode, "Level", cmbLevel.SelectedIndex)

        XML_AppendChildElement(ParentDoc, XmlNode, "CalculatePSNR", chkPSNR.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "CalculateSSIM", chkSSIM.Checked)

        ' The trimmed zone list from the Zones property, possibly empty.
        XML_AppendChildElement(ParentDoc, XmlNode, "Zones", Zones)
        XML_AppendChildElement(ParentDoc, XmlNode, "MBTree", chkMBTree.Checked)
        XML_AppendChildElement(ParentDoc, XmlNode, "RCLookahead", numRCLookahead.Value)

        Select Case txtMatrix.Text.ToLower
            Case "flat"
                XML_AppendChildElement(ParentDoc, XmlNode, "CQM", "Flat")
            Case "jvt"
                XML_AppendChildElement(ParentDoc, XmlNode, "CQM", "JVT")
            Case Else
                ' Uses the same fallback as the command line, so a missing matrix file is saved as
                ' Flat and no file name is kept.
                If My.Computer.FileSystem.FileExists(txtMatrix.Text) Then
                    ' A custom matrix writes two elements: the Custom marker and the trimmed file
                    ' path.
                    XML_AppendChildElement(ParentDoc, XmlNode, "CQM", "Custom")
                    XML_AppendChildElement(ParentDoc, XmlNode, "QuantMatrixFile", txtMatrix.Text.Trim)
                Else
                    XML_AppendChildElement(ParentDoc, XmlNode, "CQM", "Flat")
                End If
        End Select

        Return XmlNode

    End Function

    ''' <summary>
    ''' Returns False and adds the error text to MsgLog when the file cannot be written.
    ''' </summary>
    Public Function SavePreset_XMLFile_FFCoder(ByVal XMLFile As String) As Boolean
        Dim xDec As XmlDeclaration
        Dim xDoc As New XmlDocument
        Dim rNode As XmlElement, xNode As XmlElement

        'Declaration and root element
        xDec = xDoc.CreateXmlDeclaration("1.0", Nothing, Nothing)
        ' The declaration carries only the XML version, with no encoding or standalone attribute.
        xDoc.AppendChild(xDec)
        ' This root name is what LoadPreset_XMLFile looks for when it routes a file to the FFCoder
        ' loader.
        rNode = xDoc.CreateElement("FFCoder-Preset")
        xDoc.AppendChild(rNode)
        XML_AppendAttribute(xDoc, rNode, "Version", "1.0")

        ' The codec element is built against xDoc so that it can be appended under this document's
        ' root.
        xNode = GetPreset_XMLElement_FFCoder(xDoc)
        rNode.AppendChild(xNode)

        Try
            ' Errors such as a bad path or denied access are caught; only their message goes to
            ' MsgLog.
            xDoc.Save(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Opens the file only to detect its format by root element, then hands the path to the
    ''' matching loader, which reads it again. A missing file returns False.
    ''' </summary>
    Public Function LoadPreset_XMLFile(ByVal XMLFile As String) As Boolean
        Dim xDoc As New XmlDocument
        Dim rNode As XmlElement

        ' Exit Function sets no value, so the Boolean result stays at its default, False.
        If My.Computer.FileSystem.FileExists(XMLFile) = False Then Exit Function

        ' With no resolver, external resources named in the file are not fetched while it loads.
        xDoc.XmlResolver = Nothing
        Try
            ' A file that is not well-formed XML throws here; its message is logged and False is
            ' returned.
            xDoc.Load(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try

        ' The document indexer returns the first child element with that name, so only the root
        ' element can match.
        rNode = xDoc("FFCoder-Preset")

        ' The FFCoder root is checked before the MeGUI root, so a file with the FFCoder root
        ' always goes to the FFCoder loader.
        If rNode Is Nothing = False Then Return LoadPreset_XMLFile_FFCoder(XMLFile)

        rNode = xDoc("GenericProfileOfx264Settings")

        ' A MeGUI x264 profile root hands the path to the MeGUI loader, whose result is returned
        ' as is.
        If rNode Is Nothing = False Then Return LoadPreset_XMLFile_MeGUI(XMLFile)

        MsgLog &= "Preset file is invalid!" & vbNewLine
        MsgLog &= "It does not contain a valid root element!" & vbNewLine

        Return False

    End Function

    ''' <summary>
    ''' Checks the root, the Preset-Codec-Video child and the Codec attribute in that order, logging
    ''' and returning False at the first failure. A missing file returns False without a message.
    ''' </summary>
    Public Function LoadPreset_XMLFile_FFCoder(ByVal XMLFile As String) As Boolean
        Dim xDoc As New XmlDocument
        Dim rNode As XmlElement, SubNode As XmlElement

        ' As in LoadPreset_XMLFile, a missing file returns False through the Boolean default, with
        ' nothing logged.
        If My.Computer.FileSystem.FileExists(XMLFile) = False Then Exit Function

        xDoc.XmlResolver = Nothing
        Try
            xDoc.Load(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try

        rNode = xDoc("FFCoder-Preset")

        If rNode Is Nothing Then
            MsgLog &= "This FFCoder x264 preset file is not valid!" & vbNewLine
            MsgLog &= "<FFCoder-Preset> element is missing!" & vbNewLine
            Return False
        End If

        ' Only the first Preset-Codec-Video child of the root is examined; any further ones are
        ' ignored.
        SubNode = rNode("Preset-Codec-Video")
        If SubNode Is Nothing Then
            MsgLog &= "This FFCoder x264 preset file is not valid!" & vbNewLine
            MsgLog &= "<FFCoder-Codec-Video> element is missing" & vbNewLine
            Return False
        End If

        ' The Codec attribute must be exactly libx264; an absent attribute reads as empty and
        ' fails this test.
        If SubNode.GetAttribute("Codec") <> "libx264" Then
            MsgLog &= "This FFCoder x264 preset file is not valid!" & vbNewLine
            MsgLog &= "Codec name does not match!" & vbNewLine
            Return False
        End If

        ' The element loader's result becomes this function's result.
        Return LoadPreset_XMLElement_FFCoder(SubNode)
    End Function

    Public Sub Initialize()
        ' The en-US culture makes the decimals that the option builders turn into text use a
        ' period, e.g. 1.4 rather than 1,4.
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        ' Clearing first lets Initialize run more than once without duplicate profile entries.
        cmbProfile.Items.Clear()
        cmbProfile.Items.Add(New x264Profile("baseline", "Baseline"))
        cmbProfile.Items.Add(New x264Profile("main", "Main"))
        cmbProfile.Items.Add(New x264Profile("high", "High"))
        ' Profile is set only after the items exist, because its setter selects by searching the
        ' list.
        Profile = "high"
        ' Mode index 1 is crf, as EncodingMode maps it.
        cmbVideoMode.SelectedIndex = 1
        cmbLevel.SelectedIndex = 0
        cmbBAdaptive.SelectedIndex = 1
        cmbBFramePredictionMode.SelectedIndex = 1
        cmbBPyramid.SelectedIndex = 2
        ' Index 1 is hex in the MEMethods order.
        cmbMEMethod.SelectedIndex = 1
        cmbWeightP.SelectedIndex = 1
        cmbTrellis.SelectedIndex = 0
        cmbAQMode.SelectedIndex = 1
        cmbFieldOrder.SelectedIndex = 0
        ' Flat is the text that SetMatrix and GetMatrix treat as the flat matrix.
        txtMatrix.Text = "Flat"
        ' The quick-load menu item keeps its menu helper in Tag, built from the libx264 preset
        ' folder and the click handler for its entries.
        miQuickLoad.Tag = New PresetMenuItem(folder_presets_codec_libx264, AddressOf miQuickLoadItem_Click)
        AddHandler miQuickLoad.DropDownOpening, AddressOf PresetMenuItem_DropDownOpening
    End Sub

    Public Sub EncoderChanged()
        ' With no encoder selected yet, the panels keep their current visibility.
        If SelectedEncoder Is Nothing Then Exit Sub
        ' Same rule as the Load handler: the auto encoder with a target size shows the notice and
        ' hides the mode panel and the slider.
        lblTargetSizeEnabled.Visible = (SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled)
        pEncodingMode.Visible = Not lblTargetSizeEnabled.Visible
        pSlider.Visible = Not lblTargetSizeEnabled.Visible
    End Sub

    ''' <summary>
    ''' The x264 settings as name=value pairs joined by ":", for ffmpeg's -x264-params and
    ''' MEncoder's -x264encopts; the rate, profile and pass options are written by the callers.
    ''' </summary>
    Private Function X264Params() As String
        ' Each entry is one name=value pair; the pairs are joined with colons at the end.
        Dim p As New List(Of String)
        p.Add("threads=" & frmOptions.GetThreadCount_X264.ToString)
        ' Rate tuning follows the same rules as X264Options: only bitrate modes 0 and 3, and VBV
        ' values only when the buffer size is not zero.
        If cmbVideoMode.SelectedIndex = 0 Or cmbVideoMode.SelectedIndex = 3 Then
            p.Add("qcomp=" & numQComp.Value.ToString)
            If TwoPass Then p.Add("qblur=" & numQScaleBlur.Value.ToString) : p.Add("cplxblur=" & numComplexityBlur.Value.ToString)
            p.Add("ratetol=" & numBitrateTolerance.Value.ToString)
            If numVBVBufferSize.Value <> 0 Then
                p.Add("vbv-bufsize=" & numVBVBufferSize.Value.ToString)
                If numVBVMaxrate.Value <> 0 Then p.Add("vbv-maxrate=" & numVBVMaxrate.Value.ToString)
            End If
            p.Add("vbv-init=" & (Convert.ToDouble(numInitialOccupancy.Value) * 0.01).ToString)
        End If
        If chkMBTree.Checked Then
            ' A lookahead of 40 is left out here too; only other values are written.
            If numRCLookahead.Value <> 40 Then p.Add("rc-lookahead=" & numRCLookahead.Value.ToString)
        Else
            ' mbtree=0 is the key=value form of --no-mbtree.
            p.Add("mbtree=0")
        End If
        If cmbVideoMode.SelectedIndex <> 2 Then
            p.Add("qpmin=" & numQMin.Value.ToString) : p.Add("qpmax=" & numQMax.Value.ToString) : p.Add("qpstep=" & numQDelta.Value.ToString)
        End If
        p.Add("ipratio=" & numIPRatio.Value.ToString) : p.Add("pbratio=" & numPBRatio.Value.ToString)
        p.Add("chroma-qp-offset=" & numChromaOffset.Value.ToString)
        p.Add("deadzone-intra=" & numDeadzoneIntra.Value.ToString) : p.Add("deadzone-inter=" & numDeadzoneInter.Value.ToString)
        ' Trellis gives 0 when unchecked, otherwise the list index plus one; without CABAC only
        ' cabac=0 is written.
        If chkCABAC.Checked Then p.Add("trellis=" & Trellis) Else p.Add("cabac=0")
        If Not chkChromaME.Checked Then p.Add("chroma-me=0")
        If Not chkFastPSkip.Checked Then p.Add("fast-pskip=0")
        ' Both conditions are joined in one test: mixed-refs=0 needs more than one reference frame
        ' and a clear box.
        If numReferenceFrames.Value > 1 And Not chkMixedReferences.Checked Then p.Add("mixed-refs=0")
        If Not chkDCTDecimate.Checked Then p.Add("dct-decimate=0")
        p.Add("min-keyint=" & numKeyIntMin.Value.ToString) : p.Add("keyint=" & numKeyIntMax.Value.ToString)
        If chkIntraRefresh.Checked Then p.Add("intra-refresh=1")
        If chkConstrainedIntra.Checked Then p.Add("constrained-intra=1")
        ' Unlike X264Options, adaptive keyframes off is written through the Scenecut property as
        ' scenecut=0, not as a separate flag.
        p.Add("scenecut=" & Scenecut)
        p.Add("ref=" & numReferenceFrames.Value.ToString)
        If optInterlaced.Checked Then
            ' FieldOrder supplies the key itself, giving tff=1 or bff=1.
            p.Add(FieldOrder & "=1")
        ElseIf chkFakeInterlaced.Enabled And chkFakeInterlaced.Checked Then
            p.Add("fake-interlaced=1")
        End If
        ' Values inside a pair use a comma because the colon separates pairs, e.g. 0 and 0 give
        ' deblock=0,0; deblock=0 alone switches it off.
        If chkDeblock.Checked Then p.Add("deblock=" & numDeblockAlpha.Value.ToString & "," & numDeblockBeta.Value.ToString) Else p.Add("deblock=0")
        ' MEMethod gives the name for the selected index, or hex when nothing is selected.
        p.Add("me=" & MEMethod) : p.Add("merange=" & numMERange.Value.ToString)
        If numMVLength.Value > -1 Then p.Add("mvrange=" & numMVLength.Value.ToString)
        If numMVBuffer.Value > -1 Then p.Add("mvrange-thread=" & numMVBuffer.Value.ToString)
        p.Add("subme=" & numSubME.Value.ToString)
        ' BFrames gives 0 when the box is off, so bframes is always written, and the other B-frame
        ' keys only while B frames are on.
        p.Add("bframes=" & BFrames)
        If chkBFrames.Checked Then
            p.Add("b-bias=" & numBFrameBias.Value.ToString) : p.Add("direct=" & DirectPred) : p.Add("b-adapt=" & BFrameAdaptive_Index)
            If numBFrameMax.Value > 1 Then
                p.Add("b-pyramid=" & BPyramid.ToLower)
                If Not chkWeightB.Checked Then p.Add("weightb=0")
            End If
            If chkOpenGOP.Checked And chkOpenGOP.Enabled Then p.Add("open-gop=1")
        End If
        If chkPartitionsAll.Checked Then
            p.Add("partitions=all")
        ElseIf chkPartitionsNone.Checked Then
            p.Add("partitions=none") : p.Add("8x8dct=0")
        Else
            Dim parts As New List(Of String)
            If chk4x4i.Checked Then parts.Add("i4x4")
            If chk8x8dct.Checked And chk8x8i.Checked Then parts.Add("i8x8")
            If chk8x8p.Checked And chk4x4p.Checked Then parts.Add("p4x4")
            If chk8x8p.Checked Then parts.Add("p8x8")
            If chk8x8b.Checked Then parts.Add("b8x8")
            ' With no qualifying box this writes partitions=none, where X264Options writes no
            ' --partitions option at all; e.g. only 8x8p and 8x8b checked gives
            ' partitions=p8x8,b8x8.
            p.Add("partitions=" & If(parts.Count = 0, "none", String.Join(",", parts.ToArray)))
            If Not chk8x8dct.Checked Then p.Add("8x8dct=0")
        End If
        p.Add("weightp=" & WeightP)
        ' Level reads auto for index 0 or no selection; only other levels are written.
        If Level <> "auto" Then p.Add("level=" & Level)
        ' aq-mode is always written, aq-strength only while AQ is on.
        p.Add("aq-mode=" & AQMode)
        If AQMode <> "0" Then p.Add("aq-strength=" & numAQStrength.Value.ToString)
        ' The same comma rule applies, e.g. 1 and 0.15 give psy-rd=1,0.15.
        p.Add("psy-rd=" & numPsyRD.Value.ToString & "," & numPsyTrellis.Value.ToString)
        If chkPSNR.Checked Then p.Add("psnr=1")
        If chkSSIM.Checked Then p.Add("ssim=1")
        If Zones <> "" Then p.Add("zones=" & Zones)
        ' GetMatrix gives flat, jvt or a path that exists; a missing file already comes back as
        ' flat.
        Select Case GetMatrix()
            Case "flat", "jvt" : p.Add("cqm=" & GetMatrix())
            ' Backslashes are doubled first and colons escaped second, so the backslash put before
            ' a colon is not doubled again; C:\m.cfg becomes C\:\\m.cfg.
            Case Else : p.Add("cqmfile=" & GetMatrix().Replace("\", "\\").Replace(":", "\:"))
        End Select
        ' The threads pair is always added, so the list is never empty.
        Return String.Join(":", p.ToArray)
    End Function

    ''' <summary>
    ''' Options after ffmpeg's "-vcodec libx264": the rate, the profile, the pass and the rest of
    ''' the settings in -x264-params.
    ''' </summary>
    Public Function FFmpegOptions(ByVal PassNumber As Integer) As String
        Dim s As String = ""
        ' With the auto encoder and a target size, the literal %VBITRATE% is written in place of a
        ' number, as in X264Options.
        If SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled Then
            s &= " -b:v %VBITRATE%"
        Else
            Select Case cmbVideoMode.SelectedIndex
                ' ffmpeg takes the bitrate with a k suffix, e.g. 1500 becomes -b:v 1500k.
                Case 0, 3 : s &= " -b:v " & numBitrate.Value.ToString & "k"
                Case 1 : s &= " -crf " & numQuantizer.Value.ToString
                Case 2 : s &= " -qp " & numQuantizer.Value.ToString
                Case 4 : s &= " -qp 0"
            End Select
        End If
        ' Lossless mode writes no profile; every other index, even no selection, does.
        If cmbVideoMode.SelectedIndex <> 4 Then s &= " -profile:v " & Profile
        ' PassNumber is written as given and is used only when TwoPass is true.
        If TwoPass Then s &= " -pass " & PassNumber.ToString
        ' The pairs are quoted so the whole list passes as one argument.
        s &= " -x264-params """ & X264Params() & """"
        Return s
    End Function

    ''' <summary>
    ''' Builds mencoder's -x264encopts value: the rate pair, profile and pass come first, then the
    ''' X264Params pairs after a colon.
    ''' </summary>
    Public Function MEncOptions(ByVal PassNumber As Integer) As String
        Dim s As String = ""
        If SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled Then
            ' The rate pair has no leading colon because it opens the list.
            s &= "bitrate=%VBITRATE%"
        Else
            Select Case cmbVideoMode.SelectedIndex
                Case 0, 3 : s &= "bitrate=" & numBitrate.Value.ToString
                Case 1 : s &= "crf=" & numQuantizer.Value.ToString
                Case 2 : s &= "qp=" & numQuantizer.Value.ToString
                Case 4 : s &= "qp=0"
            End Select
        End If
        If cmbVideoMode.SelectedIndex <> 4 Then s &= ":profile=" & Profile
        If TwoPass Then s &= ":pass=" & PassNumber.ToString
        Return " -x264encopts " & s & ":" & X264Params()
    End Function

    Public ReadOnly Property TwoPass() As Boolean
        Get
            ' True for mode 3, and also in auto mode with a target size whatever mode is selected;
            ' mode 0 stays single-pass bitrate.
            Return (SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled) Or cmbVideoMode.SelectedIndex = 3
        End Get
    End Property

    ''' <summary>
    ''' Maps the five list positions to names and back; an unknown name leaves the selection
    ''' unchanged, and an empty selection reads as an empty string.
    ''' </summary>
    Public Property EncodingMode() As String
        Get
            Select Case cmbVideoMode.SelectedIndex
                Case 0 : Return "bitrate"
                Case 1 : Return "crf"
                Case 2 : Return "quantizer"
                Case 3 : Return "2pass"
                Case 4 : Return "lossless"
                Case Else : Return ""
            End Select
        End Get
        Set(ByVal value As String)
            Select Case value.ToLower
                Case "bitrate" : cmbVideoMode.SelectedIndex = 0
                Case "crf" : cmbVideoMode.SelectedIndex = 1
                Case "quantizer" : cmbVideoMode.SelectedIndex = 2
                Case "2pass" : cmbVideoMode.SelectedIndex = 3
                Case "lossless" : cmbVideoMode.SelectedIndex = 4
            End Select
        End Set
    End Property

    Public Property Profile() As String
        Get
            ' No selection, or an item that is not an x264Profile, reads as high.
            Dim p As x264Profile = TryCast(cmbProfile.SelectedItem, x264Profile)
            If p Is Nothing Then Return "high"
            Return p.ID
        End Get
        Set(ByVal value As String)
            For Each p As x264Profile In cmbProfile.Items
                ' The value is trimmed and lowercased before matching, so High or " main " work;
                ' an unknown ID leaves the selection unchanged.
                If p.ID = value.Trim.ToLower Then cmbProfile.SelectedItem = p
            Next
        End Set
    End Property

    ''' <summary>
    ''' Locks what the H.264 profile forbids: Baseline has no B-frames, CABAC, weighted P
    ''' prediction or interlacing; Main and Baseline have no 8x8 transform.
    ''' </summary>
    Public Sub ApplyProfile(ByVal Profile As String)
        ' The Profile parameter hides the property, so these tests use the passed ID, compared
        ' case-sensitively.
        Dim baseline As Boolean = (Profile = "baseline")
        ' Settings are cleared before their boxes are disabled, so a locked box is not left
        ' checked.
        If baseline Then
            chkBFrames.Checked = False
            chkCABAC.Checked = False
            chkWeightP.Checked = False
            optProgressive.Checked = True
        End If
        chkBFrames.Enabled = Not baseline
        chkCABAC.Enabled = Not baseline
        chkWeightP.Enabled = Not baseline
        optInterlaced.Enabled = Not baseline
        If Profile <> "high" Then chk8x8dct.Checked = False
        ' The 8x8 transform box is also locked while All or None partitions are chosen, because
        ' with those choices the option builders do not read it.
        chk8x8dct.Enabled = (Profile = "high") And Not (chkPartitionsAll.Checked Or chkPartitionsNone.Checked)
    End Sub

    Public Property FourCC() As String
        Get
            ' Blank or auto, in any letter case and with spaces trimmed, reads as empty.
            If cmbFourCC.Text.Trim = "" Or cmbFourCC.Text.Trim.ToLower = "auto" Then Return ""
            Return cmbFourCC.Text.Trim
        End Get
        Set(ByVal value As String)
            ' auto is stored as an empty box, matching what the getter returns for it.
            If value.ToLower = "auto" Then value = ""
            cmbFourCC.Text = value
        End Set
    End Property

    Public Property Level() As String
        Get
            If cmbLevel.SelectedIndex <= 0 Then Return "auto"
            Return cmbLevel.Text
        End Get
        Set(ByVal value As String)
            ' A value not in the list selects the auto entry at index 0.
            If cmbLevel.Items.Contains(value) Then cmbLevel.SelectedItem = value Else cmbLevel.SelectedIndex = 0
        End Set
    End Property

    ''' <summary>"0" switches B-frames off; another count switches them on with that maximum.</summary>
    Public Property BFrames() As String
        Get
            If Not chkBFrames.Checked Then Return "0"
            Return numBFrameMax.Value.ToString
        End Get
        Set(ByVal value As String)
            If value = "0" Then
                chkBFrames.Checked = False
            Else
                chkBFrames.Checked = True
                ' The text is converted to a number for the up-down, so it must lie within that
                ' control's range.
                numBFrameMax.Value = value
            End If
        End Set
    End Property

    Public Property BFrameAdaptive() As String
        Get
            ' No selection reads as Fast, the same as index 1.
            Select Case cmbBAdaptive.SelectedIndex
                Case 0 : Return "Disabled"
                Case 2 : Return "Optimal"
                Case Else : Return "Fast"
            End Select
        End Get
        Set(ByVal value As String)
            ' Names and their digits are both accepted; an unknown value leaves the selection
            ' unchanged.
            Select Case value.ToLower
                Case "disabled", "none", "0" : cmbBAdaptive.SelectedIndex = 0
                Case "fast", "1" : cmbBAdaptive.SelectedIndex = 1
                Case "optimal", "2" : cmbBAdaptive.SelectedIndex = 2
            End Select
        End Set
    End Property

    Public ReadOnly Property BFrameAdaptive_Index() As String
        Get
            ' The numeric form used in the options; no selection gives 0.
            Return Math.Max(cmbBAdaptive.SelectedIndex, 0).ToString
        End Get
    End Property

    Public Property BPyramid() As String
        Get
            ' No selection reads as Normal.
            Select Case cmbBPyramid.SelectedIndex
                Case 0 : Return "None"
                Case 1 : Return "Strict"
                Case Else : Return "Normal"
            End Select
        End Get
        Set(ByVal value As String)
            Select Case value.ToLower
                Case "none", "0" : cmbBPyramid.SelectedIndex = 0
                Case "strict", "1" : cmbBPyramid.SelectedIndex = 1
                Case "normal", "2" : cmbBPyramid.SelectedIndex = 2
            End Select
        End Set
    End Property

    Public Property DirectPred() As String
        Get
            If cmbBFramePredictionMode.SelectedIndex < 0 Then Return "spatial"
            Return cmbBFramePredictionMode.Text.ToLower
        End Get
        Set(ByVal value As String)
            For i As Integer = 0 To cmbBFramePredictionMode.Items.Count - 1
                ' Matches on the lowercased item text; no match leaves the selection unchanged,
                ' and with duplicate texts the last match wins.
                If cmbBFramePredictionMode.Items(i).ToString.ToLower = value.ToLower Then cmbBFramePredictionMode.SelectedIndex = i
            Next
        End Set
    End Property

    ''' <summary>
    ''' The order must match cmbMEMethod's items, because the getter indexes this array by
    ''' SelectedIndex and X264Options maps the same indexes.
    ''' </summary>
    Private ReadOnly MEMethods() As String = {"dia", "hex", "umh", "esa", "tesa"}
    Public Property MEMethod() As String
        Get
            If cmbMEMethod.SelectedIndex < 0 Then Return "hex"
            Return MEMethods(cmbMEMethod.SelectedIndex)
        End Get
        Set(ByVal value As String)
            ' An unknown name gives IndexOf -1, raised to 0, so it selects dia.
            cmbMEMethod.SelectedIndex = Math.Max(Array.IndexOf(MEMethods, value.ToLower), 0)
        End Set
    End Property

    ''' <summary>"0" switches adaptive keyframes off; another value is the threshold.</summary>
    Public Property Scenecut() As String
        Get
            If Not chkKeyFrameAdaptive.Checked Then Return "0"
            Return numKeyFrameThreshold.Value.ToString
        End Get
        Set(ByVal value As String)
            If value = "0" Then
                chkKeyFrameAdaptive.Checked = False
            Else
                chkKeyFrameAdaptive.Checked = True
                numKeyFrameThreshold.Value = value
            End If
        End Set
    End Property

    Public Property AQMode() As String
        Get
            Return Math.Max(cmbAQMode.SelectedIndex, 0).ToString
        End Get
        Set(ByVal value As String)
            ' The text is converted to a list index, so "0", "1" and "2" select the matching
            ' entries.
            cmbAQMode.SelectedIndex = value
        End Set
    End Property

    ''' <summary>"0" is off; 1 and 2 are the entries of cmbTrellis.</summary>
    Public Property Trellis() As String
        Get
            If Not chkTrellis.Checked Then Return "0"
            Return (Math.Max(cmbTrellis.SelectedIndex, 0) + 1).ToString
        End Get
        Set(ByVal value As String)
            If value = "0" Then
                chkTrellis.Checked = False
            Else
                chkTrellis.Checked = True
                ' A value of 1 selects index 0 and 2 selects index 1.
                cmbTrellis.SelectedIndex = CInt(value) - 1
            End If
        End Set
    End Property

    ''' <summary>"0" is off; 1 and 2 are the entries of cmbWeightP.</summary>
    Public Property WeightP() As String
        Get
            If Not chkWeightP.Checked Then Return "0"
            Return (Math.Max(cmbWeightP.SelectedIndex, 0) + 1).ToString
        End Get
        Set(ByVal value As String)
            If value = "0" Then
                chkWeightP.Checked = False
            Else
                chkWeightP.Checked = True
                cmbWeightP.SelectedIndex = CInt(value) - 1
            End If
        End Set
    End Property

    Public Property OpenGOP() As String
        Get
            Return chkOpenGOP.Checked.ToString
        End Get
        Set(ByVal value As String)
            ' Boolean.Parse accepts True or False in any letter case, the same text the getter
            ' returns; other text throws.
            chkOpenGOP.Checked = Boolean.Parse(value)
        End Set
    End Property

    Public Property FieldOrder() As String
        Get
            If cmbFieldOrder.SelectedIndex = 1 Then Return "bff"
            Return "tff"
        End Get
        Set(ByVal value As String)
            ' Only the exact lowercase bff selects index 1; anything else selects tff.
            If value = "bff" Then cmbFieldOrder.SelectedIndex = 1 Else cmbFieldOrder.SelectedIndex = 0
        End Set
    End Property

    ''' <summary>The zone list without a leading or trailing "/".</summary>
    Public ReadOnly Property Zones() As String
        Get
            ' Spaces are trimmed, then slashes, then spaces again, so " /a/b/ " becomes "a/b".
            Return txtZones.Text.Trim.Trim("/"c).Trim
        End Get
    End Property

End Class
