' This partial form class drives the x264 settings dialog: the quantization matrix, the tuning and
' speed-preset menus, partition selection and the dialog buttons. Tuning handlers overwrite a few
' controls and keep whatever else is already set. Each speed preset first calls PresetDefault,
' which reloads safe defaults through LoadSafeDefaults, and then changes its own controls, so
' every preset starts from the same base. On load the form saves its current settings as XML in
' CancelBackup; Cancel loads that snapshot back before closing, while OK only closes the form.
Imports System.Xml

Partial Public Class frmLibx264
    Inherits System.Windows.Forms.Form

    Public Class x264Profile 'Name is displayed in listbox, ID is used to set the profile
        Public ID As String, Name As String
        ''' <summary>
        ''' Both fields are public and the constructor stores the arguments unchanged, with no check
        ''' on either value.
        ''' </summary>
        Sub New(ByVal ProfileID As String, ByVal DisplayName As String)
            ID = ProfileID
            Name = DisplayName
        End Sub
        Overrides Function ToString() As String
            Return Name
        End Function
    End Class

#Region "x264 Matrix"
    ''' <summary>
    ''' Only an OK result passes the chosen path to SetMatrix, so cancelling the file dialog leaves
    ''' txtMatrix as it was.
    ''' </summary>
    Private Sub miMatrixCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMatrixCustom.Click

        'show the dialog and if the user selected a matrix, set it
        If dlgLoadMatrix.ShowDialog() = Windows.Forms.DialogResult.OK Then SetMatrix(dlgLoadMatrix.FileName)


    End Sub
    Sub SetMatrix(ByVal Matrix As String) 'sets the matrix listbox's value based on a provided string
        ' The keyword match ignores case, but the textbox gets fixed casing, so "jvt" and "JVT"
        ' both show "JVT". Any other string is treated as a file path, and a path that does not
        ' exist falls back to "Flat".
        Select Case Matrix.ToLower
            Case "flat"
                txtMatrix.Text = "Flat"
            Case "jvt"
                txtMatrix.Text = "JVT"
            Case Else
                If My.Computer.FileSystem.FileExists(Matrix) Then 'matrix is a file 
                    txtMatrix.Text = Matrix
                Else 'else set to flat
                    txtMatrix.Text = "Flat"
                End If
        End Select
    End Sub
    ''' <summary>
    ''' This mirrors SetMatrix but returns lowercase keywords, so "JVT" in the textbox yields "jvt".
    ''' File existence is checked again here, so a matrix file deleted after it was chosen is read
    ''' back as "flat".
    ''' </summary>
    Function GetMatrix() As String 'get the matrix based on the matrix textbox's value
        Select Case txtMatrix.Text.ToLower
            Case "flat"
                Return "flat"
            Case "jvt"
                Return "jvt"
            Case Else
                If My.Computer.FileSystem.FileExists(txtMatrix.Text) Then 'matrix is a file
                    Return txtMatrix.Text
                Else 'else return flat
                    Return "flat"
                End If
        End Select
    End Function

#End Region

#Region "Presets"
#Region "Tunings"
#Region "Default"
    Private Sub miDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDefault.Click
        TuneDefault()
    End Sub
#End Region
#Region "Film"
    ''' <summary>
    ''' Film changes only deblocking and psy values. Every other setting keeps its current value, so
    ''' after Animation the B-frame maximum stays at 5.
    ''' </summary>
    Private Sub miFilm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFilm.Click
        chkDeblock.Checked = True
        numDeblockAlpha.Value = -1
        numDeblockBeta.Value = -1
        numPsyRD.Value = 1
        numPsyTrellis.Value = 0.15
    End Sub
#End Region
#Region "Animation"
    Private Sub miAnimation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAnimation.Click
        chkDeblock.Checked = True
        numDeblockAlpha.Value = 1
        numDeblockBeta.Value = 1
        numPsyRD.Value = 0.4
        numPsyTrellis.Value = 0
        ' AQMode is set as a string; "1" here and "0" or "2" in PSNR and SSIM, which are the
        ' values cmbAQMode_SelectedIndexChanged compares against.
        AQMode = "1"
        numAQStrength.Value = 0.6
        chkBFrames.Checked = True
        numBFrameMax.Value = 5
        numReferenceFrames.Value = 6

    End Sub
#End Region
#Region "Fast Decode"
    ''' <summary>
    ''' Fast Decode only turns features off and never turns them back on. Choosing Default or
    ''' another tuning that sets these boxes restores them.
    ''' </summary>
    Private Sub miFastDecode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFastDecode.Click
        chkDeblock.Checked = False
        chkCABAC.Checked = False
        chkWeightB.Checked = False
    End Sub
#End Region
#Region "Grain"
    ''' <summary>
    ''' Grain is the only tuning that changes DCT decimation, the I/P and P/B ratios, the deadzones
    ''' and qcomp.
    ''' </summary>
    Private Sub miGrain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miGrain.Click
        chkDeblock.Checked = True
        numDeblockAlpha.Value = -2
        numDeblockBeta.Value = -2
        numPsyRD.Value = 1
        numPsyTrellis.Value = 0.25
        chkDCTDecimate.Checked = False
        numIPRatio.Value = 1.1
        numPBRatio.Value = 1.1
        AQMode = "1"
        numAQStrength.Value = 0.5
        numDeadzoneIntra.Value = 6
        numDeadzoneInter.Value = 6
        numQComp.Value = 0.8

    End Sub
#End Region
#Region "PSNR"
    ''' <summary>
    ''' PSNR and SSIM differ only in AQMode ("0" against "2"). Both zero the psy values and leave
    ''' numAQStrength as it was.
    ''' </summary>
    Private Sub miPSNR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPSNR.Click
        AQMode = "0"
        numPsyRD.Value = 0
        numPsyTrellis.Value = 0
    End Sub
#End Region
#Region "SSIM"
    Private Sub miSSIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSSIM.Click
        AQMode = "2"
        numPsyRD.Value = 0
        numPsyTrellis.Value = 0
    End Sub
#End Region
#Region "Touhou"
    Private Sub miTouhou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTouhou.Click
        chkDeblock.Checked = True
        numDeblockAlpha.Value = -1
        numDeblockBeta.Value = -1
        numPsyRD.Value = 1
        numPsyTrellis.Value = 0.2
        numAQStrength.Value = 1.3
        ' The 4x4 P partition is turned on only if 8x8 P is already checked; otherwise the
        ' partition boxes are left alone.
        If chk8x8p.Checked Then chk4x4p.Checked = True
        numReferenceFrames.Value = 6
    End Sub
#End Region
#End Region
#Region "Presets"
#Region "Default"
    ''' <summary>
    ''' TuneDefault resets every control that any of the tuning handlers above sets, including
    ''' chk4x4p from Touhou. Switching tunings through Default therefore undoes one tuning before
    ''' the next is applied.
    ''' </summary>
    Sub TuneDefault()
        chkDeblock.Checked = True
        chkCABAC.Checked = True
        chkWeightB.Checked = True
        numDeblockAlpha.Value = 0
        numDeblockBeta.Value = 0
        numPsyRD.Value = 1
        numPsyTrellis.Value = 0
        AQMode = "1"
        numAQStrength.Value = 1
        chkBFrames.Checked = True
        numBFrameMax.Value = 3
        chkDCTDecimate.Checked = True
        numIPRatio.Value = 1.4
        numPBRatio.Value = 1.3
        numDeadzoneInter.Value = 21
        numDeadzoneIntra.Value = 11
        numQComp.Value = 0.6
        numReferenceFrames.Value = 3
        chk4x4p.Checked = False
    End Sub
