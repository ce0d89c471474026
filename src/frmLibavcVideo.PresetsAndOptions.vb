Imports System.Xml
Partial Public Class frmLibavcVideo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets the Handles clauses in this class attach to these controls, such as
    ''' chkBFrames_CheckedChanged and cmbVideoMode_SelectedIndexChanged.
    ''' </summary>
    Friend WithEvents numBFrameStrategy As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBFrameScale As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBFrameRefine As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBFrameMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMaskBorder As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMaskDarkness As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMaskPBlock As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMaskScplx As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMaskTcplx As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMaskLumi As System.Windows.Forms.NumericUpDown
    Friend WithEvents numElimChroma As System.Windows.Forms.NumericUpDown
    Friend WithEvents numElimLuma As System.Windows.Forms.NumericUpDown
    Friend WithEvents numQuantizer As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbVideoMode As System.Windows.Forms.ComboBox
    Friend WithEvents numBitrate As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMV0Threshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkBFrames As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPreME As System.Windows.Forms.ComboBox
    Friend WithEvents chkQNS As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreME As System.Windows.Forms.CheckBox
    Friend WithEvents numQNS As System.Windows.Forms.NumericUpDown
    Friend WithEvents pMBD As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pRCStrategy As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pQuantType As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents numInitialComplexity As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMaxrate As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMinrate As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBitrateTolerance As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBufferSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents numVStrict As System.Windows.Forms.NumericUpDown

