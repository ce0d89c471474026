' Turns the Xvid settings on this form into command-line options for three encoders: an MEncoder
' -xvidencopts list, an argument list for a standalone Xvid encoder, and ffmpeg libxvid arguments,
' each built once per pass with the pass number passed in. All three builders read the same
' controls, and TwoPass decides whether single-pass smoothing or second-pass curve and keyframe
' options are written. The string properties read and write single settings for presets.
' ApplyProfile locks or frees controls to match a profile. EncoderChanged hides the mode panels
' when the automatic encoder with a target size supplies the bitrate. Profile reads cmbProfile
' items as XvidProfile objects, which Initialize builds from the designer's text entries, so
' Initialize is expected to run first.
Partial Public Class frmLibxvid
	Inherits System.Windows.Forms.Form

	Friend WithEvents cmbVideoMode As System.Windows.Forms.ComboBox
	Friend WithEvents pQuantType As System.Windows.Forms.FlowLayoutPanel
	Friend WithEvents optH263 As System.Windows.Forms.RadioButton
	Friend WithEvents optMPEG As System.Windows.Forms.RadioButton
	Friend WithEvents numReactionDelayFactor As System.Windows.Forms.NumericUpDown
	Friend WithEvents numAveragingPeriod As System.Windows.Forms.NumericUpDown
	Friend WithEvents numSmoothingBufferSize As System.Windows.Forms.NumericUpDown
	Friend WithEvents numVBVPeakRate As System.Windows.Forms.NumericUpDown
	Friend WithEvents numVBVBufferSize As System.Windows.Forms.NumericUpDown
	Friend WithEvents numVBVMaxrate As System.Windows.Forms.NumericUpDown
	Friend WithEvents chkBVHQ As System.Windows.Forms.CheckBox
	Friend WithEvents cmbFieldOrder As System.Windows.Forms.ComboBox
	Friend WithEvents txtZones As System.Windows.Forms.TextBox
	Friend WithEvents cmbFourCC As System.Windows.Forms.ComboBox