#End Region
#Region "UltraFast"
    Private Sub miUltraFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miUltraFast.Click
        ' UltraFast starts from the safe defaults and then turns off most features. It checks
        ' chkPartitionsNone directly instead of calling SetPartitions, so the other partition
        ' boxes keep their default state.
        PresetDefault()
        chk8x8dct.Checked = False
        AQMode = "0"
        BFrameAdaptive = "Disabled"
        chkBFrames.Checked = False
        chkCABAC.Checked = False
        chkDeblock.Checked = False
        chkMBTree.Checked = False
        MEMethod = "dia"
        chkMixedReferences.Checked = False
        chkPartitionsNone.Checked = True
        numReferenceFrames.Value = 1
        numKeyFrameThreshold.Value = 0
        numSubME.Value = 0
        chkTrellis.Checked = False
        chkWeightB.Checked = False
        chkWeightP.Checked = False
    End Sub
#End Region
#Region "Super Fast"
    Private Sub miSuperFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSuperFast.Click
        PresetDefault()
        chkMBTree.Checked = False
        MEMethod = "dia"
        chkMixedReferences.Checked = False
        chk4x4i.Checked = True
        chk8x8i.Checked = True
        numRCLookahead.Value = 0
        numReferenceFrames.Value = 1
        numSubME.Value = 1
        chkTrellis.Checked = False
        chkWeightP.Checked = True
    End Sub
