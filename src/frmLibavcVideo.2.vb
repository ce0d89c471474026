Imports System.Xml
Partial Public Class frmLibavcVideo
    Inherits System.Windows.Forms.Form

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
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Video")

        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "libavcodec")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")

        XML_AppendChildElement(ParentDoc, XMLElem, "FourCC", FourCC)
        ' CStr and Decimal.ToString both format with the current culture. A fractional value such
        ' as 1.5 is written as "1,5" under a comma-decimal locale, so the reading side has to
        ' parse with the same culture.
        XML_AppendChildElement(ParentDoc, XMLElem, "VStrict", CStr(numVStrict.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "Aspect", Aspect)

        ' Combo boxes are stored by SelectedIndex, not by text. Reordering or inserting items in
        ' any of them changes what older presets mean. An empty selection is saved as -1.
        XML_AppendChildElement(ParentDoc, XMLElem, "Mode", CStr(cmbVideoMode.SelectedIndex))
        XML_AppendChildElement(ParentDoc, XMLElem, "Bitrate", CStr(numBitrate.Value))
        XML_AppendChildElement(ParentDoc, XMLElem, "Quantizer", CStr(numQuantizer.Value))

        XML_AppendChildElement(ParentDoc, XMLElem, "RCEquation", txtRC_equation.Text)
        XML_AppendChildElement(ParentDoc, XMLElem, "RCStrategy", GetSelectedRadioButtonTag(pRCStrategy))
        XML_AppendChildElement(ParentDoc, XMLElem, "BitrateTolerance", numBitrateTolerance.Value.ToString)
        XML_AppendChildElement(ParentDoc, XMLElem, "Minrate", numMinrate.Value.ToString)
        XML_AppendChildElement(ParentDoc, XMLElem, "Maxrate", numMaxrate.Value.ToString)
        XML_AppendChildElement(ParentDoc, XMLElem, "BufferSize", numBufferSize.Value.ToString)

        XML_AppendChildElement(ParentDoc, XMLElem, "InitialOccupancy", numInitialOccupancy.Value.ToString)
        XML_AppendChildElement(ParentDoc, XMLElem, "InitialComplexity", numInitialComplexity.Value.ToString)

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

        XML_AppendChildElement(ParentDoc, XMLElem, "MBDecision", GetSelectedRadioButtonTag(pMBD))
        XML_AppendChildElement(ParentDoc, XMLElem, "MBCmp", CStr(cmbMBCmp.SelectedIndex))

        XML_AppendChildElement(ParentDoc, XMLElem, "QPEL", CStr(chkQPEL.Checked))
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
End Class