#Region "Preset XML data"
#Region "XML Load/Save"
    ''' <summary>
    ''' Builds the preset element from the controls' current state. The element is created by
    ''' ParentDoc, so it can only be appended into that same document, and this method leaves the
    ''' appending to the caller.
    ''' </summary>
    Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        ' LoadPreset_XMLFile checks this element name and the Codec attribute below before
        ' accepting a file.
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Video")

        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "libavcodec")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")

        ' FourCC is "" when the force checkbox is off. On load, a blank or "auto" value unticks
        ' the checkbox again through the property setter.
        XML_AppendChildElement(ParentDoc, XMLElem, "FourCC", FourCC)
        ' CStr and Decimal.ToString both format with the current culture. A fractional value such
        ' as 1.5 is written as "1,5" under a comma-decimal locale, so the reading side has to
        ' parse with the same culture.
        XML_AppendChildElement(ParentDoc, XMLElem, "VStrict", CStr(numVStrict.Value))
        ' Aspect follows the same rule: blank means unticked. Text such as "16/9" is kept with its
        ' slash.
        XML_AppendChildElement(ParentDoc, XMLElem, "Aspect", Aspect)

        ' Combo boxes are stored by SelectedIndex, not by text. Reordering or inserting items in
        ' any of them changes what older presets mean. An empty selection is saved as -1.
        XML_AppendChildElement(ParentDoc, XMLElem, "Mode", CStr(cmbVideoMode.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", CStr(numBitrate.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "Quantizer", CStr(numQuantizer.Value))

        XML_AppendChildElement(ParentDoc, XMLElem, "RCEquation", txtRC_equation.Text)
        ' Radio groups are stored as the tag of the checked button, as returned by
        ' GetSelectedRadioButtonTag.
        XML_AppendChildElement(ParentDoc, XMLElem, "RCStrategy", GetSelectedRadioButtonTag(pRCStrategy))
        XML_AppendChildElement(ParentDoc, XMLElem, "BitrateTolerance", numBitrateTolerance.Value.ToString)
        XML_AppendChildElement(ParentDoc, XMLElem, "Minrate", numMinrate.Value.ToString)
        XML_AppendChildElement(ParentDoc, XMLElem, "Maxrate", numMaxrate.Value.ToString)
        XML_AppendChildElement(ParentDoc, XMLElem, "BufferSize", numBufferSize.Value.ToString)

        XML_AppendChildElement(ParentDoc, XMLElem, "InitialOccupancy", numInitialOccupancy.Value.ToString)
        XML_AppendChildElement(ParentDoc, XMLElem, "InitialComplexity", numInitialComplexity.Value.ToString)

        ' The scene-change threshold saved here is the maximum whenever closed GOP is ticked,
        ' because chkCGOP_CheckedChanged forces it there.
        XML_AppendChildElement(ParentDoc, XMLElem, "KeyFrameMax", CStr(numKeyInt.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "SCThreshold", CStr(numSCThreshold.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "SCFactor", CStr(numSCFactor.Value))

        ' CStr of a Boolean writes "True" or "False", and every checkbox below is stored in that
        ' form.
        XML_AppendChildElement(ParentDoc, XMLElem, "CGOP", CStr(chkCGOP.Checked))

        ' With B-frames switched off, BFrameMax is written as "0" and the spinner value is
        ' dropped. The other B-frame settings below are still saved whatever the checkbox state.
        If chkBFrames.Checked Then
            XML_AppendChildElement(ParentDoc, XMLElem, "BFrameMax", CStr(numBFrameMax.Value))
        Else
            XML_AppendChildElement(ParentDoc, XMLElem, "BFrameMax", "0")
        End If
        XML_AppendChildElement(ParentDoc, XMLElem, "BFrameStrategy", CStr(numBFrameStrategy.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "BFrameSensitivity", CStr(numBFrameSensitivity.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "BFrameScale", CStr(numBFrameScale.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "BFrameRefine", CStr(numBFrameRefine.Value))

        ' MEMethod is saved by index, but FFmpegOptions and MEncOptions match cmbMEMethod.Text, so
        ' both depend on the item order staying the same.
        XML_AppendChildElement(ParentDoc, XMLElem, "MEMethod", CStr(cmbMEMethod.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "MECmp", CStr(cmbMECmp.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "MERange", CStr(numMERange.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "DiaSize", CStr(numDiaSize.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "LastPredictorCount", CStr(numLastPredictorCount.Value))
        If chkPreME.Checked Then
            ' PreME is shifted by one so that 0 can mean disabled. The first combo entry (index 0)
            ' is stored as "1" and the third as "3". Reading it back needs a subtraction of 1
            ' before selecting an item.
            XML_AppendChildElement(ParentDoc, XMLElem, "PreME", CStr(cmbPreME.SelectedIndex + 1))
        Else
            XML_AppendChildElement(ParentDoc, XMLElem, "PreME", "0")
        End If
        XML_AppendChildElement(ParentDoc, XMLElem, "PreCmp", CStr(cmbPreCmp.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "PreDiaSize", CStr(numPreDiaSize.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "SubCmp", CStr(cmbSubCmp.SelectedIndex))

        ' The option builders compare this quantization type tag with "mpeg".
        XML_AppendChildElement(ParentDoc, XMLElem, "QuantizationType", GetSelectedRadioButtonTag(pQuantType))
        XML_AppendChildElement(ParentDoc, XMLElem, "DCT", CStr(cmbDCT.SelectedIndex))
        ' As with PreME, 0 stands for disabled here, so the spinner value is only written when the
        ' checkbox is ticked.
        If chkQNS.Checked Then
            XML_AppendChildElement(ParentDoc, XMLElem, "QNS", CStr(numQNS.Value))
        Else
            XML_AppendChildElement(ParentDoc, XMLElem, "QNS", "0")
        End If
        XML_AppendChildElement(ParentDoc, XMLElem, "Trellis", CStr(chkTrellis.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "CBP", CStr(chkCBP.Checked))

        ' The macroblock decision tag is also passed unchanged as the -mbd value.
        XML_AppendChildElement(ParentDoc, XMLElem, "MBDecision", GetSelectedRadioButtonTag(pMBD))
        XML_AppendChildElement(ParentDoc, XMLElem, "MBCmp", CStr(cmbMBCmp.SelectedIndex))

        XML_AppendChildElement(ParentDoc, XMLElem, "QPEL", CStr(chkQPEL.Checked))
        ' QPELRefine is saved even while QPEL is unticked or disabled for the codec.
        XML_AppendChildElement(ParentDoc, XMLElem, "QPELRefine", CStr(numQPelRefine.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "MV0Threshold", CStr(numMV0Threshold.Value))

        XML_AppendChildElement(ParentDoc, XMLElem, "QPRD", CStr(chkQPRD.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "MV0", CStr(chkMV0.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "MV4", CStr(chk4MV.Checked))

        XML_AppendChildElement(ParentDoc, XMLElem, "QMin", CStr(numQMin.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "QMax", CStr(numQMax.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "QDiff", CStr(numQDiff.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "QBiasIntra", CStr(numQBiasIntra.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "QBiasInter", CStr(numQBiasInter.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "QFactorPI", CStr(numQFactorPI.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "QFactorPB", CStr(numQFactorPB.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "QOffsetPI", CStr(numQOffsetPI.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "QOffsetPB", CStr(numQOffsetPB.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "QScaleComp", CStr(numQScaleComp.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "QScaleBlur", CStr(numQScaleBlur.Value))

        XML_AppendChildElement(ParentDoc, XMLElem, "MaskBorder", CStr(numMaskBorder.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "MaskDarkness", CStr(numMaskDarkness.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "MaskLumi", CStr(numMaskLumi.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "MaskPBlock", CStr(numMaskPBlock.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "MaskScplx", CStr(numMaskScplx.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "MaskTcplx", CStr(numMaskTcplx.Value))

        XML_AppendChildElement(ParentDoc, XMLElem, "ElimChroma", CStr(numElimChroma.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "ElimLuma", CStr(numElimLuma.Value))

        ' Lambda limits are stored as the spinners' quantizer values. Conversion to lambda units
        ' happens only in the option builders.
        XML_AppendChildElement(ParentDoc, XMLElem, "LMin", CStr(numLMin.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "LMax", CStr(numLMax.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "MBLMin", CStr(numMBLMin.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "MBLMax", CStr(numMBLMax.Value))

        XML_AppendChildElement(ParentDoc, XMLElem, "OBMC", CStr(chkOBMC.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "UMV", CStr(chkUMV.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "AIV", CStr(chkAIV.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "AIC", CStr(chkAIC.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "SLICE", CStr(chkSLICE.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "ALT", CStr(chkALT.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "LowDelay", CStr(chkLOWDELAY.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "NonLinearQ", CStr(chkNON_LINEAR_Q.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "DataPartitioning", CStr(chkPART.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "NAQ", CStr(chkNAQ.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "BitExact", CStr(chkBITEXACT.Checked))

        Return XMLElem
    End Function

    ''' <summary>
    ''' Writes a complete preset file whose root holds the single codec element. It returns False
    ''' only when the save itself fails, after showing the message. Exceptions while building the
    ''' XML are outside the Try and reach the caller.
    ''' </summary>
    Function SavePreset_XMLFile(ByVal XMLFile As String) As Boolean
        Dim ParentDoc As New XmlDocument
        ' The declaration has no encoding or standalone attribute. It is appended before the root
        ' because XmlDocument requires the declaration to be the first node.
        Dim XMLDecl As XmlDeclaration = ParentDoc.CreateXmlDeclaration("1.0", Nothing, Nothing)

        ParentDoc.AppendChild(XMLDecl)

        ' The root carries its own Version attribute, separate from the codec element's.
        Dim XMLElem_Root As XmlElement = ParentDoc.CreateElement("FFCoder-Preset")

        ' The root has to exist in the document before the codec element is added under it.
        ParentDoc.AppendChild(XMLElem_Root)

        XML_AppendAttribute(ParentDoc, XMLElem_Root, "Version", "1.0")

        ' The element is built with this same ParentDoc. A node from another XmlDocument would be
        ' rejected by AppendChild.
        XMLElem_Root.AppendChild(GetPreset_XMLElement(ParentDoc))

        Try
            ' XmlDocument.Save replaces an existing file of the same name without asking.
            ParentDoc.Save(XMLFile)
        Catch ex As Exception
            ' Only the exception message is shown, so the user sees no stack trace or inner
            ' exception.
            MsgBox(ex.Message)
            Return False
        End Try
        Return True
    End Function
