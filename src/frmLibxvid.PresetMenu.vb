' Code-behind for the libxvid settings form: it imports MeGUI Xvid preset files, saves and loads
' presets through the form's own XML routines, and keeps the controls' enabled states in step with
' the chosen encoding mode. An import validates the MeGUI file, resets the form to the libxvid
' defaults, copies the MeGUI settings onto the controls, then saves them as a preset in the
' libxvid presets folder. Each menu action clears the shared MsgLog first and shows it afterwards
' only if something was written. CancelBackup holds the settings as they were when the form
' loaded, so Cancel can put them back.
Imports System.Xml

Partial Public Class frmLibxvid
    Inherits System.Windows.Forms.Form

    Friend WithEvents dlgPresetSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgPresetImport As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grpIFrameTuning As System.Windows.Forms.GroupBox
    Friend WithEvents grpCC As System.Windows.Forms.GroupBox
    Friend WithEvents grpZones As System.Windows.Forms.GroupBox
    Friend WithEvents lblTargetSizeEnabled As System.Windows.Forms.Label

    ''' <summary>
    ''' Snapshot of the form's settings taken in frmLibxvid_Load, reapplied by cmdCancel_Click;
    ''' until the form loads it is Nothing.
    ''' </summary>
    Private CancelBackup As XmlElement

    ''' <summary>
    ''' Pairs a profile identifier with the text shown for it; ToString returns Name, so a list
    ''' control holding these objects displays the name while ID stays available to code.
    ''' </summary>
    Public Class XvidProfile
        Public ID As String
        Public Name As String

        Public Sub New(ByVal ProfileID As String, ByVal DisplayName As String)
            Me.ID = ProfileID
            Me.Name = DisplayName
        End Sub

        Public Overrides Function ToString() As String
            Return Me.Name
        End Function
    End Class

    ''' <summary>
    ''' Copies one MeGUI &lt;Settings&gt; element onto the controls, returning False only if an
    ''' exception is thrown; fields set before the exception stay applied, and the full exception
    ''' text goes to MsgLog.
    ''' </summary>
    Public Function LoadPreset_XMLElement_MeGUI(ByVal root As XmlElement) As Boolean
        Try
            ' MeGUI modes "2", "3" and "4" all map to index 2; a missing element reads as "0"
            ' (index 0). Any other value, for example "5", matches no case and leaves
            ' SelectedIndex unchanged.
            Select Case XML_GetChildValue(root, "EncodingMode", "0")
                Case "0" : cmbVideoMode.SelectedIndex = 0
                Case "1" : cmbVideoMode.SelectedIndex = 1
                Case "2", "3", "4" : cmbVideoMode.SelectedIndex = 2
            End Select

            ' The same BitrateQuantizer element goes to the bitrate box for indexes 0 and 2 and to
            ' the quantizer box for index 1, so the mode must be chosen before this step.
            Select Case cmbVideoMode.SelectedIndex
                Case 0, 2 : XML_LoadOption(root, "BitrateQuantizer", numBitrate, 0)
                Case 1 : XML_LoadOption(root, "BitrateQuantizer", numQuantizer, 0)
            End Select
            XML_LoadOption(root, "AveragingPeriod", numAveragingPeriod, 0)
            XML_LoadOption(root, "ReactionDelayFactor", numReactionDelayFactor, 0)
            XML_LoadOption(root, "RateControlBuffer", numSmoothingBufferSize, 0)
            XML_LoadOption(root, "LowBitrateImprovement", numCurveCompressionLow, 0)
            XML_LoadOption(root, "HighBitrateDegradation", numCurveCompressionHigh, 0)
            XML_LoadOption(root, "OverflowControlStrength", numOverflowStrength, 0)
            XML_LoadOption(root, "MaxOverflowDegradation", numOverflowMaxDegradation, 0)
            XML_LoadOption(root, "MaxOverflowImprovement", numOverflowMaxImprovement, 0)
            XML_LoadOption(root, "KeyframeInterval", numKeyIntMax, 0)
            XML_LoadOption(root, "KeyframeMin", numKeyIntMin, 0)
            XML_LoadOption(root, "KeyFrameBoost", numKeyframeBoost, 0)
            XML_LoadOption(root, "KeyframeReduction", numKeyframeReduction, 0)
            XML_LoadOption(root, "KeyframeThreshold", numKeyframeThreshold, 0)
            XML_LoadOption(root, "NbBframes", chkBFrames, False)
            ' NbBframes first sets the checkbox, then only when it ends up checked is the same
            ' value loaded as the maximum B-frame count.
            If chkBFrames.Checked Then XML_LoadOption(root, "NbBframes", numBFrameMax, 0)
            XML_LoadOption(root, "BframeThreshold", numBFrameThreshold, 0)
            XML_LoadOption(root, "BQuantOffset", numBFrameQOffset, 0)
            XML_LoadOption(root, "BQuantRatio", numBFrameQRatio, 0)
            XML_LoadOption(root, "VHQForBframes", chkBVHQ, False)

            XML_LoadOption(root, "MotionSearchPrecision", cmbMEQuality, 0, False)
            XML_LoadOption(root, "VHQMode", cmbVHQ, 0, False)
            XML_LoadOption(root, "QPel", chkQPEL, False)
            XML_LoadOption(root, "V4MV", chkMV4, False)
            XML_LoadOption(root, "GMC", chkGMC, False)
            XML_LoadOption(root, "ChromaMotion", chkChromaME, False)
            XML_LoadOption(root, "ChromaOpt", chkChromaOpt, False)
            XML_LoadOption(root, "HQAC", chkHQAC, False)
            XML_LoadOption(root, "AdaptiveQuant", chkLumiMask, False)
            XML_LoadOption(root, "ClosedGOP", chkClosedGOP, False)

            ' The value is lowercased and trimmed, so " MPEG " selects mpeg; an empty or missing
            ' value selects h263, and any other text leaves the radio buttons as they were.
            Select Case XML_GetChildValue(root, "QuantizerMatrix", "h263").ToLower.Trim()
                Case "mpeg" : SelectRadioButton(pQuantType, "mpeg")
                Case "", "h263" : SelectRadioButton(pQuantType, "h263")
            End Select
            XML_LoadOption(root, "Trellis", chkTrellis, False)
            XML_LoadOption(root, "MinQuantizer", numQMinIFrame, 0)
            XML_LoadOption(root, "MaxQuantizer", numQMaxIFrame, 0)
            XML_LoadOption(root, "MinPQuant", numQMinPFrame, 0)
            XML_LoadOption(root, "MaxPQuant", numQMaxPFrame, 0)
            XML_LoadOption(root, "MinBQuant", numQMinBFrame, 0)
            XML_LoadOption(root, "MaxBQuant", numQMaxBFrame, 0)

            ' Profile is assigned before the three VBV values, so they are loaded after it.
            Profile = "unrestricted"
            XML_LoadOption(root, "VbvBuffer", numVBVBufferSize, 0)
            XML_LoadOption(root, "VbvMaxRate", numVBVMaxrate, 0)
            XML_LoadOption(root, "VbvPeakRate", numVBVPeakRate, 0)

            XML_LoadOption(root, "Cartoon", chkCartoon, False)
            XML_LoadOption(root, "Greyscale", chkGRAY, False)
            XML_LoadOption(root, "Interlaced", chkInterlaced, False)
            XML_LoadOption(root, "PackedBitstream", chkPacked, False)

            Return True
        Catch ex As Exception
            MsgLog &= vbCrLf
            MsgLog &= ex.ToString & vbCrLf
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns False when the file cannot be parsed, lacks the GenericProfileOfxvidSettings root,
    ''' Name or Settings element, fails to load, or fails to save; every failure except a missing
    ''' file also writes a reason to MsgLog.
    ''' </summary>
    Public Function ImportPreset_XMLFile_MeGUI(ByVal XMLFile As String) As Boolean
        Dim doc As New XmlDocument, root, rootChild As XmlElement
        Dim presetName As String

        ' Exit Function here returns the Boolean default, False, without writing anything to
        ' MsgLog.
        If My.Computer.FileSystem.FileExists(XMLFile) = False Then Exit Function

        Try
            doc.Load(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbCrLf
            Return False
        End Try

        root = doc.Item("GenericProfileOfxvidSettings")
        If root Is Nothing Then
            MsgLog &= "This MeGUI XVID preset file is not valid!" & vbCrLf
            MsgLog &= "<GenericProfileOfxvidSettings> element is missing!" & vbCrLf
            Return False
        End If

        If root.Item("Name") Is Nothing Then
            MsgLog &= "This MeGUI XVID preset file is not valid!" & vbCrLf
            MsgLog &= "<Name> element is missing!" & vbCrLf
            Return False
        End If
        presetName = root.Item("Name").InnerText

        rootChild = root.Item("Settings")
        If rootChild Is Nothing Then
            MsgLog &= "This MeGUI XVID preset file is not valid!" & vbCrLf
            MsgLog &= "<Settings> element is missing!" & vbCrLf
            Return False
        End If

        ' Resets the form to the libxvid defaults so this file's values start from the same
        ' baseline as every other import.
        LoadSafeDefaults()
        If LoadPreset_XMLElement_MeGUI(rootChild) = False Then
            MsgLog &= "Preset could not be loaded!" & vbCrLf
            Return False
        End If

        ' The preset is saved under the source file's name inside the libxvid presets folder, e.g.
        ' an import of D:\in\fast.xml is written as fast.xml in folder_presets_codec_libxvid.
        If SavePreset_XMLFile_FFCoder(System.IO.Path.Combine(folder_presets_codec_libxvid, System.IO.Path.GetFileName(XMLFile))) = False Then
            MsgLog &= "Preset could not be saved!" & vbCrLf
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Both this and LoadPreset_DefaultXML use default.xml in the libxvid presets folder, so one's
    ''' output is the other's input.
    ''' </summary>
    Public Sub SavePreset_DefaultXML()
        SavePreset_XMLFile_FFCoder(System.IO.Path.Combine(folder_presets_codec_libxvid, "default.xml"))
    End Sub

    Public Sub LoadPreset_DefaultXML()
        LoadPreset_XMLFile(System.IO.Path.Combine(folder_presets_codec_libxvid, "default.xml"))
    End Sub

    ''' <summary>
    ''' The baseline every load and import applies first, taken from DefaultSettings("libxvid").
    ''' </summary>
    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement_FFCoder(DefaultSettings("libxvid"))
    End Sub

    Private Sub miFile_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFile.DropDownOpening
        ' Counts files in the presets folder and all its subfolders; Quick Load is enabled only
        ' when at least one exists.
        If My.Computer.FileSystem.GetFiles(folder_presets_codec_libxvid, FileIO.SearchOption.SearchAllSubDirectories).Count > 0 Then
            miQuickLoad.Enabled = True
            miQuickLoad.DropDownItems.Add(New ToolStripMenuItem())
        Else
            miQuickLoad.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it works only for menu items wired to it at runtime; each such
    ''' item's Tag must hold a PresetMenuItem whose Path names the preset file.
    ''' </summary>
    Public Sub miQuickLoadItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuItem As ToolStripMenuItem
        Dim menuTag As PresetMenuItem

        menuItem = sender
        menuTag = menuItem.Tag

        MsgLog = ""
        ' Defaults are applied before the file so settings from the previous preset do not carry
        ' over.
        LoadSafeDefaults()
        LoadPreset_XMLFile(menuTag.Path)

        If MsgLog <> "" Then frmStatusLog.ShowLog(MsgLog)
    End Sub

    Private Sub miSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSave.Click
        dlgPresetSave.InitialDirectory = folder_presets_codec_libxvid
        If dlgPresetSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            MsgLog = ""
            ' The chosen file name is passed as is; the dialog only starts in the presets folder
            ' and does not restrict where the file goes.
            SavePreset_XMLFile_FFCoder(dlgPresetSave.FileName)
            If MsgLog <> "" Then frmStatusLog.ShowLog(MsgLog)
        End If
    End Sub


    Private Sub miLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miLoad.Click
        dlgPresetOpen.InitialDirectory = folder_presets_codec_libxvid
        If dlgPresetOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            MsgLog = ""
            ' Same order as Quick Load: clear the log, reset to defaults, then apply the chosen
            ' file.
            LoadSafeDefaults()
            LoadPreset_XMLFile(dlgPresetOpen.FileName)
            If MsgLog <> "" Then frmStatusLog.ShowLog(MsgLog)
        End If
    End Sub

    Private Sub miImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miImport.Click
        If dlgPresetImport.ShowDialog() = Windows.Forms.DialogResult.OK Then
            MsgLog = ""
            Me.Cursor = Cursors.WaitCursor
            ' Each import overwrites the controls, so the current settings are saved here and
            ' restored by LoadSession after the loop.
            SaveSession()

            ' Every selected file is tried even if an earlier one fails; each gets its own header
            ' line and result line in the log.
            For Each XMLFile As String In dlgPresetImport.FileNames
                MsgLog &= "Importing file: " & XMLFile & vbCrLf
                LoadSafeDefaults()
                If ImportPreset_XMLFile_MeGUI(XMLFile) Then
                    MsgLog &= "Imported successfully" & vbCrLf
                Else
                    MsgLog &= "Import failed!" & vbCrLf
                End If
                MsgLog &= vbCrLf
            Next

            ' LoadSession clears MsgLog, so the import log is kept aside for the window below.
            Dim importLog As String = MsgLog
            LoadSession()

            Me.Cursor = Cursors.Default
            If importLog <> "" Then frmStatusLog.ShowLog(importLog)
        End If
    End Sub

    ''' <summary>
    ''' Single Pass enables bitrate, rate control and zones; Constant Quality enables quantizer,
    ''' slider and rate control; 2 Pass enables bitrate, overflow, I-frame tuning, curve compression
    ''' and zones but disables rate control.
    ''' </summary>
    Private Sub cmbVideoMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVideoMode.SelectedIndexChanged
        Select Case cmbVideoMode.SelectedIndex
            Case 0 ' Single Pass
                numBitrate.Enabled = True
                numQuantizer.Enabled = False
                pSlider.Enabled = False
                grpRC.Enabled = True
                grpOverflow.Enabled = False
                grpIFrameTuning.Enabled = False
                grpCC.Enabled = False
                grpZones.Enabled = True
            Case 1 ' Constant Quality
                numQuantizer.Enabled = True
                numBitrate.Enabled = False
                pSlider.Enabled = True
                grpRC.Enabled = True
                grpOverflow.Enabled = False
                grpIFrameTuning.Enabled = False
                grpCC.Enabled = False
                grpZones.Enabled = False
            Case 2 ' 2 Pass
                numBitrate.Enabled = True
                numQuantizer.Enabled = False
                pSlider.Enabled = False
                grpRC.Enabled = False
                grpOverflow.Enabled = True
                grpIFrameTuning.Enabled = True
                grpCC.Enabled = True
                grpZones.Enabled = True
        End Select
    End Sub

    Private Sub trbQuality_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbQuality.ValueChanged
        ' NumericUpDown.Value throws if given a value outside its Minimum to Maximum, so the
        ' trackbar's range must lie within numQuantizer's.
        numQuantizer.Value = trbQuality.Value
    End Sub

    Private Sub cmbProfile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProfile.SelectedIndexChanged
        ' After the profile is applied, frmVF.initCodec is called so that form picks up the
        ' changed settings.
        ApplyProfile(Profile)
        frmVF.initCodec()
    End Sub

    ''' <summary>
    ''' B-frame count, threshold and the VHQ-for-B-frames option are usable only while B-frames are
    ''' enabled.
    ''' </summary>
    Private Sub chkBFrames_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBFrames.CheckedChanged
        numBFrameMax.Enabled = chkBFrames.Checked
        numBFrameThreshold.Enabled = chkBFrames.Checked

        If chkBFrames.Checked = True Then
            numBFrameMax.Enabled = True
            numBFrameThreshold.Enabled = True
            chkBVHQ.Enabled = True
        Else
            numBFrameMax.Enabled = False
            numBFrameThreshold.Enabled = False
            chkBVHQ.Enabled = False
        End If
    End Sub

    Private Sub chkInterlaced_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInterlaced.CheckedChanged
        cmbFieldOrder.Enabled = chkInterlaced.Checked
    End Sub

    Private Sub tcMain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcMain.KeyPress
        ' Enter or Escape closes the form without reapplying CancelBackup, so current settings are
        ' kept as with OK.
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmLibxvid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captured when the form loads, so Cancel restores the state from before this visit,
        ' whatever was loaded or imported since.
        CancelBackup = GetPreset_XMLElement_FFCoder(New XmlDocument)

        ' With the automatic encoder and target size enabled on the main form, the mode and
        ' quality controls are hidden and a label is shown instead.
        If SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled Then
            lblTargetSizeEnabled.Show()
            pEncodingMode.Hide()
            pSlider.Hide()
        Else
            Me.lblTargetSizeEnabled.Hide()
            Me.pEncodingMode.Show()
            Me.pSlider.Show()
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdRestoreDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestoreDefaults.Click
        LoadSafeDefaults()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Restores the load-time snapshot before closing, undoing every change made in this visit.
        LoadPreset_XMLElement_FFCoder(CancelBackup)
        Me.Close()
    End Sub

    Private Sub imgXVIDLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgXVIDLogo.Click
        Process.Start("http://www.xvid.org/")
    End Sub

    Private Sub cmdZoneAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoneAdd.Click
        frmAddZoneXVID.ShowDialog()
    End Sub

    Private Sub cmdZonesClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZonesClear.Click
        txtZones.Text = ""
    End Sub
End Class
