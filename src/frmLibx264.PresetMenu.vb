' Converts MeGUI x264 preset XML files into this form's own preset format, loads and saves presets
' through the File menu, and keeps dependent encoder controls enabled or disabled as their parent
' settings change. An import saves the current session first. Then, for each chosen file,
' ImportPreset_XMLFile_MeGUI checks the root, Name and Settings elements, resets the controls with
' LoadSafeDefaults, maps each MeGUI tag onto a control in LoadPreset_XMLElement_MeGUI, and writes
' the result back out with SavePreset_XMLFile_FFCoder. The session is restored afterwards. Every
' step appends to the shared MsgLog string, which the menu handlers clear beforehand and show in
' frmStatusLog afterwards.
Imports System.IO
Imports System.Xml

Partial Public Class frmLibx264
    Inherits System.Windows.Forms.Form

#Region "MeGUI Import"

    'Load Preset From XMLElement Method
    Public Function LoadPreset_XMLElement_MeGUI(ByVal root As XmlElement) As Boolean

        ' Any exception from the lookups or conversions below is logged and turns into a False
        ' result. Controls already assigned before the failure keep their new values.
        Try

            'profile
            Profile = XML_GetChildValue(root, "Profile", "high")


            'Encoding Mode
            Dim mode As String = XML_GetChildValue(root, "EncodingMode", "0")
            ' Maps MeGUI's numeric encoding mode onto this combo's order (0 average bitrate, 1
            ' constant quantizer, 2 RC with constant quantizer, 3 two pass, 4 lossless). For
            ' example, mode "4" gives index 3 and mode "9" gives index 1. An unrecognised value
            ' leaves the index that LoadSafeDefaults set.
            If mode = "0" Then
                cmbVideoMode.SelectedIndex = 0
            ElseIf mode = "1" Then
                cmbVideoMode.SelectedIndex = 2
            ElseIf mode = "2" OrElse mode = "3" OrElse mode = "4" OrElse mode = "5" OrElse mode = "6" OrElse mode = "7" OrElse mode = "8" Then
                cmbVideoMode.SelectedIndex = 3
            ElseIf mode = "9" Then
                cmbVideoMode.SelectedIndex = 1
            End If

            ' Lossless overrides whatever mode was chosen above, and ToLower makes "True" and
            ' "TRUE" match as well.
            If XML_GetChildValue(root, "Lossless", "false").ToLower = "true" Then
                cmbVideoMode.SelectedIndex = 4
            End If

            'ratecontrol matters
            Select Case cmbVideoMode.SelectedIndex
                ' The branch depends on the index settled above, so the mode must be resolved
                ' first. Indexes 0 and 3 read a bitrate, and index 2 reads the same
                ' BitrateQuantizer tag into the quantizer box instead. Lossless (4) reads neither.
                Case 0, 3
                    XML_LoadOption(root, "BitrateQuantizer", numBitrate, 0)
                Case 1
                    XML_LoadOption(root, "QuantizerCRF", numQuantizer, 0)
                Case 2
                    XML_LoadOption(root, "BitrateQuantizer", numQuantizer, 0)
            End Select

            ' The tolerance is loaded whatever the mode is.
            XML_LoadOption(root, "BitrateVariance", numBitrateTolerance, 0)

            ' A missing, empty or "-1" buffer size all end with 0 in the control. Because this
            ' uses And rather than AndAlso, both tests always run.
            If XML_NonEmptyTagExists(root, "VBVBufferSize") And _
                Not (XML_GetChildValue(root, "VBVBufferSize", "-1") = "-1") Then
                XML_LoadOption(root, "VBVBufferSize", numVBVBufferSize, 0)
            Else
                numVBVBufferSize.Value = 0
            End If

            ' Same rule as the buffer size: absent or "-1" gives 0.
            If XML_NonEmptyTagExists(root, "VBVMaxBitrate") And _
                Not (XML_GetChildValue(root, "VBVMaxBitrate", "-1") = "-1") Then
                XML_LoadOption(root, "VBVMaxBitrate", numVBVMaxrate, 0)
            Else
                numVBVMaxrate.Value = 0
            End If

            ' CDec converts the raw text directly, so non-numeric text throws and is reported
            ' through the Catch below. A missing tag gives 90.
            numInitialOccupancy.Value = CDec(XML_GetChildValue(root, "VBVInitialBuffer", "90"))

            ' The remaining numeric tags are copied one to one onto their NumericUpDown controls.
            XML_LoadOption(root, "QuantCompression", numQComp, 0)

            XML_LoadOption(root, "TempComplexityBlur", numComplexityBlur, 0)
            XML_LoadOption(root, "TempQuanBlurCC", numQScaleBlur, 0)

            XML_LoadOption(root, "MinQuantizer", numQMin, 0)
            XML_LoadOption(root, "MaxQuantizer", numQMax, 0)
            XML_LoadOption(root, "MaxQuantDelta", numQDelta, 0)

            XML_LoadOption(root, "ChromaQPOffset", numChromaOffset, 0)

            XML_LoadOption(root, "IPRatio", numIPRatio, 0)
            XML_LoadOption(root, "PBRatio", numPBRatio, 0)

            XML_LoadOption(root, "DeadZoneInter", numDeadzoneInter, 0)
            XML_LoadOption(root, "DeadZoneIntra", numDeadzoneIntra, 0)

            XML_LoadOption(root, "KeyframeInterval", numKeyIntMax, 0)
            XML_LoadOption(root, "MinGOPSize", numKeyIntMin, 0)

            ' One tag, SCDSensitivity, feeds both the adaptive keyframe checkbox and the threshold
            ' value.
            XML_LoadOption(root, "SCDSensitivity", chkKeyFrameAdaptive, False)
            XML_LoadOption(root, "SCDSensitivity", numKeyFrameThreshold, 0)

            ' NbBframes drives the checkbox. BFrameMax is read only when that box ends up checked,
            ' so a preset without B-frames keeps the default maximum.
            XML_LoadOption(root, "NbBframes", chkBFrames, False)
            If chkBFrames.Checked Then XML_LoadOption(root, "BFrameMax", numBFrameMax, 0)
            XML_LoadOption(root, "BframeBias", numBFrameBias, 0)
            XML_LoadOption(root, "BframePredictionMode", cmbBFramePredictionMode, 0, False)
            ' Both values are assigned as raw text, with "Fast" and "Normal" passed as fallbacks.
            BFrameAdaptive = XML_GetChildValue(root, "NewAdaptiveBFrames", "Fast")
            BPyramid = XML_GetChildValue(root, "BFramePyramid", "Normal")
            XML_LoadOption(root, "WeightedBPrediction", chkWeightB, False)

            XML_LoadOption(root, "Cabac", chkCABAC, False)

            ' When the interlaced option is not set, progressive is checked explicitly so that one
            ' of the pair is always selected.
            XML_LoadOption(root, "EncodeInterlaced", optInterlaced, False)
            If optInterlaced.Checked = False Then
                optProgressive.Checked = True
            End If

            ' The deblock strength values are loaded even when deblocking is off; the checkbox
            ' handler only changes whether they are enabled.
            XML_LoadOption(root, "Deblock", chkDeblock, False)
            XML_LoadOption(root, "AlphaDeblock", numDeblockAlpha, 0)
            XML_LoadOption(root, "BetaDeblock", numDeblockBeta, 0)

            ' Motion estimation settings. Loading numSubME and numReferenceFrames fires their
            ' ValueChanged handlers, which update chkChromaME and chkMixedReferences.
            XML_LoadOption(root, "NbRefFrames", numReferenceFrames, 0)
            XML_LoadOption(root, "METype", cmbMEMethod, 0, False)
            XML_LoadOption(root, "SubPelRefinement", numSubME, 0)
            XML_LoadOption(root, "MERange", numMERange, 0)

            ' Loading these checkboxes fires p8x8_Changed and dct8x8_Changed, which can be
            ' overridden later by EnablePartitions when the All or None box is set.
            XML_LoadOption(root, "AdaptiveDCT", chk8x8dct, False)
            XML_LoadOption(root, "P8x8mv", chk8x8p, False)
            XML_LoadOption(root, "I4x4mv", chk4x4i, False)
            XML_LoadOption(root, "P4x4mv", chk4x4p, False)
            XML_LoadOption(root, "B8x8mv", chk8x8b, False)
            XML_LoadOption(root, "I8x8mv", chk8x8i, False)

            ' Checking All or None fires its handler, which unchecks the other box and disables
            ' the individual partition boxes. "2" clears both so the individual boxes stay
            ' editable. Other values leave both as the defaults set them.
            Dim key As String = XML_GetChildValue(root, "MacroBlockOptions", "0")
            If key = "0" Then 'all
                chkPartitionsAll.Checked = True
            ElseIf key = "1" Then 'none
                chkPartitionsNone.Checked = True
            ElseIf key = "2" Then
                chkPartitionsAll.Checked = False
                chkPartitionsNone.Checked = False
            End If

            ' Both loads read X264Trellis. The combo is set only when the checkbox ended up
            ' checked.
            XML_LoadOption(root, "X264Trellis", chkTrellis, False)
            If chkTrellis.Checked Then XML_LoadOption(root, "X264Trellis", cmbTrellis, -1, False)

            XML_LoadOption(root, "ChromaME", chkChromaME, False)

            XML_LoadOption(root, "noFastPSkip", chkFastPSkip, True)

            XML_LoadOption(root, "MixedRefs", chkMixedReferences, False)

            XML_LoadOption(root, "NoDCTDecimate", chkDCTDecimate, True)

            XML_LoadOption(root, "PsyRDO", numPsyRD, 0)
            XML_LoadOption(root, "PsyTrellis", numPsyTrellis, 0)
            ' AQMode is assigned as raw text, with "1" as the fallback.
            AQMode = XML_GetChildValue(root, "AQmode", "1")
            XML_LoadOption(root, "AQstrength", numAQStrength, 0)

            ' A level of "15", which is also the fallback, selects the first entry. Any other
            ' value goes through the generic combo loader.
            Dim ix As String = XML_GetChildValue(root, "Level", "15")
            If ix = "15" Then
                cmbLevel.SelectedIndex = 0
            Else
                XML_LoadOption(root, "Level", cmbLevel, 1, False)
            End If

            XML_LoadOption(root, "PSNRCalculation", chkPSNR, False)
            XML_LoadOption(root, "SSIMCalculation", chkSSIM, False)

            ' The missing-tag fallback "Flat" matches none of the numeric codes and reaches the
            ' Else branch, which also gives Flat.
            Dim qm As String = XML_GetChildValue(root, "QuantizerMatrixType", "Flat")
            If qm = "0" Then 'no matrix
                txtMatrix.Text = "Flat"
            ElseIf qm = "1" Then 'JVT
                txtMatrix.Text = "JVT"
            ElseIf qm = "2" Then 'custom
                ' For a custom matrix the text holds a file path. If that file no longer exists,
                ' the user is warned and the matrix falls back to Flat.
                txtMatrix.Text = XML_GetChildValue(root, "QuantizerMatrix", "")
                If Not My.Computer.FileSystem.FileExists(txtMatrix.Text) Then
                    MsgBox("The quantization matrix file defined by this preset is missing!" & vbNewLine & _
                           "The quantization matrix will be set to 'Flat'", MsgBoxStyle.Exclamation)
                    txtMatrix.Text = ""
                    txtMatrix.Text = "Flat"
                End If
            Else
                txtMatrix.Text = "Flat"
            End If

            Return True

        Catch ex As Exception

            ' ex.ToString writes the exception type, message and stack trace into the log.
            MsgLog &= vbNewLine
            MsgLog &= ex.ToString & vbNewLine
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Returns True only when the file parsed, had the required elements, loaded into the controls
    ''' and was saved again as a preset.
    ''' </summary>
    Public Function ImportPreset_XMLFile_MeGUI(ByVal XMLFile As String) As Boolean

        Dim xmlDoc As New XmlDocument
        Dim xmlPresetRoot As XmlElement
        Dim xmlPresetSettings As XmlElement
        Dim presetName As String
        Dim ReturnValue As Boolean = False

        ' A missing file leaves the function through Exit Function with its default value, False,
        ' and adds nothing to MsgLog.
        If Not My.Computer.FileSystem.FileExists(XMLFile) Then Exit Function

        Try
            ' A parse failure logs only the exception message.
            xmlDoc.Load(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try

        ' Two root element names are accepted; the second is tried only when the first is absent.
        xmlPresetRoot = xmlDoc("GenericProfileOfx264Settings")

        'no correct xml tags exist
        If xmlPresetRoot Is Nothing Then
            xmlPresetRoot = xmlDoc("GenericProfileOfVideoCodecSettings")
            If xmlPresetRoot Is Nothing Then
                MsgLog &= "This MeGUI x264 preset file is not valid!" & vbNewLine
                MsgLog &= "It does not contain a valid root element!" & vbNewLine
                Return False
            End If
        End If


        ' A Name child must exist under the root; a file without one is rejected.
        If xmlPresetRoot.Item("Name") Is Nothing Then
            MsgLog &= "This MeGUI x264 preset file is not valid!" & vbNewLine
            MsgLog &= "<Name> element is missing!" & vbNewLine
            Return False
        End If
        presetName = xmlPresetRoot.Item("Name").InnerText

        ' The actual options sit under the Settings child, which is what the loader receives.
        xmlPresetSettings = xmlPresetRoot.Item("Settings")

        If xmlPresetSettings Is Nothing Then
            MsgLog &= "This MeGUI x264 preset file is not valid!" & vbNewLine
            MsgLog &= "<Settings> element is missing!" & vbNewLine
            Return False
        End If

        ' Resetting first means tags absent from this file get libx264 defaults rather than values
        ' left over from the previous file in a multi-file import.
        LoadSafeDefaults()

        If Not LoadPreset_XMLElement_MeGUI(xmlPresetSettings) Then
            MsgLog &= "Preset could not be loaded!" & vbNewLine
            Return False
        Else
            ' The converted preset is written into the libx264 presets folder under the imported
            ' file's own name.
            If Not SavePreset_XMLFile_FFCoder(Path.Combine(folder_presets_codec_libx264, Path.GetFileName(XMLFile))) Then
                MsgLog &= "Preset could not be saved!" & vbNewLine
                Return False
            Else
                Return True
            End If

        End If

    End Function

#End Region

    ''' <summary>
    ''' default.xml in the libx264 presets folder is the fixed name used by both the default save
    ''' and the default load.
    ''' </summary>
    Public Sub SavePreset_DefaultXML()
        SavePreset_XMLFile_FFCoder(Path.Combine(folder_presets_codec_libx264, "default.xml"))
    End Sub

    Public Sub LoadPreset_DefaultXML()
        LoadPreset_XMLFile(Path.Combine(folder_presets_codec_libx264, "default.xml"))
    End Sub

    Public Sub LoadSafeDefaults()
        ' Loads the stored libx264 defaults element through the same FFCoder loader used for
        ' normal presets.
        LoadPreset_XMLElement_FFCoder(DefaultSettings("libx264"))
    End Sub

    Private Sub miFile_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFile.DropDownOpening
        ' Quick Load is enabled when at least one file exists anywhere under the presets folder,
        ' subfolders included.
        If My.Computer.FileSystem.GetFiles(folder_presets_codec_libx264, FileIO.SearchOption.SearchAllSubDirectories).Count > 0 Then
            miQuickLoad.Enabled = True
            miQuickLoad.DropDownItems.Add(New ToolStripMenuItem)
        Else
            miQuickLoad.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Not attached with Handles. It expects sender to be a ToolStripMenuItem whose Tag holds a
    ''' PresetMenuItem carrying the file path.
    ''' </summary>
    Private Sub miQuickLoadItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim temp_item As ToolStripMenuItem = sender
        Dim mi As PresetMenuItem = temp_item.Tag
        ' The log is cleared so the status window shows only this load's messages.
        MsgLog = ""
        LoadSafeDefaults()
        LoadPreset_XMLFile(mi.Path)
        If MsgLog <> "" Then frmStatusLog.ShowLog(MsgLog)
    End Sub

    Private Sub miSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSave.Click
        ' Both dialogs start in the presets folder, so saved presets are the ones Quick Load
        ' finds.
        dlgPresetSave.InitialDirectory = folder_presets_codec_libx264
        If dlgPresetSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            MsgLog = ""
            SavePreset_XMLFile_FFCoder(dlgPresetSave.FileName)
            If MsgLog <> "" Then frmStatusLog.ShowLog(MsgLog)
        End If
    End Sub

    Private Sub miLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLoad.Click
        dlgPresetOpen.InitialDirectory = folder_presets_codec_libx264
        If dlgPresetOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            MsgLog = ""
            ' Defaults come first, so settings the file leaves out do not keep values from the
            ' previous preset.
            LoadSafeDefaults()
            LoadPreset_XMLFile(dlgPresetOpen.FileName)
            If MsgLog <> "" Then frmStatusLog.ShowLog(MsgLog)
        End If
    End Sub

    Private Sub miImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miImport.Click

        If dlgPresetImport.ShowDialog = Windows.Forms.DialogResult.OK Then
            MsgLog = ""


            ' Every import overwrites the controls, so the user's current settings are saved
            ' beforehand and restored with LoadSession afterwards.
            Cursor = Cursors.WaitCursor
            SaveSession()

            ' Each file is imported independently; one failure is logged and the loop moves on to
            ' the next file.
            For Each pfile As String In dlgPresetImport.FileNames
                MsgLog &= "Importing file: " & pfile & vbNewLine
                If ImportPreset_XMLFile_MeGUI(pfile) Then
                    MsgLog &= "Imported successfully." & vbNewLine
                Else
                    MsgLog &= "Import failed!" & vbNewLine
                End If
                MsgLog &= vbNewLine
            Next

            ' LoadSession clears MsgLog, so the import log is kept aside for the window below.
            Dim importLog As String = MsgLog
            LoadSession()
            Cursor = Cursors.Default

            If importLog <> "" Then frmStatusLog.ShowLog(importLog)
        End If

    End Sub

    Private Sub tcMain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcMain.KeyPress
        'close form on enter
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True 'disable beep
            Me.Close()
        End If
    End Sub

    Private Sub chk8x8p_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk8x8p.CheckedChanged
        p8x8_Changed()
    End Sub

    Private Sub chkDCT8x8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk8x8dct.CheckedChanged
        dct8x8_Changed()
    End Sub

    Private Sub numSubQ_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numSubME.ValueChanged
        SubME_Changed()
    End Sub

    Private Sub numReferenceFrames_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numReferenceFrames.ValueChanged
        ReferenceFrames_Changed()
    End Sub

    'encoding mode
    Private Sub cmbVideoMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVideoMode.SelectedIndexChanged
        ' Each mode enables the value it uses (bitrate or quantizer) and switches the two-pass,
        ' rate control and quantizer range groups. The slider follows the quantizer box.
        Select Case cmbVideoMode.SelectedIndex
            Case 0 'Average Bitrate
                numBitrate.Enabled = True
                numQuantizer.Enabled = False
                Disable2Pass()
                EnableRC()
                EnableQRange()
                pSlider.Enabled = False
            Case 1 'Constant Quantizer
                numBitrate.Enabled = False
                numQuantizer.Enabled = True
                Disable2Pass()
                DisableRC()
                EnableQRange()
                pSlider.Enabled = True
            Case 2 'RC with const quantizer
                numBitrate.Enabled = False
                numQuantizer.Enabled = True
                Disable2Pass()
                DisableRC()
                DisableQRange()
                pSlider.Enabled = True
            Case 3 '2 Pass
                numBitrate.Enabled = True
                numQuantizer.Enabled = False
                Enable2Pass()
                EnableRC()
                EnableQRange()
                pSlider.Enabled = False
            Case 4 'Lossless
                ' Lossless does not touch the quantizer range group, so that group keeps whatever
                ' state the previous mode left.
                numBitrate.Enabled = False
                numQuantizer.Enabled = False
                Disable2Pass()
                DisableRC()
                pSlider.Enabled = False
        End Select
    End Sub

    Public Sub EnableQRange()
        grpQuantizers.Enabled = True
    End Sub

    Public Sub DisableQRange()
        grpQuantizers.Enabled = False
    End Sub

    Public Sub EnableRC()
        grpRC.Enabled = True
    End Sub

    Public Sub DisableRC()
        grpRC.Enabled = False
    End Sub

    Public Sub Enable2Pass()
        grpCC.Enabled = True
    End Sub

    Public Sub Disable2Pass()
        grpCC.Enabled = False
    End Sub

    Private Sub chkCABAC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCABAC.CheckedChanged

        ' Trellis can be used only with CABAC. Trellis_Changed then updates the trellis combo from
        ' the new Enabled state.
        If chkCABAC.Checked Then
            chkTrellis.Enabled = True
        Else
            chkTrellis.Enabled = False
        End If
        Trellis_Changed()

    End Sub

    Private Sub chkDeblock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeblock.CheckedChanged
        numDeblockAlpha.Enabled = chkDeblock.Checked
        numDeblockBeta.Enabled = chkDeblock.Checked
    End Sub

    Private Sub trbQuality_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbQuality.ValueChanged
        ' Copies the slider position into the quantizer box. Setting a NumericUpDown value outside
        ' its Minimum and Maximum throws ArgumentOutOfRangeException.
        numQuantizer.Value = CType(trbQuality, TrackBar).Value
    End Sub

    Private Sub chkKeyFrameAdaptive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKeyFrameAdaptive.CheckedChanged
        KeyFrameAdaptive_Changed()
    End Sub

    Private Sub chkUseBFrames_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBFrames.CheckedChanged
        BFrames_Changed()
    End Sub

    Private Sub numBFrameMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBFrameMax.ValueChanged
        BFrameMax_Changed()
    End Sub

    Public Sub KeyFrameAdaptive_Changed()
        numKeyFrameThreshold.Enabled = chkKeyFrameAdaptive.Checked
    End Sub

    Public Sub BFrames_Changed()
        ' On enabling, BFrameMax_Changed runs last and can disable chkWeightB and cmbBPyramid
        ' again. For example, a maximum of 1 leaves the pyramid combo disabled even though it was
        ' enabled just above.
        If chkBFrames.Checked Then
            numBFrameMax.Enabled = True
            numBFrameBias.Enabled = True
            cmbBFramePredictionMode.Enabled = True
            cmbBAdaptive.Enabled = True
            cmbBPyramid.Enabled = True
            chkOpenGOP.Enabled = True
            BFrameMax_Changed()
        Else
            numBFrameMax.Enabled = False
            numBFrameBias.Enabled = False
            cmbBFramePredictionMode.Enabled = False
            cmbBAdaptive.Enabled = False
            cmbBPyramid.Enabled = False
            chkWeightB.Enabled = False
            chkOpenGOP.Enabled = False
        End If
    End Sub

    Public Sub ReferenceFrames_Changed()
        ' Mixed references are offered only with two or more reference frames.
        If numReferenceFrames.Value > 1 Then
            chkMixedReferences.Enabled = True
        Else
            chkMixedReferences.Enabled = False
        End If
    End Sub

    Public Sub BFrameMax_Changed()
        ' Weighted prediction and pyramid need at least two B-frames; a value of 1 disables both.
        If numBFrameMax.Value > 1 Then
            chkWeightB.Enabled = True
            cmbBPyramid.Enabled = True
        Else
            chkWeightB.Enabled = False
            cmbBPyramid.Enabled = False
        End If
    End Sub

    Public Sub SubME_Changed()
        ' Chroma motion estimation is offered only when the subpel refinement value is 5 or above.
        If numSubME.Value >= 5 Then
            chkChromaME.Enabled = True
        Else
            chkChromaME.Enabled = False
        End If
    End Sub

    Public Sub p8x8_Changed()
        chk4x4p.Enabled = chk8x8p.Checked
    End Sub

    Public Sub dct8x8_Changed()
        chk8x8i.Enabled = chk8x8dct.Checked
    End Sub

    Public Sub Trellis_Changed()

        ' Requiring both Checked and Enabled means that turning CABAC off disables the combo even
        ' while the trellis box stays checked.
        cmbTrellis.Enabled = chkTrellis.Checked And chkTrellis.Enabled

    End Sub

    Private Sub chkTrellis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrellis.CheckedChanged
        Trellis_Changed()
    End Sub

    Private Sub chkPartitionsAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPartitionsAll.CheckedChanged
        ' All and None exclude each other. Unchecking the other box fires its own handler, so
        ' EnablePartitions runs again.
        If chkPartitionsAll.Checked Then chkPartitionsNone.Checked = False
        EnablePartitions()
    End Sub

    Private Sub chkPartitionsNone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPartitionsNone.CheckedChanged
        If chkPartitionsNone.Checked Then chkPartitionsAll.Checked = False
        EnablePartitions()
    End Sub

    Public Sub EnablePartitions()
        ' When All or None is checked, every individual partition box is disabled. Otherwise all
        ' of them are enabled, including chk4x4p and chk8x8i, whatever their parent boxes say.
        If chkPartitionsNone.Checked Or chkPartitionsAll.Checked Then
            chk4x4i.Enabled = False
            chk4x4p.Enabled = False
            chk8x8i.Enabled = False
            chk8x8p.Enabled = False
            chk8x8b.Enabled = False
            chk8x8dct.Enabled = False
        Else
            chk4x4i.Enabled = True
            chk4x4p.Enabled = True
            chk8x8i.Enabled = True
            chk8x8p.Enabled = True
            chk8x8b.Enabled = True
            chk8x8dct.Enabled = True
        End If
    End Sub

    Private Sub cmbProfile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProfile.SelectedIndexChanged
        ' Passes the Profile property rather than reading the combo's SelectedIndex directly.
        ApplyProfile(Profile)
    End Sub

    Private Sub chkMBTree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMBTree.CheckedChanged
        ' The lookahead value can be edited only while MB-tree is checked.
        numRCLookahead.Enabled = chkMBTree.Checked
    End Sub

    Private Sub cmdMatrixBrowse_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdMatrixBrowse.MouseClick
        ' The matrix menu opens at the click point, measured relative to the button.
        cmsMatrix.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub miMatrixFlat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMatrixFlat.Click
        ' The matrix names are passed in lower case.
        SetMatrix("flat")
    End Sub

    Private Sub miMatrixJVT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMatrixJVT.Click
        SetMatrix("jvt")
    End Sub

End Class