#End Region
#End Region
    ''' <summary>
    ''' Settings captured when the form loads; cmdCancel_Click loads them back to undo edits.
    ''' </summary>
    Private CancelBackup As XmlElement

    Public Sub Initialize()
        ' Sets the thread culture to CULTURE_EN_US, the culture that the CStr and ToString calls
        ' in the preset writer and option builders then use.
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        ' Every combo gets a selection, so SelectedIndex and Text are valid before any preset is
        ' loaded. These are only starting values.
        cmbVideoMode.SelectedIndex = 0
        cmbFourCC.SelectedIndex = 0
        cmbAspect.SelectedIndex = 1
        cmbMEMethod.SelectedIndex = 4
        cmbMECmp.SelectedIndex = 0
        cmbSubCmp.SelectedIndex = 0
        cmbPreCmp.SelectedIndex = 0
        cmbMBCmp.SelectedIndex = 0
        cmbPreME.SelectedIndex = 0
        cmbDCT.SelectedIndex = 0
        ' The tag carries the preset folder and the click handler for quick-load entries.
        ' AddHandler attaches the opening handler again on each call, so Initialize is meant to
        ' run once.
        miQuickLoad.Tag = New PresetMenuItem(folder_presets_codec_libavcodec, AddressOf miQuickLoadItem_Click)
        AddHandler miQuickLoad.DropDownOpening, AddressOf PresetMenuItem_DropDownOpening
    End Sub

    ''' <summary>
    ''' Enables the settings that the selected libavcodec codec knows; the option functions leave
    ''' out what is disabled here.
    ''' </summary>
    Public Sub Initialize_CodecSelectionChanged()
        ' Each codec name is compared exactly, so a codec outside these lists disables every
        ' codec-specific control below.
        Dim c As String = SelectedVideoCodec
        ' Both option builders check grpBFrames.Enabled, so B-frame options are written only for
        ' mpeg1video, mpeg2video and mpeg4.
        grpBFrames.Enabled = (c = "mpeg1video" Or c = "mpeg2video" Or c = "mpeg4")
        chkQPEL.Enabled = (c = "mpeg4")
        ' The refine spinner needs QPEL both available for the codec and ticked.
        numQPelRefine.Enabled = chkQPEL.Enabled And chkQPEL.Checked
        chkPART.Enabled = (c = "mpeg4")
        pQuantType.Enabled = (c = "mpeg4")
        chk4MV.Enabled = (c = "mpeg4" Or c = "h263p")
        chkAIC.Enabled = (c = "mpeg4" Or c = "h263p")
        chkALT.Enabled = (c = "mpeg2video" Or c = "mpeg4")
        chkNON_LINEAR_Q.Enabled = (c = "mpeg2video")
        chkLOWDELAY.Enabled = (c = "mpeg1video" Or c = "mpeg2video")
        chkOBMC.Enabled = (c = "h263p")
        chkUMV.Enabled = (c = "h263p")
        chkAIV.Enabled = (c = "h263p")
        chkSLICE.Enabled = (c = "h263p")
    End Sub

    Public Sub EncoderChanged()
        ' With no encoder chosen, the visibility is left as it was.
        If SelectedEncoder Is Nothing Then Exit Sub
        ' In auto mode with a target size, the option builders write %VBITRATE% instead of the
        ' spinner values. The mode panel and slider are therefore hidden and the label shown.
        lblTargetSizeEnabled.Visible = (SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled)
        pEncodingMode.Visible = Not lblTargetSizeEnabled.Visible
        pSlider.Visible = Not lblTargetSizeEnabled.Visible
    End Sub

    Public Sub LoadSafeDefaults()
        ' Called by the restore button and before each file load, so a load starts from these
        ' values.
        LoadPreset_XMLElement(DefaultSettings("libavcodec_video"))
    End Sub

    Public ReadOnly Property TwoPass() As Boolean
        Get
            ' True for auto encoding with a target size, whatever the mode, and for mode index 2.
            ' For example, auto with a target size and mode 0 still runs two passes.
            Return (SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled) Or cmbVideoMode.SelectedIndex = 2
        End Get
    End Property

    Public Property EncodingMode() As String
        Get
            ' Index -1, when nothing is selected, gives "".
            Select Case cmbVideoMode.SelectedIndex
                Case 0 : Return "bitrate"
                Case 1 : Return "quantizer"
                Case 2 : Return "2pass"
                Case Else : Return ""
            End Select
        End Get
        Set(ByVal value As String)
            ' Matching is case-insensitive, and any other string leaves the selection unchanged.
            Select Case value.ToLower
                Case "bitrate" : cmbVideoMode.SelectedIndex = 0
                Case "quantizer" : cmbVideoMode.SelectedIndex = 1
                Case "2pass" : cmbVideoMode.SelectedIndex = 2
            End Select
        End Set
    End Property

    ''' <summary>Empty unless a FourCC tag is forced.</summary>
    Public Property FourCC() As String
        Get
            ' Returns the trimmed text of the editable combo, so spaces around a typed tag are
            ' dropped.
            If Not chkFourCC.Checked Then Return ""
            Return cmbFourCC.Text.Trim
        End Get
        Set(ByVal value As String)
            ' "AUTO" and "Auto" also untick the checkbox, since the comparison lowercases the
            ' value.
            If value.Trim = "" Or value.ToLower = "auto" Then
                chkFourCC.Checked = False
            Else
                chkFourCC.Checked = True
                cmbFourCC.Text = value.Trim
            End If
        End Set
    End Property

    ''' <summary>Empty unless an aspect ratio such as "16/9" is set.</summary>
    Public Property Aspect() As String
        Get
            ' Returns the trimmed combo text, such as "16/9". FFmpegOptions turns the slash into a
            ' colon.
            If Not chkAspect.Checked Then Return ""
            Return cmbAspect.Text.Trim
        End Get
        Set(ByVal value As String)
            If value.Trim = "" Then
                chkAspect.Checked = False
            Else
                chkAspect.Checked = True
                cmbAspect.Text = value.Trim
            End If
        End Set
    End Property

    Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        Try
            ' A missing Version attribute gives Nothing here, and the resulting exception is
            ' caught below. Any other version returns False with no log entry.
            If root.Attributes("Version").Value <> "1.0" Then Return False
            ' FourCC and Aspect go through their property setters, so a missing element reads as
            ' "" and unticks the matching checkbox.
            FourCC = XML_GetChildValue(root, "FourCC", "")
            XML_LoadOption(root, "VStrict", numVStrict, 0)
            Aspect = XML_GetChildValue(root, "Aspect", "")
            ' Combos are restored by index, so a preset saved with a different item order selects
            ' a different entry.
            XML_LoadOption(root, "Mode", cmbVideoMode, 0, False)
            XML_LoadOption(root, "Bitrate", numBitrate, 0)
            XML_LoadOption(root, "Quantizer", numQuantizer, 0)
            XML_LoadOption(root, "RCEquation", txtRC_equation, 0)
            XML_LoadOption_RadioButton(root, "RCStrategy", pRCStrategy)
            XML_LoadOption(root, "BitrateTolerance", numBitrateTolerance, 0)
            XML_LoadOption(root, "Minrate", numMinrate, 0)
            XML_LoadOption(root, "Maxrate", numMaxrate, 0)
            XML_LoadOption(root, "BufferSize", numBufferSize, 0)
            XML_LoadOption(root, "InitialOccupancy", numInitialOccupancy, 0)
            XML_LoadOption(root, "InitialComplexity", numInitialComplexity, 0)
            XML_LoadOption(root, "KeyFrameMax", numKeyInt, 0)
            XML_LoadOption(root, "SCThreshold", numSCThreshold, 0)
            XML_LoadOption(root, "SCFactor", numSCFactor, 0)
            XML_LoadOption(root, "CGOP", chkCGOP, False)
            ' The same BFrameMax element first sets the checkbox. Only if the checkbox ends up
            ' ticked is it read again for the spinner, so otherwise numBFrameMax keeps its current
            ' value.
            XML_LoadOption(root, "BFrameMax", chkBFrames, False)
            If chkBFrames.Checked Then XML_LoadOption(root, "BFrameMax", numBFrameMax, 0)
            XML_LoadOption(root, "BFrameStrategy", numBFrameStrategy, 0)
            XML_LoadOption(root, "BFrameSensitivity", numBFrameSensitivity, 0)
            XML_LoadOption(root, "BFrameScale", numBFrameScale, 0)
            XML_LoadOption(root, "BFrameRefine", numBFrameRefine, 0)
            XML_LoadOption(root, "MEMethod", cmbMEMethod, 0, False)
            XML_LoadOption(root, "MECmp", cmbMECmp, 0, False)
            XML_LoadOption(root, "MERange", numMERange, 0)
            XML_LoadOption(root, "DiaSize", numDiaSize, 0)
            XML_LoadOption(root, "LastPredictorCount", numLastPredictorCount, 0)
            ' PreME is stored shifted by one, 0 meaning off.
            XML_LoadOption(root, "PreME", chkPreME, False)
            ' Same two-step pattern as BFrameMax: the combo is read from the element only when
            ' chkPreME ends up ticked.
            If chkPreME.Checked Then XML_LoadOption(root, "PreME", cmbPreME, -1, False)
            XML_LoadOption(root, "PreCmp", cmbPreCmp, 0, False)
            XML_LoadOption(root, "PreDiaSize", numPreDiaSize, 0)
            XML_LoadOption(root, "SubCmp", cmbSubCmp, 0, False)
            XML_LoadOption_RadioButton(root, "QuantizationType", pQuantType)
            XML_LoadOption(root, "DCT", cmbDCT, 0, False)
            XML_LoadOption(root, "QNS", chkQNS, False)
            ' QNS follows the same pattern: the spinner is loaded only when the checkbox ends up
            ' ticked.
            If chkQNS.Checked Then XML_LoadOption(root, "QNS", numQNS, 0)
            XML_LoadOption(root, "Trellis", chkTrellis, False)
            XML_LoadOption(root, "CBP", chkCBP, False)
            XML_LoadOption_RadioButton(root, "MBDecision", pMBD)
            XML_LoadOption(root, "MBCmp", cmbMBCmp, 0, False)
            XML_LoadOption(root, "QPEL", chkQPEL, False)
            ' Loaded whatever the QPEL state, mirroring the writer.
            XML_LoadOption(root, "QPELRefine", numQPelRefine, 0)
            XML_LoadOption(root, "MV0Threshold", numMV0Threshold, 0)
            XML_LoadOption(root, "QPRD", chkQPRD, False)
            XML_LoadOption(root, "MV0", chkMV0, False)
            XML_LoadOption(root, "MV4", chk4MV, False)
            XML_LoadOption(root, "QMin", numQMin, 0)
            XML_LoadOption(root, "QMax", numQMax, 0)
            XML_LoadOption(root, "QDiff", numQDiff, 0)
            XML_LoadOption(root, "QBiasIntra", numQBiasIntra, 0)
            XML_LoadOption(root, "QBiasInter", numQBiasInter, 0)
            XML_LoadOption(root, "QFactorPI", numQFactorPI, 0)
            XML_LoadOption(root, "QFactorPB", numQFactorPB, 0)
            XML_LoadOption(root, "QOffsetPI", numQOffsetPI, 0)
            XML_LoadOption(root, "QOffsetPB", numQOffsetPB, 0)
            XML_LoadOption(root, "QScaleComp", numQScaleComp, 0)
            XML_LoadOption(root, "QScaleBlur", numQScaleBlur, 0)
            XML_LoadOption(root, "MaskBorder", numMaskBorder, 0)
            XML_LoadOption(root, "MaskDarkness", numMaskDarkness, 0)
            XML_LoadOption(root, "MaskLumi", numMaskLumi, 0)
            XML_LoadOption(root, "MaskPBlock", numMaskPBlock, 0)
            XML_LoadOption(root, "MaskScplx", numMaskScplx, 0)
            XML_LoadOption(root, "MaskTcplx", numMaskTcplx, 0)
            XML_LoadOption(root, "ElimChroma", numElimChroma, 0)
            XML_LoadOption(root, "ElimLuma", numElimLuma, 0)
            XML_LoadOption(root, "LMin", numLMin, 0)
            XML_LoadOption(root, "LMax", numLMax, 0)
            XML_LoadOption(root, "MBLMin", numMBLMin, 0)
            XML_LoadOption(root, "MBLMax", numMBLMax, 0)
            XML_LoadOption(root, "OBMC", chkOBMC, False)
            XML_LoadOption(root, "UMV", chkUMV, False)
            XML_LoadOption(root, "AIV", chkAIV, False)
            XML_LoadOption(root, "AIC", chkAIC, False)
            XML_LoadOption(root, "SLICE", chkSLICE, False)
            XML_LoadOption(root, "ALT", chkALT, False)
            XML_LoadOption(root, "LowDelay", chkLOWDELAY, False)
            XML_LoadOption(root, "NonLinearQ", chkNON_LINEAR_Q, False)
            XML_LoadOption(root, "DataPartitioning", chkPART, False)
            XML_LoadOption(root, "NAQ", chkNAQ, False)
            XML_LoadOption(root, "BitExact", chkBITEXACT, False)
            ' Reached only when every element loaded without an exception.
            Return True
        Catch ex As Exception
            ' Controls set before the failing element keep their new values and the rest keep what
            ' they had. This is why the file-load callers load the defaults first.
            MsgLog &= ex.StackTrace & vbNewLine
            Return False
        End Try
    End Function

    Function LoadPreset_XMLFile(ByVal XMLFile As String) As Boolean
        Dim xDoc As New XmlDocument
        ' A missing file returns False with nothing logged, unlike a file that fails to parse.
        If Not My.Computer.FileSystem.FileExists(XMLFile) Then Return False
        Try
            xDoc.Load(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try
        ' Indexing an XmlNode by name returns its first child element of that name, or Nothing.
        ' Both levels must therefore be present.
        Dim root As XmlElement = xDoc("FFCoder-Preset")
        If root IsNot Nothing Then root = root("Preset-Codec-Video")
        ' The Codec attribute has to be exactly "libavcodec". GetAttribute returns "" when the
        ' attribute is absent, which also fails this test.
        If root Is Nothing OrElse root.GetAttribute("Codec") <> "libavcodec" Then
            MsgLog &= "This FFCoder libavcodec preset file is not valid!" & vbNewLine
            Return False
        End If
        ' The element's own Version check and the per-option loading happen in
        ' LoadPreset_XMLElement.
        Return LoadPreset_XMLElement(root)
    End Function

    ''' <summary>Lambda values are set as quantizers and passed to ffmpeg in its lambda units.</summary>
    Private Function Lambda(ByVal q As Decimal) As String
        ' Multiplies by 118 and rounds to an Integer. For example, 2 gives "236" and 31 gives
        ' "3658".
        Return CInt(q * 118).ToString
    End Function

    ''' <summary>
    ''' Options after ffmpeg's "-vcodec X" for the libavcodec codecs. Two-pass encodes name their
    ''' pass log after the target file and add it to the job's log list.
    ''' </summary>
    Public Function FFmpegOptions(ByRef j As Job, ByVal PassNumber As Integer) As String
        Dim s As String = ""
        If SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled Then
            ' For auto encoding with a target size, the literal token %VBITRATE% is written in
            ' place of a number.
            s &= " -b:v %VBITRATE%"
        Else
            Select Case cmbVideoMode.SelectedIndex
                ' Modes 0 and 2 both use the bitrate spinner; mode 2 differs only through TwoPass.
                ' With no selection, no rate option is written.
                Case 0, 2 : s &= " -b:v " & numBitrate.Value.ToString & "k"
                Case 1 : s &= " -qscale:v " & numQuantizer.Value.ToString
            End Select
        End If
        If TwoPass Then
            ' The log prefix is the target path. ffmpeg writes its first-stream log as that prefix
            ' plus "-0.log" (target movie.avi gives movie.avi-0.log), and that is the name added
            ' to PassLogFiles.
            Dim LogFN As String = j.TargetFile.FullPath
            j.PassLogFiles.Add(LogFN & "-0.log")
            s &= " -pass " & PassNumber.ToString & " -passlogfile """ & LogFN & """"
        End If
        ' -strict is always written from numVStrict, negative values included.
        s &= " -strict " & numVStrict.Value.ToString
        ' The stored "16/9" form becomes "16:9" for ffmpeg.
        If Aspect <> "" Then s &= " -aspect " & Aspect.Replace("/", ":")
        If txtRC_equation.Text.Trim <> "" Then s &= " -rc_eq """ & txtRC_equation.Text.Trim & """"
        ' Tolerance is always written, in kilobits with the k suffix, even when zero.
        s &= " -bt " & numBitrateTolerance.Value.ToString & "k"
        If numMaxrate.Value > 0 Then s &= " -maxrate " & numMaxrate.Value.ToString & "k"
        If numMinrate.Value > 0 Then s &= " -minrate " & numMinrate.Value.ToString & "k"
        If numBufferSize.Value > 0 Then
            s &= " -bufsize " & numBufferSize.Value.ToString & "k"
            ' The occupancy spinner acts as a percentage of the k-sized buffer. Buffer 1000 and
            ' occupancy 90 give 1000 × 10 × 90 = 900000.
            s &= " -rc_init_occupancy " & CLng(numBufferSize.Value * 10 * numInitialOccupancy.Value).ToString
        End If
        ' A zero value leaves the initial complexity out entirely.
        If numInitialComplexity.Value > 0 Then s &= " -rc_init_cplx " & numInitialComplexity.Value.ToString
        s &= " -g " & numKeyInt.Value.ToString
        s &= " -sc_threshold " & numSCThreshold.Value.ToString
        ' B-frame options need both a codec that enables the group and the checkbox, whatever the
        ' spinners hold.
        If grpBFrames.Enabled And chkBFrames.Checked Then
            s &= " -bf " & numBFrameMax.Value.ToString & " -b_strategy " & numBFrameStrategy.Value.ToString
            s &= " -brd_scale " & numBFrameScale.Value.ToString & " -bidir_refine " & numBFrameRefine.Value.ToString
            s &= " -b_sensitivity " & numBFrameSensitivity.Value.ToString
        End If
        ' Matched on the visible item text: "zero" and "X1" map to their methods, and every other
        ' item falls back to epzs.
        Select Case cmbMEMethod.Text
            Case "zero" : s &= " -motion_est zero"
            Case "X1" : s &= " -motion_est xone"
            Case Else : s &= " -motion_est epzs"
        End Select
        ' These comparison settings pass the combo index straight through as the numeric value, so
        ' the item order must follow those numbers.
        s &= " -cmp " & cmbMECmp.SelectedIndex & " -subcmp " & cmbSubCmp.SelectedIndex
        s &= " -precmp " & cmbPreCmp.SelectedIndex & " -mbcmp " & cmbMBCmp.SelectedIndex
        If numMERange.Value > 0 Then s &= " -me_range " & numMERange.Value.ToString
        s &= " -dia_size " & numDiaSize.Value.ToString & " -pre_dia_size " & numPreDiaSize.Value.ToString
        s &= " -last_pred " & numLastPredictorCount.Value.ToString
        ' The same +1 shift as in the preset: the first combo item is sent as -mepre 1.
        If chkPreME.Checked Then s &= " -mepre " & (cmbPreME.SelectedIndex + 1).ToString
        ' The tag of the checked macroblock-decision button is used directly as the -mbd value.
        s &= " -mbd " & GetSelectedRadioButtonTag(pMBD)
        s &= " -mv0_threshold " & numMV0Threshold.Value.ToString
        ' Sub-pixel refine is written only when QPEL is available for the codec and ticked,
        ' together with +qpel in the flags below.
        If chkQPEL.Enabled And chkQPEL.Checked Then s &= " -subq " & numQPelRefine.Value.ToString
        ' Index 0 writes no -dct, and neither does the "mlib" item.
        If cmbDCT.SelectedIndex > 0 And cmbDCT.Text <> "mlib" Then s &= " -dct " & cmbDCT.Text
        If chkQNS.Checked Then s &= " -quantizer_noise_shaping " & numQNS.Value.ToString
        If chkTrellis.Checked Then s &= " -trellis 1"
        ' The quantizer limits, and the factors and offsets below, are always written. The bias,
        ' mask and elimination values are written only when non-zero.
        s &= " -qmin " & numQMin.Value.ToString & " -qmax " & numQMax.Value.ToString & " -qdiff " & numQDiff.Value.ToString
        If numQBiasIntra.Value <> 0 Then s &= " -ibias " & numQBiasIntra.Value.ToString
        If numQBiasInter.Value <> 0 Then s &= " -pbias " & numQBiasInter.Value.ToString
        s &= " -i_qfactor " & numQFactorPI.Value.ToString & " -i_qoffset " & numQOffsetPI.Value.ToString
        s &= " -b_qfactor " & numQFactorPB.Value.ToString & " -b_qoffset " & numQOffsetPB.Value.ToString
        s &= " -qcomp " & numQScaleComp.Value.ToString & " -qblur " & numQScaleBlur.Value.ToString
        If numMaskLumi.Value <> 0 Then s &= " -lumi_mask " & numMaskLumi.Value.ToString
        If numMaskDarkness.Value <> 0 Then s &= " -dark_mask " & numMaskDarkness.Value.ToString
        If numMaskTcplx.Value <> 0 Then s &= " -tcplx_mask " & numMaskTcplx.Value.ToString
        If numMaskScplx.Value <> 0 Then s &= " -scplx_mask " & numMaskScplx.Value.ToString
        If numMaskPBlock.Value <> 0 Then s &= " -p_mask " & numMaskPBlock.Value.ToString
        If numMaskBorder.Value <> 0 Then s &= " -border_mask " & numMaskBorder.Value.ToString
        If numElimLuma.Value <> 0 Then s &= " -luma_elim_threshold " & numElimLuma.Value.ToString
        If numElimChroma.Value <> 0 Then s &= " -chroma_elim_threshold " & numElimChroma.Value.ToString
        ' Lambda limits go through Lambda, so spinner values 2 and 31 become -lmin 236 -lmax 3658.
        s &= " -lmin " & Lambda(numLMin.Value) & " -lmax " & Lambda(numLMax.Value)
        s &= " -mblmin " & Lambda(numMBLMin.Value) & " -mblmax " & Lambda(numMBLMax.Value)

        ' Each flag is added with a leading "+", as in "+qp_rd+mv0". The whole option is left out
        ' when none is set.
        Dim mpv As String = ""
        If chkQPRD.Checked Then mpv &= "+qp_rd"
        ' cbp_rd requires chkCBP to be enabled, which chkTrellis_CheckedChanged ties to trellis.
        If chkCBP.Enabled And chkCBP.Checked Then mpv &= "+cbp_rd"
        If chkMV0.Checked Then mpv &= "+mv0"
        If chkNAQ.Checked Then mpv &= "+naq"
        If mpv <> "" Then s &= " -mpv_flags " & mpv

        ' Codec-specific flags also require their checkbox to be enabled by
        ' Initialize_CodecSelectionChanged, so a tick on a disabled box is ignored.
        Dim flags As String = ""
        If chkCGOP.Checked Then flags &= "+cgop"
        If chkQPEL.Enabled And chkQPEL.Checked Then flags &= "+qpel"
        If chk4MV.Enabled And chk4MV.Checked Then flags &= "+mv4"
        If chkAIC.Enabled And chkAIC.Checked Then flags &= "+aic"
        If chkLOWDELAY.Enabled And chkLOWDELAY.Checked Then flags &= "+low_delay"
        If chkBITEXACT.Checked Then flags &= "+bitexact"
        ' For example, CGOP and bitexact ticked give " -flags +cgop+bitexact".
        If flags <> "" Then s &= " -flags " & flags

        ' The remaining codec-specific switches follow the same enabled-and-checked rule.
        If pQuantType.Enabled And GetSelectedRadioButtonTag(pQuantType) = "mpeg" Then s &= " -mpeg_quant 1"
        If chkPART.Enabled And chkPART.Checked Then s &= " -data_partitioning 1"
        If chkALT.Enabled And chkALT.Checked Then s &= " -alternate_scan 1"
        If chkNON_LINEAR_Q.Enabled And chkNON_LINEAR_Q.Checked Then s &= " -non_linear_quant 1"
        If chkOBMC.Enabled And chkOBMC.Checked Then s &= " -obmc 1"
        If chkUMV.Enabled And chkUMV.Checked Then s &= " -umv 1"
        If chkAIV.Enabled And chkAIV.Checked Then s &= " -aiv 1"
        If chkSLICE.Enabled And chkSLICE.Checked Then s &= " -structured_slices 1"
        Return s
    End Function

    ''' <summary>
    ''' The video part of MEncoder's -lavcopts, each option with a leading ":"; the caller writes
    ''' vcodec and the pass log. Settings that MEncoder has no suboption for go to libavcodec
    ''' through its "o=" list.
    ''' </summary>
    Public Function MEncOptions(ByRef j As Job, ByVal PassNumber As Integer) As String
        Dim s As String = ""
        ' o gathers its entries in the order added. They are joined with commas into the single o=
        ' suboption at the end.
        Dim o As New List(Of String)
        If SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled Then
            ' The same %VBITRATE% token as in FFmpegOptions, written for auto encoding with a
            ' target size.
            s &= ":vbitrate=%VBITRATE%"
        Else
            Select Case cmbVideoMode.SelectedIndex
                Case 0, 2 : s &= ":vbitrate=" & numBitrate.Value.ToString
                Case 1 : s &= ":vqscale=" & numQuantizer.Value.ToString
            End Select
        End If
        If TwoPass Then
            ' Only the pass number is set here. Unlike FFmpegOptions, no log name is built and
            ' nothing is added to PassLogFiles.
            s &= ":vpass=" & PassNumber.ToString
            ' The first of the two passes adds turbo.
            If PassNumber = 1 Then s &= ":turbo"
        End If
        s &= ":vstrict=" & numVStrict.Value.ToString
        ' MEncoder gets the aspect with its slash kept, such as "16/9".
        If Aspect <> "" Then s &= ":aspect=" & Aspect
        If txtRC_equation.Text.Trim <> "" Then o.Add("rc_eq=""" & txtRC_equation.Text.Trim & """")
        s &= ":vratetol=" & numBitrateTolerance.Value.ToString
        If numMaxrate.Value > 0 Then s &= ":vrc_maxrate=" & numMaxrate.Value.ToString
        If numMinrate.Value > 0 Then s &= ":vrc_minrate=" & numMinrate.Value.ToString
        If numBufferSize.Value > 0 Then
            s &= ":vrc_buf_size=" & numBufferSize.Value.ToString
            ' The same percentage given as a fraction; occupancy 90 becomes 0.9.
            s &= ":vrc_init_occupancy=" & (numInitialOccupancy.Value / 100).ToString
        End If
        If numInitialComplexity.Value > 0 Then o.Add("rc_init_cplx=" & numInitialComplexity.Value.ToString)
        s &= ":keyint=" & numKeyInt.Value.ToString
        ' sc_threshold, motion_est, lmin and lmax are always added, so the o list is never empty.
        o.Add("sc_threshold=" & numSCThreshold.Value.ToString)
        If chkCGOP.Checked Then s &= ":cgop"
        If grpBFrames.Enabled And chkBFrames.Checked Then
            s &= ":vmax_b_frames=" & numBFrameMax.Value.ToString & ":vb_strategy=" & numBFrameStrategy.Value.ToString
            s &= ":brd_scale=" & numBFrameScale.Value.ToString & ":bidir_refine=" & numBFrameRefine.Value.ToString
            s &= ":b_sensitivity=" & numBFrameSensitivity.Value.ToString
        End If
        Select Case cmbMEMethod.Text
            Case "zero" : o.Add("motion_est=zero")
            Case "X1" : o.Add("motion_est=xone")
            Case Else : o.Add("motion_est=epzs")
        End Select
        s &= ":cmp=" & cmbMECmp.SelectedIndex & ":subcmp=" & cmbSubCmp.SelectedIndex
        s &= ":precmp=" & cmbPreCmp.SelectedIndex & ":mbcmp=" & cmbMBCmp.SelectedIndex
        If numMERange.Value > 0 Then s &= ":me_range=" & numMERange.Value.ToString
        s &= ":dia=" & numDiaSize.Value.ToString & ":predia=" & numPreDiaSize.Value.ToString
        s &= ":last_pred=" & numLastPredictorCount.Value.ToString
        ' Unlike FFmpegOptions, an explicit preme=0 is written when pre-motion estimation is off.
        If chkPreME.Checked Then s &= ":preme=" & (cmbPreME.SelectedIndex + 1).ToString Else s &= ":preme=0"
        s &= ":mbd=" & GetSelectedRadioButtonTag(pMBD)
        s &= ":mv0_threshold=" & numMV0Threshold.Value.ToString
        ' qpel and subq are written together, only when chkQPEL is both enabled and ticked.
        If chkQPEL.Enabled And chkQPEL.Checked Then s &= ":qpel:subq=" & numQPelRefine.Value.ToString
        If chk4MV.Enabled And chk4MV.Checked Then s &= ":v4mv"
        If chkAIC.Enabled And chkAIC.Checked Then s &= ":aic"
        If pQuantType.Enabled And GetSelectedRadioButtonTag(pQuantType) = "mpeg" Then s &= ":mpeg_quant"
        ' Math.Max turns no selection (-1) into 0. Here the index is passed for every item, "mlib"
        ' included.
        s &= ":vfdct=" & Math.Max(cmbDCT.SelectedIndex, 0).ToString
        If chkQNS.Checked Then o.Add("quantizer_noise_shaping=" & numQNS.Value.ToString)
        If chkTrellis.Checked Then s &= ":trell"
        s &= ":vqmin=" & numQMin.Value.ToString & ":vqmax=" & numQMax.Value.ToString & ":vqdiff=" & numQDiff.Value.ToString
        s &= ":vi_qfactor=" & numQFactorPI.Value.ToString & ":vi_qoffset=" & numQOffsetPI.Value.ToString
        s &= ":vb_qfactor=" & numQFactorPB.Value.ToString & ":vb_qoffset=" & numQOffsetPB.Value.ToString
        s &= ":vqcomp=" & numQScaleComp.Value.ToString & ":vqblur=" & numQScaleBlur.Value.ToString
        If numMaskLumi.Value <> 0 Then s &= ":lumi_mask=" & numMaskLumi.Value.ToString
        If numMaskDarkness.Value <> 0 Then s &= ":dark_mask=" & numMaskDarkness.Value.ToString
        If numMaskTcplx.Value <> 0 Then s &= ":tcplx_mask=" & numMaskTcplx.Value.ToString
        If numMaskScplx.Value <> 0 Then s &= ":scplx_mask=" & numMaskScplx.Value.ToString
        If numMaskPBlock.Value <> 0 Then s &= ":p_mask=" & numMaskPBlock.Value.ToString
        If numMaskBorder.Value <> 0 Then o.Add("border_mask=" & numMaskBorder.Value.ToString)
        If numElimLuma.Value <> 0 Then o.Add("luma_elim_threshold=" & numElimLuma.Value.ToString)
        If numElimChroma.Value <> 0 Then o.Add("chroma_elim_threshold=" & numElimChroma.Value.ToString)
        ' Lambda limits are converted here, so 2 gives lmin=236.
        o.Add("lmin=" & Lambda(numLMin.Value)) : o.Add("lmax=" & Lambda(numLMax.Value))
        ' The macroblock limits go out as the spinner values themselves, without Lambda, unlike in
        ' FFmpegOptions.
        s &= ":mblmin=" & numMBLMin.Value.ToString & ":mblmax=" & numMBLMax.Value.ToString
        Dim mpv As String = ""
        If chkQPRD.Checked Then mpv &= "+qp_rd"
        If chkCBP.Enabled And chkCBP.Checked Then mpv &= "+cbp_rd"
        If chkMV0.Checked Then mpv &= "+mv0"
        If chkNAQ.Checked Then mpv &= "+naq"
        If mpv <> "" Then o.Add("mpv_flags=" & mpv)
        Dim flags As String = ""
        If chkLOWDELAY.Enabled And chkLOWDELAY.Checked Then flags &= "+low_delay"
        If chkBITEXACT.Checked Then flags &= "+bitexact"
        ' Only low_delay and bitexact go into flags here; cgop, qpel, v4mv and aic were already
        ' written as their own suboptions above.
        If flags <> "" Then o.Add("flags=" & flags)
        If chkPART.Enabled And chkPART.Checked Then s &= ":vdpart"
        If chkALT.Enabled And chkALT.Checked Then s &= ":alt"
        If chkNON_LINEAR_Q.Enabled And chkNON_LINEAR_Q.Checked Then o.Add("non_linear_quant=1")
        If chkOBMC.Enabled And chkOBMC.Checked Then o.Add("obmc=1")
        If chkUMV.Enabled And chkUMV.Checked Then o.Add("umv=1")
        If chkAIV.Enabled And chkAIV.Checked Then o.Add("aiv=1")
        If chkSLICE.Enabled And chkSLICE.Checked Then o.Add("structured_slices=1")
        ' The result ends like
        ' ":vbitrate=800...:o=sc_threshold=40,motion_est=epzs,lmin=236,lmax=3658".
        Return s & ":o=" & String.Join(",", o.ToArray)
    End Function

#Region "Form"
    Private Sub frmLibavcVideo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Form.Load runs only before the first showing, so the Cancel snapshot is taken once per
        ' form instance.
        CancelBackup = GetPreset_XMLElement(New XmlDocument)
        ' Sets the mode panel and label visibility for the encoder chosen at that time.
        EncoderChanged()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Closing keeps the edited controls; nothing is written to a file here.
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Controls go back to the Load-time snapshot before the form closes.
        LoadPreset_XMLElement(CancelBackup)
        Me.Close()
    End Sub

    Private Sub cmdRestoreDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestoreDefaults.Click
        LoadSafeDefaults()
    End Sub

    Private Sub tcMain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcMain.KeyPress
        ' Enter and Escape both close the form as OK does, keeping the current settings. Marking
        ' the key handled stops the tab control from processing it further.
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub miFile_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFile.DropDownOpening
        ' Counts the files in the preset folder and all its subfolders. GetFiles throws if the
        ' folder does not exist.
        If My.Computer.FileSystem.GetFiles(folder_presets_codec_libavcodec, FileIO.SearchOption.SearchAllSubDirectories).Count > 0 Then
            miQuickLoad.Enabled = True
            ' Adding an item gives miQuickLoad a drop-down to open, which raises the
            ' DropDownOpening event hooked in Initialize.
            miQuickLoad.DropDownItems.Add(New ToolStripMenuItem())
        Else
            miQuickLoad.Enabled = False
        End If
    End Sub

    Private Sub miQuickLoadItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The clicked item's Tag holds the PresetMenuItem, whose Path names the preset file.
        Dim mi As PresetMenuItem = CType(sender, ToolStripMenuItem).Tag
        ' Cleared first, so the log shown afterwards holds only this load's messages.
        MsgLog = ""
        ' Defaults come first, so options that the file does not reach or that fail to load keep
        ' their default values.
        LoadSafeDefaults()
        LoadPreset_XMLFile(mi.Path)
        If MsgLog <> "" Then frmStatusLog.ShowLog(MsgLog)
    End Sub

    Private Sub miSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSave.Click
        dlgPresetSave.InitialDirectory = folder_presets_codec_libavcodec
        ' Only a confirmed dialog saves. SavePreset_XMLFile shows its own message on failure.
        If dlgPresetSave.ShowDialog = Windows.Forms.DialogResult.OK Then SavePreset_XMLFile(dlgPresetSave.FileName)
    End Sub

    Private Sub miLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miLoad.Click
        dlgPresetOpen.InitialDirectory = folder_presets_codec_libavcodec
        If dlgPresetOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            MsgLog = ""
            ' As with quick load, MsgLog is cleared and the defaults are loaded before the file.
            LoadSafeDefaults()
            LoadPreset_XMLFile(dlgPresetOpen.FileName)
            If MsgLog <> "" Then frmStatusLog.ShowLog(MsgLog)
        End If
    End Sub

    Private Sub cmbVideoMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVideoMode.SelectedIndexChanged
        ' The bitrate applies to modes 0 and 2; the quantizer and slider apply to mode 1 only.
        numBitrate.Enabled = (cmbVideoMode.SelectedIndex <> 1)
        numQuantizer.Enabled = (cmbVideoMode.SelectedIndex = 1)
        pSlider.Enabled = (cmbVideoMode.SelectedIndex = 1)
    End Sub

    Private Sub trbQuality_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbQuality.ValueChanged
        ' The slider only drives the quantizer spinner, which is what the option builders and the
        ' preset read.
        numQuantizer.Value = trbQuality.Value
    End Sub

    Private Sub chkFourCC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFourCC.CheckedChanged
        cmbFourCC.Enabled = chkFourCC.Checked
    End Sub

    Private Sub chkAspect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAspect.CheckedChanged
        cmbAspect.Enabled = chkAspect.Checked
    End Sub

    Private Sub chkBFrames_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBFrames.CheckedChanged
        ' One Enabled switch covers all five B-frame spinners. Their values are still saved and
        ' loaded while disabled.
        For Each c As Control In New Control() {numBFrameMax, numBFrameStrategy, numBFrameScale, numBFrameRefine, numBFrameSensitivity}
            c.Enabled = chkBFrames.Checked
        Next
    End Sub

    Private Sub chkPreME_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPreME.CheckedChanged
        cmbPreME.Enabled = chkPreME.Checked
    End Sub

    Private Sub chkQNS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkQNS.CheckedChanged
        numQNS.Enabled = chkQNS.Checked
    End Sub

    Private Sub chkQPEL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkQPEL.CheckedChanged
        numQPelRefine.Enabled = chkQPEL.Checked
    End Sub

    ''' <summary>
    ''' libavcodec closes GOPs only with scene change detection off, which is the highest threshold.
    ''' </summary>
    Private Sub chkCGOP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCGOP.CheckedChanged
        ' Unticking re-enables the threshold but leaves it at the maximum.
        If chkCGOP.Checked Then numSCThreshold.Value = numSCThreshold.Maximum
        numSCThreshold.Enabled = Not chkCGOP.Checked
    End Sub

    ''' <summary>Rate distortion optimization for CBP needs trellis quantization.</summary>
    Private Sub chkTrellis_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrellis.CheckedChanged
        ' Both option builders test chkCBP.Enabled, so cbp_rd is dropped whenever trellis is off.
        chkCBP.Enabled = chkTrellis.Checked
    End Sub
#End Region

End Class
