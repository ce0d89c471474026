' Imports a key=value preset text file into the main form's encoder state and the option forms of
' the chosen codecs. One function does the work in a fixed order. It reads the file and chooses
' the encoder, then clears Avisynth and target-size state. Next it uses regular expressions to
' pull out the container format and the numbered and default codec names, selects those codecs and
' loads their forms' safe defaults. Finally it walks every line and copies recognised keys onto
' controls. The codecs chosen earlier decide, through VPrefix, APrefix, SelectedVideoCodec and
' SelectedAudioCodec, which keys the line loop honours.
Imports System.IO
Imports Microsoft.Win32
Imports System.Text.RegularExpressions

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Preset INI Loading"
    ''' <summary>
    ''' Returns False when the file is missing or no video codec name can be found, and True once
    ''' the line loop finishes. The preset is applied by writing straight into the forms, so the
    ''' later False return still leaves the encoder, the file format and the cleared filter state in
    ''' place.
    ''' </summary>
    Public Function LoadPreset_XMediaRecode(ByVal INIFile As String) As Boolean
        '------------------------------------------------------------------
        ' Load contents from the ini file
        '------------------------------------------------------------------
        Dim Contents As String = ""
        ' The whole file is read into one string. The regular expressions below search it as a
        ' unit, and the line loop later splits it into lines.
        If My.Computer.FileSystem.FileExists(INIFile) = True Then
            Contents = My.Computer.FileSystem.ReadAllText(INIFile)
        Else
            ' A missing file is reported only through MsgLog and the return value. Nothing is
            ' thrown and no state has been touched yet, so the caller has to check the result.
            MsgLog += "File does not exist!" & vbCrLf
            Return False
        End If

        '------------------------------------------------------------------
        ' Select the encoder and reset the filter settings
        '------------------------------------------------------------------
        If Contents.Contains("libopencore_amrnb") = True Then
            ' Contains scans the entire text, so the name appearing anywhere in the file selects
            ' ffmpeg: as an audio codec, as a video codec or inside any other line. Every other
            ' preset goes to mencoder. The encoder is chosen before InitializeEncoder runs and
            ' before any codec is selected.
            SelectEncoder("ffmpeg")
        Else
            SelectEncoder("mencoder")
        End If
        ' Avisynth use, target-size mode and the Avisynth filter list are switched off or emptied
        ' here, ahead of every value taken from the preset, so none of them carries over from what
        ' was set up before the import.
        InitializeEncoder()
        UseAVS = False
        TargetSizeEnabled = False
        frmAvisynth.lvFilters.Items.Clear()

        '------------------------------------------------------------------
        ' A temp variable for the Ini file.
        '------------------------------------------------------------------
        Dim Line, Key, Val As String

        '------------------------------------------------------------------
        ' Important variables
        '------------------------------------------------------------------
        Dim ACodec3 As String = "" 'Default Audio Codec for xmr
        Dim VCodec3 As String = "" 'Default Video Codec for xmr
        Dim ACodec1 As String = "" 'First Audio Codec for xmr
        Dim ACodec2 As String = "" 'Second Audio Codec for xmr
        Dim VCodec1 As String = "" 'First Video Codec for xmr
        Dim VCodec2 As String = "" 'Second Video Codec for xmr
        ' Each prefix becomes v1/v2 or a1/a2, according to which numbered codec equals the default
        ' one. When the default matches neither, the prefix stays empty and the loop's cases
        ' reduce to bare keys, so "bitrate" rather than "v1bitrate" is then honoured.
        Dim APrefix As String = "" 'The selected final Audio Prefix
        Dim VPrefix As String = "" 'The selected final Video Prefix

        ' Declared outside the line loop, so a later resdefault line that fails to parse keeps the
        ' size found by an earlier one.
        Dim ResWidth As Integer = 0 'The width of the default resolution
        Dim ResHeight As Integer = 0 'The height of the default resolution

        '------------------------------------------------------------------
        ' Loading of the video/audio codecs.
        '------------------------------------------------------------------
        'Load All the strings
        Dim SReg As New Regex("Format=([a-zA-Z0-9_]+)")
        ' The pattern is not anchored and is case-sensitive, so it also matches the tail of any
        ' longer key ending in "Format=", and only the first match in the file counts. The value
        ' ends at the first character that is not a letter, digit or underscore: "Format=mpeg-ts"
        ' yields "mpeg".
        Dim CCol As MatchCollection = SReg.Matches(Contents)
        ' With no match the file format is left as the encoder selection and initialisation above
        ' set it.
        Select Case CCol.Count
            Case Is > 0
                Val = CCol(0).Value.ToString
                ' Replace on the matched text alone keeps only capture group 1, so
                ' "Format=matroska" becomes "matroska".
                Val = SReg.Replace(Val, "$1")
                ' Three names are translated before select_FileFormat is called. Any other value,
                ' such as "avi", is passed through unchanged.
                Select Case Val
                    Case "mp4" : select_FileFormat("ipod")
                    Case "matroska" : select_FileFormat("mkv")
                    Case "vob" : select_FileFormat("mpeg")
                    Case Else : select_FileFormat(Val)
                End Select
        End Select

        SReg = New Regex("ExtName=([a-zA-Z0-9_]+)")
        CCol = SReg.Matches(Contents)
        Select Case CCol.Count
            Case Is > 0
                Val = CCol(0).Value.ToString
                Val = SReg.Replace(Val, "$1")
        End Select

        ' The first and second video codec names are kept only to be compared with the default
        ' codec below. A missing key leaves the variable empty.
        SReg = New Regex("V1Codec=([a-zA-Z0-9_]+)")
        CCol = SReg.Matches(Contents)
        Select Case CCol.Count
            Case Is > 0
                Val = CCol(0).Value.ToString
                Val = SReg.Replace(Val, "$1")
                VCodec1 = Val
        End Select

        SReg = New Regex("V2Codec=([a-zA-Z0-9_]+)")
        CCol = SReg.Matches(Contents)
        Select Case CCol.Count
            Case Is > 0
                Val = CCol(0).Value.ToString
                Val = SReg.Replace(Val, "$1")
                VCodec2 = Val
        End Select

        SReg = New Regex("VCodecDefault=([a-zA-Z0-9_]+)")
        CCol = SReg.Matches(Contents)
        Select Case CCol.Count
            Case Is > 0
                Val = CCol(0).Value.ToString
                Val = SReg.Replace(Val, "$1")
                VCodec3 = Val
                ' v1 is checked first, so when both numbered codecs hold the same name as the
                ' default, v1 wins.
                If VCodec3 = VCodec1 Then
                    VPrefix = "v1"
                Else
                    If VCodec3 = VCodec2 Then
                        VPrefix = "v2"
                    End If
                End If
            ' Without a VCodecDefault key, the first codec is used with prefix v1. If V1Codec is
            ' missing too, VCodec3 is empty and the function returns False below.
            Case Else
                VCodec3 = VCodec1
                VPrefix = "v1"
        End Select


        If VCodec3 <> "" Then
            Select Case VCodec3
                ' "divx" is renamed to "mpeg4" before selection, so select_VideoCodec never
                ' receives "divx" and the mpeg4 defaults branch below applies.
                Case "divx"
                    VCodec3 = "mpeg4"
            End Select
            ' select_VideoCodec is called with any non-empty name, including names that none of
            ' the cases below list.
            select_VideoCodec(VCodec3)
            ' The switch reads SelectedVideoCodec, not VCodec3. A codec outside these lists gets
            ' no LoadSafeDefaults call. It also receives none of the codec-specific video keys in
            ' the loop, which test the same names.
            Select Case SelectedVideoCodec
                Case "libx264"
                    frmLibx264.LoadSafeDefaults()
                Case "libxvid"
                    frmLibxvid.LoadSafeDefaults()
                ' This list of codecs sharing frmLibavcVideo recurs in the loop for gopsize,
                ' bitrate, tag1 and cqp. A codec added here has to be added to those lists as well
                ' to receive its settings.
                Case "h261", "h263", "h263p", "mpeg1video", "mpeg2video", "mpeg4", "msmpeg4", "msmpeg4v1", "msmpeg4v2", "rv10", "rv20", "wmv1", "wmv2", "flv"
                    frmLibavcVideo.LoadSafeDefaults()
                Case "libopencore_amrnb"
                    frmAMR.LoadSafeDefaults()
                    ' CodecName is set after LoadSafeDefaults, the same order the amr branch of
                    ' the audio selection uses.
                    frmAMR.CodecName = "libopencore_amrnb"
            End Select
        Else
            ' Returning here skips the audio codec and every line setting. The encoder choice, the
            ' file format and the cleared filter state from above stay applied.
            Return False
        End If

        ' Audio names are read with the same first-match, case-sensitive pattern as the video
        ' names, and a missing key leaves the variable empty.
        SReg = New Regex("A1Codec=([a-zA-Z0-9_]+)")
        CCol = SReg.Matches(Contents)
        Select Case CCol.Count
            Case Is > 0
                Val = CCol(0).Value.ToString
                Val = SReg.Replace(Val, "$1")
                ACodec1 = Val
        End Select

        SReg = New Regex("A2Codec=([a-zA-Z0-9_]+)")
        CCol = SReg.Matches(Contents)
        Select Case CCol.Count
            Case Is > 0
                Val = CCol(0).Value.ToString
                Val = SReg.Replace(Val, "$1")
                ACodec2 = Val
        End Select

        SReg = New Regex("ACodecDefault=([a-zA-Z0-9_]+)")
        CCol = SReg.Matches(Contents)
        Select Case CCol.Count
            Case Is > 0
                Val = CCol(0).Value.ToString
                Val = SReg.Replace(Val, "$1")
                ACodec3 = Val
                ' The choice works as for video: a1 is tried before a2, an unmatched default
                ' leaves APrefix empty, and a missing default falls back to the first codec with
                ' a1.
                If ACodec3 = ACodec1 Then
                    APrefix = "a1"
                Else
                    If ACodec3 = ACodec2 Then
                        APrefix = "a2"
                    End If
                End If
            Case Else
                ACodec3 = ACodec1
                APrefix = "a1"
        End Select

        If ACodec3 <> "" Then
            ' Any name containing "pcm", for example "pcm_s16le", selects the single pcm entry and
            ' hands the full name to frmPCM. This branch loads no safe defaults.
            If ACodec3.Contains("pcm") = True Then
                select_AudioCodec("pcm")
                frmPCM.CodecName = ACodec3
            Else
                Select Case ACodec3
                    ' Both names are passed to select_AudioCodec as they are, and both share the
                    ' lame defaults. An audio codec that matches none of these cases is not
                    ' selected here at all.
                    Case "libmp3lame", "mp3"
                        select_AudioCodec(ACodec3)
                        frmLibmp3lame.LoadSafeDefaults()
                    Case "libvorbis"
                        select_AudioCodec(ACodec3)
                        frmLibvorbis.LoadSafeDefaults()
                    Case "libfaac"
                        select_AudioCodec(ACodec3)
                        frmLibfaac.LoadSafeDefaults()
                    Case "mp2", "vorbis", "wmav1", "wmav2", "ac3", "sonic", "g726", "libgsm", "libgsm_ms"
                        select_AudioCodec(ACodec3)
                        frmLibavcAudio.LoadSafeDefaults()
                    Case "libopencore_amrnb"
                        ' The amr name is selected under the entry "amr". The loop's
                        ' bitratedefault case tests SelectedAudioCodec for that same text.
                        select_AudioCodec("amr")
                        frmAMR.LoadSafeDefaults()
                        frmAMR.CodecName = "libopencore_amrnb"
                End Select
            End If
        Else
            ' Only an empty audio name reaches here, which happens when neither ACodecDefault nor
            ' A1Codec is present. Audio is then disabled by setting the field directly before
            ' InitializeAudioCodec runs, and APrefix is still "a1" for the loop.
            SelectedAudioCodec = "disable"
            InitializeAudioCodec()
        End If


        '------------------------------------------------------------------
        ' Loop for Video/Audio Settings
        '------------------------------------------------------------------
        For Each Line In Split(Contents, vbCrLf)
            ' Splitting uses the CR LF pair, so a file with bare LF line ends stays one long line
            ' here. Each piece is trimmed, so indented keys and trailing spaces still match.
            Line = Line.Trim
            Select Case Line
                ' Blank lines fall into this empty case and are skipped.
                Case ""
                Case Else
                    ' Lines without "=", such as section headers in square brackets, are skipped.
                    If Line.Contains("=") = True Then
                        Key = Split(Line, "=")(0).Trim
                        ' Element 1 is the text between the first and second "=", so "k=a=b" gives
                        ' the value "a". Both key and value are trimmed.
                        Val = Split(Line, "=")(1).Trim

                        ' Keys are lowercased before matching, so "V1GopSize=250" matches the case
                        ' built from VPrefix "v1". Only the first matching Case runs. Keys of the
                        ' stream not chosen, such as "v2bitrate" when VPrefix is "v1", match
                        ' nothing and are ignored. Lines are applied in file order, so a later key
                        ' overrides an earlier one that writes the same setting.
                        Select Case Key.ToLower
                            Case VPrefix & "gopsize", "gopsize" 'Max Keyframe Distance, "KeyInt"
                                ' Comparing the string with a number converts it to Double: "250"
                                ' passes, while "600" is skipped and the control keeps its earlier
                                ' value. The key is accepted both with the video prefix and bare.
                                If Val <= 300 Then
                                    Select Case SelectedVideoCodec
                                        Case "libx264"
                                            ' Val is converted implicitly to the control's Value
                                            ' type. A non-numeric string fails that conversion,
                                            ' and the exception leaves this function with the
                                            ' earlier lines already applied. The same holds for
                                            ' every numeric assignment below.
                                            frmLibx264.numKeyIntMax.Value = Val
                                        Case "libxvid"
                                            frmLibxvid.numKeyIntMax.Value = Val
                                        Case "h261", "h263", "h263p", "mpeg1video", "mpeg2video", "mpeg4", "msmpeg4", "msmpeg4v1", "msmpeg4v2", "rv10", "rv20", "wmv1", "wmv2", "flv"
                                            frmLibavcVideo.numKeyInt.Value = Val
                                    End Select
                                End If
                            ' Only libx264 takes a minimum keyframe distance here. The explicit
                            ' CDbl parses the text before it is stored.
                            Case VPrefix & "mingopsize" 'Minimum Keyframe Distance
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numKeyIntMin.Value = CDbl(Val)
                                End Select
                            ' For libx264 and libxvid the mode is switched to bitrate as well. For
                            ' the libavc codecs only the value is written and the mode is left as
                            ' it was. Because cqp also sets the mode, whichever of the two keys
                            ' comes later in the file decides it.
                            Case VPrefix & "bitrate" 'Bitrate Setting
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.EncodingMode = "bitrate"
                                        frmLibx264.numBitrate.Value = Val
                                    Case "libxvid"
                                        frmLibxvid.EncodingMode = "bitrate"
                                        frmLibxvid.numBitrate.Value = Val
                                    Case "h261", "h263", "h263p", "mpeg1video", "mpeg2video", "mpeg4", "msmpeg4", "msmpeg4v1", "msmpeg4v2", "rv10", "rv20", "wmv1", "wmv2", "flv"
                                        frmLibavcVideo.numBitrate.Value = Val
                                End Select
                            ' The four-character code is stored as the raw text, with no length or
                            ' character check.
                            Case VPrefix & "tag1" 'FourCC Code
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.FourCC = Val
                                    Case "libxvid"
                                        frmLibxvid.FourCC = Val
                                    Case "h261", "h263", "h263p", "mpeg1video", "mpeg2video", "mpeg4", "msmpeg4", "msmpeg4v1", "msmpeg4v2", "rv10", "rv20", "wmv1", "wmv2", "flv"
                                        frmLibavcVideo.FourCC = Val
                                End Select
                            Case VPrefix & "cqp" 'CRF Setting
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.EncodingMode = "crf"
                                        ' The value goes into numBitrate, the same control the
                                        ' bitrate key writes. Only the EncodingMode set on the
                                        ' line above differs between the two keys.
                                        frmLibx264.numBitrate.Value = Val
                                    Case "libxvid"
                                        frmLibxvid.EncodingMode = "quantizer"
                                        ' The value is divided by ten, and CInt rounds halves to
                                        ' the even integer: "45" gives 4.5 and then 4, "55" gives
                                        ' 5.5 and then 6, and "40" gives 4.
                                        frmLibxvid.numQuantizer.Value = CInt(CDec(Val) / 10)
                                    Case "h261", "h263", "h263p", "mpeg1video", "mpeg2video", "mpeg4", "msmpeg4", "msmpeg4v1", "msmpeg4v2", "rv10", "rv20", "wmv1", "wmv2", "flv"
                                        frmLibavcVideo.EncodingMode = "quantizer"
                                        ' For the libavc codecs the quantizer is set to the fixed
                                        ' value 4. Val is not read in this branch.
                                        frmLibavcVideo.numQuantizer.Value = 4
                                End Select
                            Case VPrefix & "profile" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' Only "0", "1" and "2" are mapped. Any other value leaves
                                        ' the profile unchanged.
                                        Select Case Val
                                            Case "0"
                                                frmLibx264.Profile = "baseline"
                                            Case "1"
                                                frmLibx264.Profile = "main"
                                            Case "2"
                                                frmLibx264.Profile = "high"
                                        End Select
                                End Select
                            Case VPrefix & "level" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' The number is divided by ten, so "31" becomes 3.1 and is
                                        ' stored as text. Double.ToString uses the current
                                        ' culture, so the decimal separator in the stored level
                                        ' follows the machine's settings.
                                        frmLibx264.Level = (CDbl(Val) / 10).ToString
                                End Select
                            Case VPrefix & "nbframes" 'libx264, Xvid only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' The B-frame count is stored as the raw text for both
                                        ' encoders.
                                        frmLibx264.BFrames = Val
                                    Case "libxvid"
                                        frmLibxvid.BFrames = Val
                                End Select
                            Case VPrefix & "bframemode" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' The number is used as a position in the combo's item
                                        ' list, so the preset's numbering has to match the order
                                        ' of the items there.
                                        frmLibx264.cmbBFramePredictionMode.SelectedIndex = Val
                                End Select
                            Case VPrefix & "adaptivebframes" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.BFrameAdaptive = Val
                                End Select
                            Case VPrefix & "weightedbprediction" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' The on/off keys follow one rule: "0" clears the box, and
                                        ' any other text, including an empty value, checks it.
                                        If Val = "0" Then
                                            frmLibx264.chkWeightB.Checked = False
                                        Else
                                            frmLibx264.chkWeightB.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "bframepyramid" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' Only "0" gives None. Every other value, including
                                        ' numbers for other pyramid modes, maps to Normal.
                                        If Val = "0" Then
                                            frmLibx264.BPyramid = "None"
                                        Else
                                            frmLibx264.BPyramid = "Normal"
                                        End If
                                End Select
                            Case VPrefix & "bframebias" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numBFrameBias.Value = Val
                                End Select
                            Case VPrefix & "i8x8" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        If Val = "0" Then
                                            frmLibx264.chk8x8i.Checked = False
                                        Else
                                            frmLibx264.chk8x8i.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "p8x8" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        If Val = "0" Then
                                            frmLibx264.chk8x8p.Checked = False
                                        Else
                                            frmLibx264.chk8x8p.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "i4x4" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        If Val = "0" Then
                                            frmLibx264.chk4x4i.Checked = False
                                        Else
                                            frmLibx264.chk4x4i.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "p4x4" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        If Val = "0" Then
                                            frmLibx264.chk4x4p.Checked = False
                                        Else
                                            frmLibx264.chk4x4p.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "b8x8" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        If Val = "0" Then
                                            frmLibx264.chk8x8b.Checked = False
                                        Else
                                            frmLibx264.chk8x8b.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "maxbitrate" 'libx264, Xvid
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numVBVMaxrate.Value = Val
                                    Case "libxvid"
                                        frmLibxvid.numVBVMaxrate.Value = Val
                                End Select
                            Case VPrefix & "vbvbuffer" 'libx264, xvid
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numVBVBufferSize.Value = Val
                                    Case "libxvid"
                                        frmLibxvid.numVBVBufferSize.Value = Val
                                End Select
                            Case VPrefix & "vbvinitialbuffer" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' The preset value is scaled by 100 before being stored:
                                        ' "0.9" becomes 90.
                                        frmLibx264.numInitialOccupancy.Value = CDec(Val) * 100
                                End Select
                            Case VPrefix & "bitratevariance" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numBitrateTolerance.Value = Val
                                End Select
                            Case VPrefix & "quantcompression" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numQComp.Value = Val
                                End Select
                            Case VPrefix & "merange" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numMERange.Value = Val
                                End Select
                            Case VPrefix & "scdsensitivity" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' Scene-cut sensitivity is written to a property as the
                                        ' text, without an explicit conversion.
                                        frmLibx264.Scenecut = Val
                                End Select
                            Case VPrefix & "mealgorithm" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' Same index rule as bframemode: the number selects an
                                        ' item by its position in cmbMEMethod.
                                        frmLibx264.cmbMEMethod.SelectedIndex = Val
                                End Select
                            Case VPrefix & "subpelrefinement" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numSubME.Value = Val
                                End Select
                            Case VPrefix & "chromame" 'libx264, xvid
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        If Val = "0" Then
                                            frmLibx264.chkChromaME.Checked = False
                                        Else
                                            frmLibx264.chkChromaME.Checked = True
                                        End If
                                    ' Chroma motion estimation is the one flag written to both
                                    ' libx264 and libxvid, with the same "0" rule for each.
                                    Case "libxvid"
                                        If Val = "0" Then
                                            frmLibxvid.chkChromaME.Checked = False
                                        Else
                                            frmLibxvid.chkChromaME.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "maxquant" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numQMax.Value = Val
                                End Select
                            Case VPrefix & "minquant" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numQMin.Value = Val
                                End Select
                            Case VPrefix & "maxquantdelta" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numQDelta.Value = Val
                                End Select
                            Case VPrefix & "ipfactor" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numIPRatio.Value = Val
                                End Select
                            Case VPrefix & "pbfactor" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numPBRatio.Value = Val
                                End Select
                            Case VPrefix & "deadzoneinter" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numDeadzoneInter.Value = Val
                                End Select
                            Case VPrefix & "deadzoneintra" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numDeadzoneIntra.Value = Val
                                End Select
                            Case VPrefix & "aqmode" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.AQMode = Val
                                End Select
                            Case VPrefix & "aqstrength" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' Commas become periods before the assignment, so "1,0" is
                                        ' stored from "1.0".
                                        frmLibx264.numAQStrength.Value = Val.Replace(",", ".")
                                End Select
                            Case VPrefix & "trellis" 'libx264, xvid
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' Trellis is a value for libx264 but only an on/off flag
                                        ' for libxvid, where "0" clears it and anything else sets
                                        ' it.
                                        frmLibx264.Trellis = Val
                                    Case "libxvid"
                                        If Val = "0" Then
                                            frmLibxvid.chkTrellis.Checked = False
                                        Else
                                            frmLibxvid.chkTrellis.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "nbrefframes" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numReferenceFrames.Value = Val
                                End Select
                            Case VPrefix & "mixedrefs" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        If Val = "0" Then
                                            frmLibx264.chkMixedReferences.Checked = False
                                        Else
                                            frmLibx264.chkMixedReferences.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "cabac" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        If Val = "0" Then
                                            frmLibx264.chkCABAC.Checked = False
                                        Else
                                            frmLibx264.chkCABAC.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "nodctdecimate" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' This flag is inverted: "1" clears DCT decimation, and
                                        ' any other value checks it.
                                        If Val = "1" Then
                                            frmLibx264.chkDCTDecimate.Checked = False
                                        Else
                                            frmLibx264.chkDCTDecimate.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "nofastpskip" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        ' Inverted like nodctdecimate: "1" clears fast P-skip, and
                                        ' any other value checks it.
                                        If Val = "1" Then
                                            frmLibx264.chkFastPSkip.Checked = False
                                        Else
                                            frmLibx264.chkFastPSkip.Checked = True
                                        End If
                                End Select
                            ' The key text is matched literally as written here, spelling
                            ' included, so presets must use exactly this form. The same applies to
                            ' rdstrenght below.
                            Case VPrefix & "trellisstrenght" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numPsyTrellis.Value = Val
                                End Select
                            Case VPrefix & "rdstrenght" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numPsyRD.Value = Val
                                End Select
                            ' Deblocking on/off and its alpha and beta strengths are separate
                            ' keys. The strengths below are written even when this flag is "0".
                            Case VPrefix & "deblock" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        If Val = "0" Then
                                            frmLibx264.chkDeblock.Checked = False
                                        Else
                                            frmLibx264.chkDeblock.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "alphadeblock" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numDeblockAlpha.Value = Val
                                End Select
                            Case VPrefix & "betadeblock" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numDeblockBeta.Value = Val
                                End Select
                            Case VPrefix & "lookahead" 'libx264 only
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        frmLibx264.numRCLookahead.Value = Val
                                End Select
                            Case VPrefix & "mbtree" 'libx264 only (x264opts)
                                Select Case SelectedVideoCodec
                                    Case "libx264"
                                        If Val = "0" Then
                                            frmLibx264.chkMBTree.Checked = False
                                        Else
                                            frmLibx264.chkMBTree.Checked = True
                                        End If
                                End Select
                            ' From here to ratecontrolbuffer the keys apply to libxvid alone and
                            ' are ignored for every other selected codec.
                            Case VPrefix & "cartoon" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        If Val = "0" Then
                                            frmLibxvid.chkCartoon.Checked = False
                                        Else
                                            frmLibxvid.chkCartoon.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "closedgop" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        If Val = "0" Then
                                            frmLibxvid.chkClosedGOP.Checked = False
                                        Else
                                            frmLibxvid.chkClosedGOP.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "packedbitstream" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        If Val = "0" Then
                                            frmLibxvid.chkPacked.Checked = False
                                        Else
                                            frmLibxvid.chkPacked.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "vhqbframes" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        If Val = "0" Then
                                            frmLibxvid.chkBVHQ.Checked = False
                                        Else
                                            frmLibxvid.chkBVHQ.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "motionsearchprecision" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        ' The motion search precision is passed on as text,
                                        ' without an explicit conversion.
                                        frmLibxvid.MEQuality = Val
                                End Select
                            Case VPrefix & "qpel" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        If Val = "0" Then
                                            frmLibxvid.chkQPEL.Checked = False
                                        Else
                                            frmLibxvid.chkQPEL.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "gmc" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        If Val = "0" Then
                                            frmLibxvid.chkGMC.Checked = False
                                        Else
                                            frmLibxvid.chkGMC.Checked = True
                                        End If
                                End Select
                            ' The six minimum and maximum quantizer keys map one to one onto the
                            ' I, P and B frame controls.
                            Case VPrefix & "miniquant" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numQMinIFrame.Value = Val
                                End Select
                            Case VPrefix & "minpquant" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numQMinPFrame.Value = Val
                                End Select
                            Case VPrefix & "minbquant" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numQMinBFrame.Value = Val
                                End Select
                            Case VPrefix & "maxiquant" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numQMaxIFrame.Value = Val
                                End Select
                            Case VPrefix & "maxpquant" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numQMaxPFrame.Value = Val
                                End Select
                            Case VPrefix & "maxbquant" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numQMaxBFrame.Value = Val
                                End Select
                            Case VPrefix & "bquantratio" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numBFrameQRatio.Value = Val
                                End Select
                            Case VPrefix & "bquantoffset" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numBFrameQOffset.Value = Val
                                End Select
                            Case VPrefix & "bquanttype" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        ' "0" selects h263 and "1" selects mpeg quantization.
                                        ' Other values leave QuantType unchanged.
                                        Select Case Val
                                            Case "0"
                                                frmLibxvid.QuantType = "h263"
                                            Case "1"
                                                frmLibxvid.QuantType = "mpeg"
                                        End Select
                                End Select
                            Case VPrefix & "adaptivequant" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        If Val = "0" Then
                                            frmLibxvid.chkLumiMask.Checked = False
                                        Else
                                            frmLibxvid.chkLumiMask.Checked = True
                                        End If
                                End Select
                            Case VPrefix & "keyframeboost" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numKeyframeBoost.Value = Val
                                End Select
                            Case VPrefix & "keyframethreshold" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numKeyframeThreshold.Value = Val
                                End Select
                            Case VPrefix & "keyframereduction" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numKeyframeReduction.Value = Val
                                End Select
                            Case VPrefix & "overflowcontrolstrength" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numOverflowStrength.Value = Val
                                End Select
                            Case VPrefix & "maxoverflowimprovement" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numOverflowMaxImprovement.Value = Val
                                End Select
                            Case VPrefix & "maxoverflowdegradation" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numOverflowMaxDegradation.Value = Val
                                End Select
                            Case VPrefix & "highbitratedegradation" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numCurveCompressionHigh.Value = Val
                                End Select
                            Case VPrefix & "lowbitrateimprovement" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numCurveCompressionLow.Value = Val
                                End Select
                            Case VPrefix & "reactiondelayfactor" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numReactionDelayFactor.Value = Val
                                End Select
                            Case VPrefix & "averagingperiod" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numAveragingPeriod.Value = Val
                                End Select
                            Case VPrefix & "ratecontrolbuffer" 'XviD only (Xvidopts)
                                Select Case SelectedVideoCodec
                                    Case "libxvid"
                                        frmLibxvid.numSmoothingBufferSize.Value = Val
                                End Select
                            Case APrefix & "objecttype"
                                ' The object type is set to "lc" whatever the value. Like
                                ' mpegversion, it writes to frmLibfaac without checking which
                                ' audio codec was selected.
                                frmLibfaac.ObjectType = "lc"
                            Case APrefix & "mpegversion"
                                ' Only "mpeg-2" and "mpeg-4" are recognised, and they become "2"
                                ' and "4".
                                Select Case Val
                                    Case "mpeg-2"
                                        frmLibfaac.MPEGVersion = "2"
                                    Case "mpeg-4"
                                        frmLibfaac.MPEGVersion = "4"
                                End Select
                            ' Mono and stereo switch the channel preset to custom with 1 or 2
                            ' channels, and other values leave it alone. The bare key
                            ' "achanneldefault" is accepted whatever APrefix holds.
                            Case APrefix & "channels1", "achanneldefault"
                                Select Case Val
                                    Case "mono"
                                        frmAF.ChannelsPreset = "custom"
                                        frmAF.Channels = "1"
                                    Case "stereo"
                                        frmAF.ChannelsPreset = "custom"
                                        frmAF.Channels = "2"
                                End Select
                            Case APrefix & "sampleratedefault"
                                ' The preset is switched to custom and the sample rate text, for
                                ' example "44100", is taken as given.
                                frmAF.SamplingPreset = "custom"
                                frmAF.Sampling = Val
                            Case APrefix & "bitratedefault"
                                ' Only libfaac, amr and libmp3lame take the default bitrate, and
                                ' for any other selected codec the key is ignored. The faac and
                                ' lame sliders receive the value divided by 1000, while amr
                                ' receives it unchanged.
                                Select Case SelectedAudioCodec
                                    Case "libfaac"
                                        frmLibfaac.optBitrate.Checked = True
                                        ' CInt rounds halves to even: "128000" gives 128, and
                                        ' "127500" gives 127.5 and then 128.
                                        frmLibfaac.trbBitrate.Value = CInt(CDec(Val) / 1000)
                                    Case "amr"
                                        frmAMR.Bitrate = Val
                                    Case "libmp3lame"
                                        frmLibmp3lame.optBitrate.Checked = True
                                        frmLibmp3lame.chkCBR.Checked = True
                                        ' Floor drops the fraction first, so "127999" gives 127
                                        ' here, where the faac branch would give 128.
                                        frmLibmp3lame.trbBitrate.Value = CInt(Math.Floor(CDec(Val) / 1000))
                                End Select
                            ' The resolution and aspect keys carry no prefix, so they apply
                            ' whichever video stream was chosen.
                            Case "resdefault"
                                ' Only the text before the first space is kept: "720×576 PAL"
                                ' becomes "720×576".
                                Val = Split(Val.Trim, " ")(0)
                                ' The multiplication sign is tried before the letter x. Either way
                                ' exactly two parts are required, and a part that is not a number
                                ' fails in CInt.
                                If Val.Contains("×") Then
                                    If Split(Val, "×").Length = 2 Then
                                        ResWidth = CInt(Split(Val, "×")(0))
                                        ResHeight = CInt(Split(Val, "×")(1))
                                    End If
                                Else
                                    If Val.Contains("x") Then
                                        If Split(Val, "x").Length = 2 Then
                                            ResWidth = CInt(Split(Val, "x")(0))
                                            ResHeight = CInt(Split(Val, "x")(1))
                                        End If
                                    End If
                                End If
                                ' One non-zero dimension is enough: "640x0" applies width 640 and
                                ' height 0, with fit-to-box switched on.
                                If ResWidth <> 0 Or ResHeight <> 0 Then
                                    frmVF.ResPreset = "custom"
                                    frmVF.VideoWidth = ResWidth
                                    frmVF.VideoHeight = ResHeight
                                    frmVF.chkFitToBox.Checked = True
                                End If
                            ' The display aspect ratio is stored as the raw value text under a
                            ' custom preset.
                            Case "aspect1", "aspectdefault"
                                frmVF.AspectPreset = "custom"
                                frmVF.DAR = Val
                            ' Frame rate uses the video prefix, unlike resolution and aspect, and
                            ' is stored as text under a custom preset.
                            Case VPrefix & "frameratedefault"
                                frmVF.FPSPreset = "custom"
                                frmVF.FrameRateAsString = Val
                        End Select
                    End If
            End Select
        Next
        ' True is returned whether or not any line matched a key.
        Return True
    End Function

#End Region

End Class
