' Fills the main form's lookup tables (container formats, video and audio codecs, language codes,
' pixel formats) and manages settings presets. InitializeAllPresets captures each settings form's
' current state as an XML element into DefaultSettings under a fixed key, and LoadSafeDefaults
' pushes defaults back into the main form and every settings form. CreateDictionaries must run
' first, because it creates DefaultSettings, and InitializeAllPresets must run before
' LoadSafeDefaults, which reads the "general" entry. The menu handlers load, save and import
' preset files; each clears the shared MsgLog first and shows it in frmStatusLog when something
' went wrong. The remaining properties wrap main-form controls, and IsTwoPass asks the settings
' form of the selected video codec whether two-pass encoding is on.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Xml

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Dictionaries"

    ''' <summary>
    ''' Every collection is replaced with a new instance first, so the Clear calls below act on
    ''' empty tables and calling this again rebuilds everything from scratch. The first argument of
    ''' each create call is distinct within its table, while later arguments repeat (for example
    ''' ".mp4" is shared by mp4, ipod, psp and mp4a, and "matroska" by mkv and mka).
    ''' </summary>
    Sub CreateDictionaries()
        FileFormats = New Dictionary(Of String, FileFormat)
        AudioCodecs = New Dictionary(Of String, Codec)
        VideoCodecs = New Dictionary(Of String, Codec)
        LanguageCodes = New Dictionary(Of String, String)
        DefaultSettings = New Dictionary(Of String, XmlElement)
        FFmpegPixelFormats = New List(Of String)
        MEncoderPixelFormats = New List(Of String)

#Region "File Formats"

        FileFormats.Clear()
        createFileFormat("3gp", "3gp", "3GP (*.3gp)", ".3gp")
        createFileFormat("3g2", "3g2", "3GP2 (*.3g2)", ".3g2")
        createFileFormat("asf", "asf", "ASF (*.asf)", ".asf")
        createFileFormat("avi", "avi", "AVI (*.avi)", ".avi")
        createFileFormat("dv", "dv", "DV (*.dv)", ".dv")
        createFileFormat("dirac", "dirac", "Dirac (*.drc)", ".drc")
        createFileFormat("flv", "flv", "Flash Video (*.flv)", ".flv")
        createFileFormat("ffm", "ffm", "FFM (*.ffm)", ".ffm")
        createFileFormat("gxf", "gxf", "GXF (*.gxf)", ".gxf")
        createFileFormat("mkv", "matroska", "Matroska (*.mkv)", ".mkv")
        createFileFormat("mp4", "mp4", "MP4 (*.mp4)", ".mp4")
        createFileFormat("ipod", "ipod", "MP4 iPod (*.mp4)", ".mp4")
        createFileFormat("psp", "psp", "MP4 PSP (*.mp4)", ".mp4")
        createFileFormat("mov", "mov", "QuickTime MOV (*.mov)", ".mov")
        createFileFormat("mpeg", "mpeg", "MPEG-PS (*.mpg)", ".mpg")
        createFileFormat("mpegts", "mpegts", "MPEG-TS (*.ts)", ".ts")
        createFileFormat("nut", "nut", "NUT (*.nut)", ".nut")
        createFileFormat("ogv", "ogg", "OGG Video (*.ogv)", ".ogv")
        createFileFormat("rawvideo", "rawvideo", "Raw Video (No muxing)", "")
        createFileFormat("rm", "rm", "RealMedia (*.rm)", ".rm")
        createFileFormat("swf", "swf", "Shockwave Flash (*.swf)", ".swf")
        createFileFormat("avm2", "avm2", "Shockwave Flash 9 (*.swf)", ".swf")
        createFileFormat("wmv", "asf", "Windows Media Video (*.wmv)", ".wmv")
        createFileFormat("webm", "webm", "Web Media (*.webm)", ".webm")
        createFileFormat("h264", "h264 ", "Raw H264 bytestream (*.h264)", ".h264")
        createFileFormat("ac3", "ac3", "AC-3 Audio (*.ac3)", ".ac3")
        createFileFormat("aiff", "aiff", "AIFF Audio (*.aiff)", ".aiff")
        createFileFormat("amr", "amr", "AMR Audio (*.amr)", ".amr")
        createFileFormat("au", "au", "AU Audio (*.au)", ".au")
        createFileFormat("flac", "flac", "FLAC Audio (*.flac)", ".flac")
        createFileFormat("mka", "matroska", "Matroska Audio (*.mka)", ".mka")
        createFileFormat("mmf", "mmf", "MMF Audio (*.mmf)", ".mmf")
        createFileFormat("mp2", "mp2", "MP2 Audio (*.mp2)", ".mp2")
        createFileFormat("mp3", "mp3", "MP3 Audio (*.mp3)", ".mp3")
        createFileFormat("m4a", "ipod", "MP4 Audio (*.m4a)", ".m4a")
        createFileFormat("mp4a", "ipod", "MP4 Audio (*.mp4)", ".mp4")
        createFileFormat("mpc", "mpc", "MusePack Audio (*.mpc)", ".mpc")
        createFileFormat("ape", "ape", "Monkey's Audio (*.ape)", ".ape")
        createFileFormat("oga", "ogg", "OGG Audio(*.oga)", ".oga")
        createFileFormat("ogg", "ogg", "OGG Audio(*.ogg)", ".ogg")
        createFileFormat("ofr", "ofr", "OptimFROG Audio (*.ofr)", ".ofr")
        createFileFormat("pcm", "", "Raw PCM (*.pcm)", ".pcm")
        createFileFormat("rawaudio", "rawaudio", "Raw Audio (No muxing)", "")
        createFileFormat("rtp", "rtp", "RTP Audio (*.rtp)", ".rtp")
        createFileFormat("shorten", "shorten", "Shorten Audio (*.sht)", ".sht")
        createFileFormat("speex", "speex", "Speex Audio (*.spx)", ".spx")
        createFileFormat("tta", "tta", "True Audio (*.tta)", ".tta")
        createFileFormat("voc", "voc", "VOC Audio (*.voc)", ".voc")
        createFileFormat("wav", "wav", "WAVE Audio (*.wav)", ".wav")
        createFileFormat("wma", "asf", "Windows Media Audio (*.wma)", ".wma")
        createFileFormat("wv", "wv", "WavePack Audio (*.wv)", ".wv")

#End Region

#Region "Video Codecs"

        VideoCodecs.Clear()
        ' "copy" and "disable" sit in the codec table beside real encoder names, so they can be
        ' selected like any other video codec entry.
        createVideoCodec("copy", "Copy")
        createVideoCodec("disable", "Disable")
        createVideoCodec("asv1", "Asus Video v1")
        createVideoCodec("asv2", "Asus Video v2")
        createVideoCodec("dirac", "Dirac Video")
        createVideoCodec("dnxhd", "DNxHD")
        createVideoCodec("dvvideo", "DV Video")
        createVideoCodec("ffv1", "FFv1 (lossless)")
        createVideoCodec("ffvhuff", "FFvHuff (lossless)")
        createVideoCodec("flashsv", "FlashSV")
        createVideoCodec("flv", "Flash Video (flv1)")
        createVideoCodec("h261", "H.261")
        createVideoCodec("h263", "H.263")
        createVideoCodec("h263p", "H.263+")
        createVideoCodec("libx264", "H.264 (x264)")
        createVideoCodec("huffyuv", "HuffYUV (lossless)")
        createVideoCodec("jpegls", "Lossless JPEG")
        createVideoCodec("mjpeg", "Motion JPEG")
        createVideoCodec("mpeg1video", "MPEG-1")
        createVideoCodec("mpeg2video", "MPEG-2")
        createVideoCodec("mpeg4", "MPEG-4")
        createVideoCodec("msmpeg4", "MS MPEG-4 v3 (DivX 3)")
        createVideoCodec("msmpeg4v2", "MS MPEG-4 v2")
        createVideoCodec("qtrle", "QuickTime RLE Video")
        createVideoCodec("rv10", "Real Video 1.0")
        createVideoCodec("rv20", "Real Video 2.0")
        createVideoCodec("svq1", "Sorenson SVQ1")
        createVideoCodec("libtheora", "Theora")
        createVideoCodec("snow", "Snow")
        createVideoCodec("rawvideo", "Uncompressed")
        createVideoCodec("wmv1", "WMV 7")
        createVideoCodec("wmv2", "WMV 8")
        createVideoCodec("libxvid", "XVID")
        createVideoCodec("vp8", "VP8")
        createVideoCodec("vfw", "VFW codec")

#End Region

#Region "Audio Codecs"

        AudioCodecs.Clear()
        ' As in the video table, the first two entries are the "copy" and "disable" choices rather
        ' than encoders.
        createAudioCodec("copy", "Copy")
        createAudioCodec("disable", "Disable")
        createAudioCodec("aac", "AAC (lavc)")
        createAudioCodec("libfaac", "AAC (faac)")
        createAudioCodec("nero_aac", "AAC (nero)")
        createAudioCodec("ac3", "AC-3 (lavc)")
        createAudioCodec("alac", "ALAC (lossless)")
        createAudioCodec("amr", "AMR")
        createAudioCodec("flac", "FLAC (lossless)")
        createAudioCodec("g726", "G.726 ADPCM")
        createAudioCodec("libgsm_ms", "GSM Microsoft")
        createAudioCodec("mpc", "MusePack")
        createAudioCodec("ape", "Monkey's Audio")
        createAudioCodec("mp2", "MP2")
        createAudioCodec("libmp3lame", "MP3 (lame)")
        createAudioCodec("ofr", "OptimFROG (lossless)")
        createAudioCodec("pcm", "PCM")
        createAudioCodec("sonic", "Sonic")
        createAudioCodec("sonicls", "Sonic (lossless)")
        createAudioCodec("shorten", "Shorten (lossless)")
        createAudioCodec("speex", "Speex")
        createAudioCodec("tta", "TTA (lossless)")
        createAudioCodec("libvorbis", "Vorbis (libvorbis)")
        createAudioCodec("vorbis", "Vorbis (lavc)")
        createAudioCodec("wmav1", "WMA 7")
        createAudioCodec("wmav2", "WMA 8")
        createAudioCodec("wv", "WavPack (lossless)")

#End Region

        ' These four calls run only after all three tables above are filled, so anything they read
        ' from FileFormats, AudioCodecs or VideoCodecs is already populated.
        DefineSupportedAudioCodecs()
        DefineSupportedVideoCodecs()
        LoadLangCodes()
        LoadPixelFormats()
    End Sub

#End Region

#Region "Presets Save and Load"

    Sub InitializeAllPresets()
        ' A single XmlDocument is passed to every GetPreset call, so all captured elements are
        ' built against the same document instance.
        Dim xDoc As New XmlDocument

        With DefaultSettings
            ' Dictionary.Add throws ArgumentException on an existing key, so clearing first lets
            ' this method be run again without failing.
            .Clear()
            .Add("general", GetPreset_XMLElement(xDoc))
            .Add("libmp3lame", frmLibmp3lame.GetPreset_XMLElement(xDoc))
            .Add("libvorbis", frmLibvorbis.GetPreset_XMLElement(xDoc))
            .Add("libfaac", frmLibfaac.GetPreset_XMLElement(xDoc))
            .Add("nero_aac", frmNeroAAC.GetPreset_XMLElement(xDoc))
            .Add("libavcodec_audio", frmLibavcAudio.GetPreset_XMLElement(xDoc))
            .Add("amr", frmAMR.GetPreset_XMLElement(xDoc))
            .Add("pcm", frmPCM.GetPreset_XMLElement(xDoc))
            .Add("wv", frmWavPack.GetPreset_XMLElement(xDoc))
            .Add("flac", frmFLAC.GetPreset_XMLElement(xDoc))
            .Add("libavcodec_video", frmLibavcVideo.GetPreset_XMLElement(xDoc))
            ' x264 and XviD are captured through their GetPreset_XMLElement_FFCoder variant
            ' instead of the plain GetPreset_XMLElement used by the other forms.
            .Add("libx264", frmLibx264.GetPreset_XMLElement_FFCoder(xDoc))
            .Add("libxvid", frmLibxvid.GetPreset_XMLElement_FFCoder(xDoc))
            .Add("snow", frmSnow.GetPreset_XMLElement(xDoc))
            .Add("ffv1", frmFFv1.GetPreset_XMLElement(xDoc))
            .Add("ffvhuff", frmFFvHuff.GetPreset_XMLElement(xDoc))
            .Add("huffyuv", frmHuffYUV.GetPreset_XMLElement(xDoc))
            .Add("ljpeg", frmLJPEG.GetPreset_XMLElement(xDoc))
            .Add("dnxhd", frmDNxHD.GetPreset_XMLElement(xDoc))
            .Add("dirac", frmDirac.GetPreset_XMLElement(xDoc))
            .Add("dv", frmDV.GetPreset_XMLElement(xDoc))
            .Add("vfw", frmVFW.GetPreset_XMLElement(xDoc))
            .Add("libtheora", frmTheora.GetPreset_XMLElement(xDoc))
            .Add("libvpx", frmLibVpx.GetPreset_XMLElement(xDoc))
            .Add("vp8", frmVP8.GetPreset_XMLElement(xDoc))

            ' The audio and video filter forms are reset to their safe defaults before capture, so
            ' the "af" and "vf" entries hold those defaults; every other form is captured in
            ' whatever state it has at call time.
            frmAF.LoadSafeDefaults()
            .Add("af", frmAF.GetPreset_XMLElement(xDoc))
            frmVF.LoadSafeDefaults()
            .Add("vf", frmVF.GetPreset_XMLElement(xDoc))

            .Add("avisynth", frmAvisynth.GetPreset_XMLElement(xDoc))
            .Add("sub_embed", frmSubEmbed.GetPreset_XMLElement(xDoc))
            .Add("sub_render", frmSubRender.GetPreset_XMLElement(xDoc))
            .Add("menc_mpeg_muxer", frmMPEGMuxer.GetPreset_XMLElement(xDoc))
            .Add("options", frmOptions.GetPreset_XMLElement(xDoc))
        End With
    End Sub

    ''' <summary>
    ''' The dictionary indexer throws KeyNotFoundException if InitializeAllPresets has not filled
    ''' DefaultSettings yet. After the main form's "general" element is applied, each settings form
    ''' resets itself through its own LoadSafeDefaults.
    ''' </summary>
    Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("general"))

        'load presets for encoder filters
        frmLibmp3lame.LoadSafeDefaults()
        frmLibvorbis.LoadSafeDefaults()
        frmLibfaac.LoadSafeDefaults()
        frmNeroAAC.LoadSafeDefaults()
        frmLibAvcAudio.LoadSafeDefaults()
        frmAMR.LoadSafeDefaults()
        frmPCM.LoadSafeDefaults()
        frmWavPack.LoadSafeDefaults()
        frmFLAC.LoadSafeDefaults()
        frmLibavcVideo.LoadSafeDefaults()
        frmLibx264.LoadSafeDefaults()
        frmLibxvid.LoadSafeDefaults()
        frmSnow.LoadSafeDefaults()
        frmFFv1.LoadSafeDefaults()
        frmFFvHuff.LoadSafeDefaults()
        frmHuffYUV.LoadSafeDefaults()
        frmLJPEG.LoadSafeDefaults()
        frmDNxHD.LoadSafeDefaults()
        frmDirac.LoadSafeDefaults()
        frmDV.LoadSafeDefaults()
        frmVFW.LoadSafeDefaults()
        frmTheora.LoadSafeDefaults()
        frmLibVpx.LoadSafeDefaults()
        frmVP8.LoadSafeDefaults()

        frmAF.LoadSafeDefaults()
        frmVF.LoadSafeDefaults()
        frmAvisynth.LoadSafeDefaults()

        'load presets for filters
        frmSubEmbed.LoadSafeDefaults()
        frmSubRender.LoadSafeDefaults()

        'load presets for muxer settings
        frmMPEGMuxer.LoadSafeDefaults()
    End Sub

#Region "Menu Item Handlers"

    'update list of presets when the file menu dropdown is shown
    Private Sub miFile_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFile.DropDownOpening
        ' GetFiles searches every subfolder, so a single file anywhere under the global preset
        ' folder is enough to enable QuickLoad.
        If My.Computer.FileSystem.GetFiles(folder_presets_global, FileIO.SearchOption.SearchAllSubDirectories).Count > 0 Then
            'enable the Presets|QuickLoad dropdown
            Me.miQuickLoad.Enabled = True

            'add one dummy item so the dropdown will appear
            Me.miQuickLoad.DropDownItems.Add(New ToolStripMenuItem())
        Else
            Me.miQuickLoad.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this runs only for menu items wired to it with AddHandler.
    ''' The clicked item's Tag must hold a PresetMenuItem: any other type makes CType throw
    ''' InvalidCastException, and an empty Tag leaves menuItemTag as Nothing, so reading Path
    ''' throws.
    ''' </summary>
    Private Sub miQuickLoadItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 'handles each item inside miQuickLoad dropdown
        Dim clickedMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim menuItemTag As PresetMenuItem = CType(clickedMenuItem.Tag, PresetMenuItem)
        MsgLog = ""
        ' Defaults are applied before the file is read, so any setting the preset file does not
        ' touch ends up at its default rather than keeping its previous value.
        LoadSafeDefaults()
        LoadPreset_XMLFile(menuItemTag.Path)

        ' The log is shown whenever messages were collected, whatever LoadPreset_XMLFile returned.
        If MsgLog <> "" Then frmStatusLog.ShowLog(MsgLog)
    End Sub

    Private Sub miSavePreset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSavePreset.Click
        ' MsgLog is cleared so the log window shows only messages from this save.
        MsgLog = ""
        dlgPresetSave.InitialDirectory = folder_presets_global
        ' FileName is emptied so the dialog does not suggest the name used last time.
        dlgPresetSave.FileName = ""

        If dlgPresetSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The log appears only when SavePreset_XMLFile returns False.
            If Not SavePreset_XMLFile(dlgPresetSave.FileName) Then
                frmStatusLog.ShowLog(MsgLog)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the QuickLoad handler, this does not call LoadSafeDefaults before loading, so
    ''' settings the chosen file leaves out keep their current values.
    ''' </summary>
    Private Sub miLoadPreset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miLoadPreset.Click
        MsgLog = ""
        dlgPresetOpen.InitialDirectory = folder_presets_global
        dlgPresetOpen.FileName = ""

        If dlgPresetOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not LoadPreset_XMLFile(dlgPresetOpen.FileName) Then
                frmStatusLog.ShowLog(MsgLog)
            End If
        End If
    End Sub

    'read xmediarecode presets and convert them to xml/save them as xml
    Private Sub miPresetImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPresetImport.Click
        If dlgPresetImport.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' DoEvents lets the wait window paint before the import, which runs on the UI thread.
            frmWait.ShowWindow("Importing presets...")
            My.Application.DoEvents()

            ImportPresets_XMediaRecode(dlgPresetImport.FileNames)

            frmWait.Close()
        End If
    End Sub

    Function ImportPreset_XMediaRecode(ByVal PresetFile As String) As Boolean
        ' AndAlso short-circuits, so nothing is saved when loading fails. The output name keeps
        ' the source's base name with an .xml extension in the global preset folder; for example,
        ' "Fast.cfg" is saved as "Fast.xml".
        If LoadPreset_XMediaRecode(PresetFile) AndAlso _
            SavePreset_XMLFile(IO.Path.Combine(folder_presets_global, IO.Path.GetFileNameWithoutExtension(PresetFile) & ".xml")) Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' SaveSession and LoadSession bracket the loop, so whatever state the per-file loads leave in
    ''' the form is replaced by the session saved beforehand. Messages for every file accumulate in
    ''' one MsgLog.
    ''' </summary>
    Sub ImportPresets_XMediaRecode(ByVal PresetFiles As String())
        Me.Cursor = Cursors.WaitCursor
        MsgLog = ""

        SaveSession()

        Dim blnThereWereErrors As Boolean = True
        For Each xi As String In PresetFiles
            ' Each file's messages start with a "File:" header line and end with two blank lines,
            ' which keeps the entries apart in the log window.
            MsgLog &= "File:" & xi & ControlChars.NewLine
            ' DoEvents between files keeps the wait window and the UI responsive during long
            ' batches.
            My.Application.DoEvents()

            If ImportPreset_XMediaRecode(xi) Then
                'nothing here really
            Else
                blnThereWereErrors = False
                MsgLog &= "Preset could not be imported!" & ControlChars.NewLine
            End If

            MsgLog &= ControlChars.NewLine & ControlChars.NewLine
        Next

        ' LoadSession clears MsgLog, so the import log is kept aside for the window below.
        Dim importLog As String = MsgLog
        LoadSession()

        Me.Cursor = Cursors.Default

        If Not blnThereWereErrors Then
            frmStatusLog.ShowLog(importLog)
        Else
            MsgBox("All presets were imported successfully")
        End If
    End Sub

#End Region

#End Region

#Region "Controls"

    Friend WithEvents dlgPresetImport As System.Windows.Forms.OpenFileDialog
    Friend WithEvents miViewTiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miViewDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkUseAvisynth As System.Windows.Forms.CheckBox
    Friend WithEvents miTurnOffVS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkTargetSize As System.Windows.Forms.CheckBox
    Friend WithEvents numTargetSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents miQuickLoad As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Enables or disables the FileListView to view files as thumbs (tiles, large icons)
    ''' </summary>
    ''' <value>True to view thumbs, False to view a listing of files</value>
    Public Property FileViewThumbs() As Boolean
        Get
            ' Only Tile view reports True; for any other View, Return Nothing on a Boolean yields
            ' False.
            If lvFiles.View = View.Tile Then
                Return True
            End If
            Return Nothing
        End Get
        Set(ByVal VThumbs As Boolean)
            ' Tile view drops the checkboxes and shows each job's thumbnail in bold. Every item's
            ' Tag must hold a Job for the cast below to succeed.
            If VThumbs = True Then 'VThumbs
                lvFiles.CheckBoxes = False
                lvFiles.View = View.Tile
                miViewTiles.Checked = True
                miViewDetails.Checked = False

                For Each xItem As ListViewItem In lvFiles.Items
                    Dim jobCurr As Job = CType(xItem.Tag, Job)

                    ' New Font(existing, style) builds a new font from the item's current one with
                    ' only the style changed.
                    xItem.Font = New Font(xItem.Font, FontStyle.Bold)
                    xItem.ImageKey = jobCurr.ThumbImageKey
                    xItem.BackColor = Color.White
                Next
            Else 'Details
                lvFiles.View = View.Details
                lvFiles.CheckBoxes = True
                miViewTiles.Checked = False
                miViewDetails.Checked = True

                ' Rows alternate, starting with the first item: PeachPuff, White, PeachPuff, and
                ' so on. Switching views therefore repaints the stripes from the top each time.
                Dim sw As Boolean = True 'zebra stripes

                For Each xItem As ListViewItem In lvFiles.Items
                    ' Switching to Details checks every item, so check states set before the
                    ' switch are not kept.
                    xItem.Checked = True

                    xItem.Font = New Font(xItem.Font, FontStyle.Regular)
                    If sw = True Then
                        xItem.BackColor = Color.PeachPuff 'dark background
                    Else
                        xItem.BackColor = Color.White 'light background
                    End If

                    sw = Not sw
                Next
            End If

            ' The form is resized after either branch, since the two views need different layouts.
            ResizeForm()
        End Set
    End Property

    ''' <summary>Enables or disables the Use AviSynth option</summary>
    Property UseAVS() As Boolean
        Get
            Return chkUseAvisynth.Checked
        End Get
        Set(ByVal value As Boolean)
            ' Setting True takes effect only when AvisynthIsInstalled is true; otherwise the
            ' checkbox keeps its previous state. Setting False always unchecks it.
            If value = True Then
                If AvisynthIsInstalled Then chkUseAvisynth.Checked = True
            Else
                chkUseAvisynth.Checked = False
            End If

            ' Both encoder-filter states are refreshed after every set, whether or not the
            ' checkbox actually changed.
            EncoderFilters_CheckState_Audio()
            EncoderFilters_CheckState_Video()
        End Set
    End Property

    Property VisualStylesEnabled() As Boolean
        Get
            ' Only ClientAndNonClientAreasEnabled counts as enabled. NonClientAreaEnabled, the
            ' state the setter uses for "off", reads back as False, so get and set stay
            ' consistent.
            If Application.VisualStyleState = VisualStyles.VisualStyleState.ClientAndNonClientAreasEnabled Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal UseStyles As Boolean)
            If UseStyles = True Then 'Use Visual Styles
                Application.VisualStyleState = VisualStyles.VisualStyleState.ClientAndNonClientAreasEnabled
                miTurnOffVS.Checked = False
            Else
                ' Turning styles off keeps them on the window frame and removes them only from the
                ' client area. miTurnOffVS is always checked as the inverse of the value set.
                Application.VisualStyleState = VisualStyles.VisualStyleState.NonClientAreaEnabled
                miTurnOffVS.Checked = True
            End If
        End Set
    End Property

    ''' <summary>Enables or disables Target File Size option</summary>
    Property TargetSizeEnabled() As Boolean
        Get
            ' A disabled checkbox reads as False even when it is checked. The setter changes only
            ' Checked, so setting True on a disabled control still reads back False.
            Return chkTargetSize.Enabled And chkTargetSize.Checked
        End Get
        Set(ByVal value As Boolean)
            chkTargetSize.Checked = value
        End Set
    End Property

    ''' <summary>Gets or sets the value of the Target File Size numerical up/down control</summary>
    Property TargetSize() As Integer
        Get
            ' Convert.ToInt32 rounds the Decimal to the nearest integer, with ties going to the
            ' even number: 10.5 gives 10 and 11.5 gives 12.
            Return Convert.ToInt32(numTargetSize.Value)
        End Get
        Set(ByVal value As Integer)
            ' NumericUpDown.Value throws ArgumentOutOfRangeException when value lies outside the
            ' control's Minimum..Maximum range.
            numTargetSize.Value = value
        End Set
    End Property

#End Region

#Region "Detects if the selected (audio or video) codec is using two passes"

    ''' <summary>
    ''' Only SelectedVideoCodec is examined. Each case reads TwoPass from the settings form that
    ''' owns that codec, and all the libavcodec-based codecs share frmLibavcVideo. Any codec not
    ''' listed (for example "copy", "ffv1" or "huffyuv") falls to Case Else, where Nothing on a
    ''' Boolean returns False.
    ''' </summary>
    Public Function IsTwoPass() As Boolean
        Dim blnIsPass1 As Boolean = False

        Select Case SelectedVideoCodec
            Case "libx264"
                blnIsPass1 = frmLibx264.TwoPass

            Case "libxvid"
                blnIsPass1 = frmLibxvid.TwoPass

            Case "h261", "h263", "h263p", "mpeg1video", "mpeg2video", "mpeg4", "msmpeg4", "msmpeg4v1", "msmpeg4v2", "rv10", "rv20", "wmv1", "wmv2", "flv"
                blnIsPass1 = frmLibavcVideo.TwoPass
                'msmpeg4v3 (DIVX3) does not encodes two passes, thus no conflict here: http://kb.mit.edu/confluence/pages/viewpage.action?pageId=4260090

            Case "snow"
                blnIsPass1 = frmSnow.TwoPass

            Case "libtheora"
                blnIsPass1 = frmTheora.TwoPass

            Case "vp8"
                ' VP8 reads its setting from frmVP8, not from frmLibVpx, although both forms have
                ' presets captured above.
                blnIsPass1 = frmVP8.TwoPass

            Case Else
                blnIsPass1 = Nothing
        End Select

        Return blnIsPass1
    End Function

#End Region

End Class 'frmMain