#End Region
#Region "Very Fast"
    Private Sub miVeryFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miVeryFast.Click
        PresetDefault()
        chkMixedReferences.Checked = False
        numRCLookahead.Value = 10
        numReferenceFrames.Value = 1
        numSubME.Value = 2
        chkTrellis.Checked = False
        chkWeightP.Checked = True
    End Sub
#End Region
#Region "Faster"
    Private Sub miFaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFaster.Click
        PresetDefault()
        chkMixedReferences.Checked = False
        numRCLookahead.Value = 20
        numReferenceFrames.Value = 2
        numSubME.Value = 4
        chkTrellis.Checked = False
        chkWeightP.Checked = True
    End Sub
#End Region
#Region "Fast"
    Private Sub miFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFast.Click
        PresetDefault()
        numRCLookahead.Value = 30
        numReferenceFrames.Value = 2
        numSubME.Value = 6
        chkWeightP.Checked = True
    End Sub
#End Region
#Region "Medium"
    Private Sub miMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMedium.Click
        PresetDefault()
    End Sub
#End Region
#Region "Slow"
    Private Sub miSlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSlow.Click
        PresetDefault()
        ' The slower presets give BFrameAdaptive a number, while UltraFast gives it the text
        ' "Disabled". The member's own type decides how each value is stored.
        BFrameAdaptive = 2
        DirectPred = "auto"
        MEMethod = "umh"
        numRCLookahead.Value = 50
        numReferenceFrames.Value = 5
        numSubME.Value = 8
    End Sub
#End Region
#Region "Slower"
    Private Sub miSlower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSlower.Click
        PresetDefault()
        BFrameAdaptive = 2
        DirectPred = "auto"
        MEMethod = "umh"
        chkPartitionsAll.Checked = True
        numRCLookahead.Value = 60
        numReferenceFrames.Value = 8
        numSubME.Value = 9
        Trellis = CStr(2)
    End Sub
#End Region
#Region "VerySlow"
    ''' <summary>
    ''' VerySlow is the only preset that sets BFrames and numMERange. All other presets leave these
    ''' at the values LoadSafeDefaults sets.
    ''' </summary>
    Private Sub miVerySlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miVerySlow.Click
        PresetDefault()
        BFrameAdaptive = 2
        BFrames = CStr(8)
        DirectPred = "auto"
        MEMethod = "umh"
        numMERange.Value = 24
        numRCLookahead.Value = 60
        chkPartitionsAll.Checked = True
        numReferenceFrames.Value = 16
        numSubME.Value = 10
        Trellis = CStr(2)
    End Sub
#End Region
#Region "(preset function)"
    ''' <summary>
    ''' All presets share this starting point, so Medium, which calls only this, ends up with
    ''' exactly the safe defaults.
    ''' </summary>
    Sub PresetDefault()
        'load safe values for all controls
        LoadSafeDefaults()
    End Sub
#End Region
#End Region
#End Region