#Region "MEncoder"
	''' <summary>
	''' Every entry is appended with a leading colon and the first colon is stripped at the end. For
	''' example, bitrate mode at 800 gives " -xvidencopts bitrate=800:threads=…". With the automatic
	''' encoder and a target size, a %VBITRATE% placeholder is written instead of a number.
	''' </summary>
	Public Function MEncOptions(ByVal PassNumber As Integer) As String
		Dim sReturn As String = ""

		If SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled Then
			sReturn &= ":bitrate=%VBITRATE%"
		Else
			' Index 0 is single-pass bitrate, 1 is constant quantizer and 2 is two-pass, matching
			' EncodingMode; both 0 and 2 take the bitrate box.
			Select Case cmbVideoMode.SelectedIndex
				Case 0, 2 : sReturn &= ":bitrate=" & numBitrate.Value.ToString
				Case 1 : sReturn &= ":fixed_quant=" & numQuantizer.Value.ToString
			End Select
		End If

		sReturn &= ":threads=" & frmOptions.GetThreadCount_Xvid.ToString

		If TwoPass Then
			' Any pass number other than 1 is treated as the second pass.
			If PassNumber = 1 Then
				sReturn &= ":pass=1:turbo"
			Else
				sReturn &= ":pass=2"
			End If
		End If

		sReturn &= ":max_key_interval=" & numKeyIntMax.Value

		' With B-frames off, max_bframes=0 is still written explicitly, and the threshold,
		' quantizer and bvhq entries are left out.
		If chkBFrames.Checked Then
			sReturn &= ":max_bframes=" & Me.numBFrameMax.Value
			sReturn &= ":bf_threshold=" & Me.numBFrameThreshold.Value
			sReturn &= ":bquant_offset=" & Me.numBFrameQOffset.Value
			sReturn &= ":bquant_ratio=" & Me.numBFrameQRatio.Value
			If Me.chkBVHQ.Checked Then sReturn &= ":bvhq=1" Else sReturn &= ":bvhq=0"
		Else
			sReturn &= ":max_bframes=0"
		End If

		sReturn &= ":profile=" & Me.Profile

		If chkCartoon.Checked Then sReturn &= ":cartoon" Else sReturn &= ":nocartoon"
		If chkGRAY.Checked Then sReturn &= ":grayscale"
		If Me.chkInterlaced.Checked Then sReturn &= ":interlacing" Else sReturn &= ":nointerlacing"
		If Me.chkPacked.Checked Then sReturn &= ":packed" Else sReturn &= ":nopacked"

		' The averaging, reaction and buffer smoothing settings only apply to single-pass rate
		' control, so two-pass runs omit them on both passes.
		If Not TwoPass Then
			sReturn &= ":rc_averaging_period=" & Me.numAveragingPeriod.Value.ToString
			sReturn &= ":rc_reaction_delay_factor=" & Me.numReactionDelayFactor.Value.ToString
			sReturn &= ":rc_buffer=" & Me.numSmoothingBufferSize.Value.ToString
		End If

		' Keyframe and curve settings are only written for the second pass of a two-pass encode;
		' the first pass gets none of them.
		If TwoPass And PassNumber = 2 Then
			sReturn &= ":kfreduction=" & Me.numKeyframeReduction.Value
			sReturn &= ":kfthreshold=" & Me.numKeyframeThreshold.Value
			sReturn &= ":keyframe_boost=" & Me.numKeyframeBoost.Value
			sReturn &= ":curve_compression_low=" & Me.numCurveCompressionLow.Value
			sReturn &= ":curve_compression_high=" & Me.numCurveCompressionHigh.Value
			sReturn &= ":overflow_control_strength=" & Me.numOverflowStrength.Value
			sReturn &= ":max_overflow_improvement=" & Me.numOverflowMaxImprovement.Value
			sReturn &= ":max_overflow_degradation=" & Me.numOverflowMaxDegradation.Value
		End If

		sReturn &= ":quant_type=" & Me.QuantType

		sReturn &= ":min_iquant=" & Me.numQMinIFrame.Value
		sReturn &= ":max_iquant=" & Me.numQMaxIFrame.Value
		sReturn &= ":min_pquant=" & Me.numQMinPFrame.Value
		sReturn &= ":max_pquant=" & Me.numQMaxPFrame.Value
		sReturn &= ":min_bquant=" & Me.numQMinBFrame.Value
		sReturn &= ":max_bquant=" & Me.numQMaxBFrame.Value

		sReturn &= ":me_quality=" & Me.cmbMEQuality.SelectedIndex.ToString
		sReturn &= ":vhq=" & Me.cmbVHQ.SelectedIndex.ToString

		If chkTrellis.Checked Then sReturn &= ":trellis" Else sReturn &= ":notrellis"
		If chkQPEL.Checked Then sReturn &= ":qpel" Else sReturn &= ":noqpel"
		If chkGMC.Checked Then sReturn &= ":gmc" Else sReturn &= ":nogmc"
		If chkChromaME.Checked Then sReturn &= ":chroma_me" Else sReturn &= ":nochroma_me"
		If chkChromaOpt.Checked Then sReturn &= ":chroma_opt" Else sReturn &= ":nochroma_opt"
		If chkHQAC.Checked Then sReturn &= ":hq_ac" Else sReturn &= ":nohq_ac"
		If chkClosedGOP.Checked Then sReturn &= ":closed_gop" Else sReturn &= ":noclosed_gop"
		If chkLumiMask.Checked Then sReturn &= ":lumi_mask" Else sReturn &= ":nolumi_mask"

		' Zones are passed for the bitrate-driven modes (0 and 2) only, never for constant
		' quantizer.
		Select Case cmbVideoMode.SelectedIndex
			Case 0, 2 : If Me.Zones <> "" Then sReturn &= ":zones=" & Me.Zones
		End Select

		' At least the threads entry is always present at this point, so the check passes and
		' Remove(0, 1) drops the colon that starts the first entry.
		If sReturn.Trim <> "" Then 'Remove the first colon
			sReturn = " -xvidencopts " & sReturn.Remove(0, 1)
		End If

		Return sReturn
	End Function
#End Region
#Region "Xvid Enc"
	''' <summary>
	''' Builds space-separated switches, and on the second two-pass pass also VBV limits. Unlike the
	''' other builders, the bitrate is always taken from the form, multiplied by 1000 (800 becomes "
	''' -bitrate 800000").
	''' </summary>
	Public Function XvidEncRawOptions(ByRef j As Job, ByVal PassNumber As Integer) As String
		Dim sReturn As String = ""
		Dim sTempFile As String

		Select Case cmbVideoMode.SelectedIndex
			Case 0, 2 : sReturn &= " -bitrate " & (numBitrate.Value * 1000).ToString
			Case 1 : sReturn &= " -cq " & numQuantizer.Value.ToString
		End Select

		sReturn &= " -threads " & frmOptions.GetThreadCount_Xvid.ToString

		If TwoPass Then
			' The pass switch gets only the target file's name, while the log registered on the
			' job is that name plus "-0.log" under FFmpegEncoder.ParentFolder. Each two-pass call
			' adds one entry to j.PassLogFiles.
			sTempFile = j.TargetFile.Name
			j.PassLogFiles.Add(System.IO.Path.Combine(FFmpegEncoder.ParentFolder, sTempFile & "-0.log"))
			If PassNumber = 1 Then
				sReturn &= " -pass1 """ & sTempFile & """"
				sReturn &= " -turbo"
			Else
				sReturn &= " -pass2 """ & sTempFile & """"
			End If
		End If

		sReturn &= " -max_key_interval " & numKeyIntMax.Value

		If chkBFrames.Checked Then
			sReturn &= " -max_bframes " & Me.numBFrameMax.Value
			sReturn &= " -bquant_offset " & Me.numBFrameQOffset.Value
			sReturn &= " -bquant_ratio " & Me.numBFrameQRatio.Value
			If Me.chkBVHQ.Checked Then sReturn &= " -bvhq"
		Else
			sReturn &= " -max_bframes 0"
		End If

		If Me.chkInterlaced.Checked Then
			' Interlacing is written only when enabled: "bff" maps to 1, and every other field
			' order, including the "tff" fallback, maps to 2.
			If Me.FieldOrder = "bff" Then sReturn &= " -interlaced 1" Else sReturn &= " -interlaced 2"
		End If

		' Packed is left at the encoder's default when checked, so only the negative switch is
		' ever written.
		If Me.chkPacked.Checked Then
		Else
			sReturn &= " -nopacked"
		End If

		If Not TwoPass Then
			sReturn &= " -averaging " & Me.numAveragingPeriod.Value.ToString
			sReturn &= " -reaction " & Me.numReactionDelayFactor.Value.ToString
			sReturn &= " -smoother " & Me.numSmoothingBufferSize.Value.ToString
		End If

		If TwoPass And PassNumber = 2 Then
			sReturn &= " -kreduction " & Me.numKeyframeReduction.Value
			sReturn &= " -kthresh " & Me.numKeyframeThreshold.Value
			sReturn &= " -kboost" & Me.numKeyframeBoost.Value 'No space as per example from pyroxvid
			sReturn &= " -clow " & Me.numCurveCompressionLow.Value
			sReturn &= " -chigh " & Me.numCurveCompressionHigh.Value
			sReturn &= " -ostrength " & Me.numOverflowStrength.Value
			sReturn &= " -oimprove " & Me.numOverflowMaxImprovement.Value
			sReturn &= " -odegrade " & Me.numOverflowMaxDegradation.Value

			' Each VBV limit is emitted only when non-zero, so zero means no limit is passed.
			If Me.numVBVBufferSize.Value <> 0 Then _
			  sReturn &= " -vbvsize " & Me.numVBVBufferSize.Value
			If Me.numVBVMaxrate.Value <> 0 Then _
			  sReturn &= " -vbvmax " & Me.numVBVMaxrate.Value
			If Me.numVBVPeakRate.Value <> 0 Then _
			  sReturn &= " -vbvpeak " & Me.numVBVPeakRate.Value
		End If

		' The radio tag selects the quantizer type: "h263" gives 0 and "mpeg" gives 1. Any other
		' tag writes nothing.
		Select Case QuantType
			Case "h263" : sReturn &= " -qtype 0"
			Case "mpeg" : sReturn &= " -qtype 1"
		End Select

		sReturn &= " -imin " & Me.numQMinIFrame.Value
		sReturn &= " -imax " & Me.numQMaxIFrame.Value
		sReturn &= " -pmin " & Me.numQMinPFrame.Value
		sReturn &= " -pmax " & Me.numQMaxPFrame.Value
		sReturn &= " -bmin " & Me.numQMinBFrame.Value
		sReturn &= " -bmax " & Me.numQMaxBFrame.Value

		sReturn &= " -quality " & Me.cmbMEQuality.SelectedIndex.ToString
		sReturn &= " -vhqmode " & Me.cmbVHQ.SelectedIndex.ToString

		' Trellis, chroma motion search and closed GOP are treated as on by default, so only their
		' "no" switches appear. QPEL, GMC and lumi masking are written only when on.
		If chkTrellis.Checked Then
			'Default enabled, no parameter
		Else
			sReturn &= " -notrellis"
		End If

		If chkQPEL.Checked Then sReturn &= " -qpel"
		If chkGMC.Checked Then sReturn &= " -gmc"

		If chkChromaME.Checked Then
			'Default enabled, no parameter
		Else
			sReturn &= " -nochromame"
		End If


		If chkClosedGOP.Checked Then
			'Default enabled, no parameter
		Else
			sReturn &= " -noclosed_gop"
		End If

		If chkLumiMask.Checked Then sReturn &= " -lumimasking"

		Select Case cmbVideoMode.SelectedIndex
			Case 0, 2 : If Me.Zones <> "" Then sReturn &= " -zones " & Me.Zones
		End Select

		Return sReturn
	End Function
#End Region

	''' <summary>
	''' The automatic encoder with a target size forces two-pass whatever the mode box shows;
	''' otherwise only mode index 2 is two-pass.
	''' </summary>
	Public ReadOnly Property TwoPass() As Boolean
		Get
			If SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled Then
				Return True
			Else
				Select Case cmbVideoMode.SelectedIndex
					Case 2 : Return True
					Case Else : Return False
				End Select
			End If
		End Get
	End Property
	Public Property EncodingMode() As String
		Get
			Select Case cmbVideoMode.SelectedIndex
				Case 0 : Return "bitrate"
				Case 1 : Return "quantizer"
				Case 2 : Return "2pass"
				Case Else : Return 0
			End Select
		End Get
		Set(ByVal Value As String)
			' Matching ignores case, and an unknown name leaves the current mode selected.
			Select Case Value.ToLower
				Case "bitrate" : cmbVideoMode.SelectedIndex = 0
				Case "quantizer" : cmbVideoMode.SelectedIndex = 1
				Case "2pass" : cmbVideoMode.SelectedIndex = 2
			End Select
		End Set
	End Property
	Public Property BFrames() As String
		Get
			' "0" stands for B-frames disabled; the setter reverses this, so any other value
			' enables B-frames and sets that value as the maximum.
			If chkBFrames.Checked = False Then
				Return "0"
			Else
				Return numBFrameMax.Value.ToString
			End If
		End Get
		Set(ByVal Value As String)
			Select Case Value.ToLower
				Case "0" : chkBFrames.Checked = False
				Case Else
					chkBFrames.Checked = True
					numBFrameMax.Value = Value
			End Select
		End Set
	End Property
	Public Property VHQMode() As String
		Get
			' The combo index is the setting itself, stored as text, and the setter converts the
			' text back to an index.
			Return cmbVHQ.SelectedIndex.ToString
		End Get
		Set(ByVal Value As String)
			cmbVHQ.SelectedIndex = Value
		End Set
	End Property
	Public Property MEQuality() As String
		Get
			Return cmbMEQuality.SelectedIndex.ToString
		End Get
		Set(ByVal Value As String)
			cmbMEQuality.SelectedIndex = Value
		End Set
	End Property
	Public Property QuantType() As String
		Get
			' Returns the Tag of the checked radio button in pQuantType, which the builders
			' compare with "h263" and "mpeg".
			Return GetSelectedRadioButtonTag(Me.pQuantType)
		End Get
		Set(ByVal value As String)
			SelectRadioButton(pQuantType, value.Trim)
		End Set
	End Property
	Public Property FieldOrder() As String
		Get
			' Any unknown index or text falls back to top field first in both directions.
			Select Case Me.cmbFieldOrder.SelectedIndex
				Case 0 : Return "tff"
				Case 1 : Return "bff"
				Case Else : Return "tff"
			End Select
		End Get
		Set(ByVal value As String)
			Select Case value
				Case "tff" : cmbFieldOrder.SelectedIndex = 0
				Case "bff" : cmbFieldOrder.SelectedIndex = 1
				Case Else : cmbFieldOrder.SelectedIndex = 0
			End Select
		End Set
	End Property

	Public Property FourCC() As String
		Get
			' Blank or "auto" in any case yields "" so no FourCC override is passed; for example,
			' " XVID " returns "XVID".
			If cmbFourCC.Text.Trim.ToLower = "" Or cmbFourCC.Text.Trim.ToLower = "auto" Then Return ""
			Return cmbFourCC.Text.Trim
		End Get
		Set(ByVal value As String)
			Select Case value.ToLower
				Case "", "auto" : cmbFourCC.SelectedIndex = 0
				Case Else : cmbFourCC.Text = value
			End Select
		End Set
	End Property

	Public Property Profile() As String
		Get
			' Profile is the ID of the selected XvidProfile, for example "asp3".
			Dim CurrentProfile As XvidProfile = Me.cmbProfile.SelectedItem
			Return CurrentProfile.ID
		End Get
		Set(ByVal value As String)
			Dim CurrentProfile As XvidProfile
			For Each CurrentProfile In Me.cmbProfile.Items
				' IDs are compared exactly against the trimmed value, so case matters. No match
				' leaves the selection unchanged, and with duplicate IDs the last match is
				' selected.
				If CurrentProfile.ID = value.Trim Then Me.cmbProfile.SelectedItem = CurrentProfile
			Next
		End Set
	End Property
	''' <summary>
	''' Each Select block handles one group of restrictions independently. A restricted control is
	''' unchecked and disabled. A freed control is only re-enabled, not re-checked, except B-frames,
	''' which the DXN and unrestricted profiles switch on with a maximum of 1 or 2.
	''' </summary>
	Public Sub ApplyProfile(ByVal Profile As String)
		Select Case Profile
			Case "unrestricted"
				' The VBV limits can only be edited under "unrestricted".
				Me.numVBVBufferSize.Enabled = True
				Me.numVBVMaxrate.Enabled = True
				Me.numVBVPeakRate.Enabled = True
			Case Else
				Me.numVBVBufferSize.Enabled = False
				Me.numVBVMaxrate.Enabled = False
				Me.numVBVPeakRate.Enabled = False
		End Select

		Select Case Profile
			' Profiles not named in these three cases, such as unknown IDs, leave the B-frame
			' controls as they are.
			Case "sp0", "sp1", "sp2", "sp3", "asp0", "asp1", "asp2", "asp3", "asp4", "asp5", "dxnhandheld"
				Me.chkBFrames.Checked = False
				Me.chkBFrames.Enabled = False
			Case "dxnportntsc", "dxnportpal", "dxnhtntsc", "dxnhtpal"
				Me.chkBFrames.Enabled = True
				Me.chkBFrames.Checked = True
				Me.numBFrameMax.Value = 1
			Case "dxnhdtv", "unrestricted"
				Me.chkBFrames.Enabled = True
				Me.chkBFrames.Checked = True
				Me.numBFrameMax.Value = 2
		End Select

		Select Case Profile
			' The sp profiles force H.263 quantization and turn QPEL and GMC off; other profiles
			' only make them selectable again.
			Case "sp0", "sp1", "sp2", "sp3" : Me.optH263.Checked = True : Me.optMPEG.Enabled = False : Me.chkQPEL.Checked = False : Me.chkQPEL.Enabled = False : Me.chkGMC.Checked = False : Me.chkGMC.Enabled = False
			Case Else : Me.optMPEG.Enabled = True : Me.chkQPEL.Enabled = True : Me.chkGMC.Enabled = True
		End Select

		Select Case Profile
			Case "sp0", "sp1", "sp2", "sp3" : Me.chkLumiMask.Checked = False : Me.chkLumiMask.Enabled = False
			Case Else : Me.chkLumiMask.Enabled = True
		End Select

		Select Case Profile
			Case "sp0", "sp1", "sp2", "sp3", "dxnhandheld", "dxnportntsc", "dxnportpal" : Me.chkInterlaced.Checked = False : Me.chkInterlaced.Enabled = False
			Case Else : Me.chkInterlaced.Enabled = True
		End Select

		Select Case Profile
			Case "dxnhandheld", "dxnportntsc", "dxnportpal", "dxnhtntsc", "dxnhtpal", "dxnhdtv"
				Me.chkPacked.Checked = False : Me.chkPacked.Enabled = False
			Case Else : Me.chkPacked.Enabled = True
		End Select
	End Sub
#Region "Zones"
	Public ReadOnly Property Zones() As String
		Get
			Dim sReturn As String = ""
			sReturn = txtZones.Text.Trim
			If sReturn <> "" Then
				' One leading and one trailing slash are removed, so "/a/b/" becomes "a/b". The
				' AndAlso guard covers input that was only "/" and is empty after the first
				' removal.
				If sReturn.Substring(0, 1) = "/" Then sReturn = sReturn.Remove(0, 1)
				If sReturn <> "" AndAlso sReturn.Substring(sReturn.Length - 1, 1) = "/" Then sReturn = sReturn.Remove(sReturn.Length - 1, 1)
			End If
			Return sReturn.Trim
		End Get
	End Property
#End Region

	Public Sub Initialize()
		' The thread culture is switched first, so numbers later written into the option strings
		' follow CULTURE_EN_US formatting.
		Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
		' The designer lists the profiles as text; each becomes an XvidProfile whose ID is the
		' text before " - ".
		Dim names As New List(Of String)
		' The text entries are copied out before Clear, because the combo cannot be refilled while
		' being enumerated.
		For Each o As Object In cmbProfile.Items
			names.Add(o.ToString)
		Next
		cmbProfile.Items.Clear()
		For Each n As String In names
			' For example, "asp3 - …" gets the ID "asp3", while an entry without " - " uses its
			' whole text in lower case.
			Dim i As Integer = n.IndexOf(" - ")
			If i < 0 Then
				cmbProfile.Items.Add(New XvidProfile(n.ToLower, n))
			Else
				cmbProfile.Items.Add(New XvidProfile(n.Substring(0, i), n))
			End If
		Next
		' These are the starting selections; ME quality index 6 and VHQ index 1 become the values
		' written by the builders.
		cmbVideoMode.SelectedIndex = 0
		cmbMEQuality.SelectedIndex = 6
		cmbVHQ.SelectedIndex = 1
		cmbFieldOrder.SelectedIndex = 0
		cmbFourCC.SelectedIndex = 0
		Profile = "unrestricted"
		' The quick-load menu keeps its preset handler in its Tag and fills its entries each time
		' the drop-down opens.
		miQuickLoad.Tag = New PresetMenuItem(folder_presets_codec_libxvid, AddressOf miQuickLoadItem_Click)
		AddHandler miQuickLoad.DropDownOpening, AddressOf PresetMenuItem_DropDownOpening
	End Sub

	Public Sub EncoderChanged()
		If SelectedEncoder Is Nothing Then Exit Sub
		' When the automatic encoder supplies the bitrate from a target size, a label replaces the
		' mode panel and the slider.
		lblTargetSizeEnabled.Visible = (SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled)
		pEncodingMode.Visible = Not lblTargetSizeEnabled.Visible
		pSlider.Visible = Not lblTargetSizeEnabled.Visible
	End Sub

#Region "FFmpeg"
	''' <summary>
	''' Options after ffmpeg's "-vcodec libxvid". Two-pass encodes name their pass log after the
	''' target file and add it to the job's log list.
	''' </summary>
	Public Function FFmpegOptions(ByRef j As Job, ByVal PassNumber As Integer) As String
		' With the automatic encoder and a target size, a %VBITRATE% placeholder is written in
		' place of a number.
		Dim s As String = ""

		If SelectedEncoder.Name = "auto" And frmMain.TargetSizeEnabled Then
			s &= " -b:v %VBITRATE%"
		Else
			Select Case cmbVideoMode.SelectedIndex
				' The bitrate box is written with a "k" suffix, so 800 becomes " -b:v 800k".
				Case 0, 2 : s &= " -b:v " & numBitrate.Value.ToString & "k"
				Case 1 : s &= " -qscale:v " & numQuantizer.Value.ToString
			End Select
		End If

		s &= " -threads " & frmOptions.GetThreadCount_Xvid.ToString

		If TwoPass Then
			' The target's full path is the pass log prefix, and ffmpeg writes the first stream's
			' log as prefix plus "-0.log". That file is the one recorded on the job.
			Dim LogFN As String = j.TargetFile.FullPath
			j.PassLogFiles.Add(LogFN & "-0.log")
			s &= " -pass " & PassNumber.ToString & " -passlogfile """ & LogFN & """"
		End If

		s &= " -g " & numKeyIntMax.Value.ToString
		s &= " -bf " & BFrames
		If chkBFrames.Checked Then
			' The form holds these factors times 100, so a ratio of 150 is passed as 1.5 and an
			' offset of 100 as 1.
			s &= " -b_qfactor " & (numBFrameQRatio.Value / 100).ToString
			s &= " -b_qoffset " & (numBFrameQOffset.Value / 100).ToString
		End If

		' Only the P-frame quantizer range reaches ffmpeg; the I- and B-frame ranges are not used
		' here.
		s &= " -qmin " & numQMinPFrame.Value.ToString & " -qmax " & numQMaxPFrame.Value.ToString
		' Math.Max turns the -1 of an empty selection into 0.
		s &= " -me_quality " & Math.Max(cmbMEQuality.SelectedIndex, 0).ToString
		' Any VHQ level above 0 maps to rate-distortion macroblock decision; ffmpeg has no finer
		' levels here.
		If cmbVHQ.SelectedIndex > 0 Then s &= " -mbd rd"
		If chkTrellis.Checked Then s &= " -trellis 1"
		If chkGMC.Checked Then s &= " -gmc 1"
		If chkLumiMask.Checked Then s &= " -lumi_aq 1"
		If QuantType = "mpeg" Then s &= " -mpeg_quant 1"

		' Flags are collected with a "+" before each one, so QPEL and gray give " -flags
		' +qpel+gray". Nothing is written when none are checked.
		Dim flags As String = ""
		If chkQPEL.Checked Then flags &= "+qpel"
		If chkMV4.Checked Then flags &= "+mv4"
		If chkGRAY.Checked Then flags &= "+gray"
		If chkClosedGOP.Checked Then flags &= "+cgop"
		If chkInterlaced.Checked Then flags &= "+ildct"
		If flags <> "" Then s &= " -flags " & flags

		Return s
	End Function
#End Region

End Class