#Region "Partitions"
    ''' <summary>
    ''' All eight boxes are cleared first, and then each matching name checks its box, so the result
    ''' depends only on the arguments. For example, SetPartitions("8x8dct", "4x4i") leaves exactly
    ''' those two checked. Names are matched case-sensitively, unknown names are ignored, repeated
    ''' names change nothing, and a call with no arguments leaves every box unchecked.
    ''' </summary>
    Sub SetPartitions(ByVal ParamArray parts() As String)
        'reset all to defualt
        chk4x4i.Checked = False
        chk4x4p.Checked = False
        chk8x8i.Checked = False
        chk8x8p.Checked = False
        chk8x8b.Checked = False
        chk8x8dct.Checked = False
        chkPartitionsNone.Checked = False
        chkPartitionsAll.Checked = False

        For Each part As String In parts
            Select Case part
                Case "4x4i"
                    chk4x4i.Checked = True
                Case "4x4p"
                    chk4x4p.Checked = True
                Case "8x8i"
                    chk8x8i.Checked = True
                Case "8x8p"
                    chk8x8p.Checked = True
                Case "8x8b"
                    chk8x8b.Checked = True
                Case "8x8dct"
                    chk8x8dct.Checked = True
                Case "none"
                    chkPartitionsNone.Checked = True
                Case "all"
                    chkPartitionsAll.Checked = True
            End Select
        Next
    End Sub

#End Region


#Region "Buttons"

    Private Sub frmLibx264_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'save a 'backup' of what's currently stored in memory so if the user hits cancel, we have something to do
        Dim xml As New Xml.XmlDocument
        ' The snapshot is taken in Load, before the user can change anything, so Cancel returns
        ' the settings to how they were when the dialog opened.
        CancelBackup = GetPreset_XMLElement_FFCoder(xml)

        'show the encoding mode?
        If SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled Then
            lblTargetSizeEnabled.Show()
            pEncodingMode.Hide()
            pSlider.Hide()
        Else
            lblTargetSizeEnabled.Hide()
            pEncodingMode.Show()
            pSlider.Show()
        End If
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'the data should already be saved since you can't cancel it
        Me.Close()
    End Sub
    Private Sub cmdRestoreDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestoreDefaults.Click
        ' This reloads the safe defaults without closing the form. Cancel still restores the
        ' snapshot from Load, not these defaults.
        LoadSafeDefaults()
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        'load from the backup we saved, then close the dialog
        LoadPreset_XMLElement_FFCoder(CancelBackup)
        Me.Close()
    End Sub
    Private Sub imgX264Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgX264Logo.Click 'Visits the x264 homepage
        ' Process.Start opens the address with the system's default handler for web links.
        Process.Start("http://www.videolan.org/developers/x264.html")
    End Sub
    Private Sub cmdZoneAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoneAdd.Click
        ' The zone dialog is shown modally, so this form waits until it closes.
        frmAddZoneX264.ShowDialog()
    End Sub
    Private Sub cmdZonesClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZonesClear.Click
        ' Clearing zones only empties the textbox; zones are kept nowhere else in this class.
        Me.txtZones.Text = ""
    End Sub
    Private Sub chkWeightP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWeightP.CheckedChanged
        ' The weighted-prediction combo box is usable only while weighted P-frames is checked.
        Me.cmbWeightP.Enabled = Me.chkWeightP.Checked
    End Sub

    Private Sub cmbAQMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAQMode.SelectedIndexChanged
        ' Strength is enabled for any mode except "0". The check reads AQMode, not the combo box's
        ' index.
        If AQMode <> "0" Then 'disabled 
            Me.numAQStrength.Enabled = True
        Else
            Me.numAQStrength.Enabled = False
        End If
    End Sub

    Private Sub optProgressive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optProgressive.CheckedChanged
        ' Fake interlaced can be used only with progressive output, and field order only with
        ' interlaced output; each radio button updates its own control.
        Me.chkFakeInterlaced.Enabled = Me.optProgressive.Checked
    End Sub

    Private Sub optInterlaced_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInterlaced.CheckedChanged
        Me.cmbFieldOrder.Enabled = Me.optInterlaced.Checked
    End Sub




#End Region
End Class
