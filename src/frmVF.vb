Imports System.Xml

''' <summary>
''' Holds the video filter settings and turns them into command-line text for ffmpeg, mencoder, x264
''' and ffmpeg2theora. Each *Options method calls FrameFilters first, and that call also writes the
''' final frame size into the job.
''' </summary>
Public Class frmVF

    ''' <summary>
    ''' A snapshot of the settings, taken each time the form becomes visible. Cancel loads it back,
    ''' so edits made while the form was open are undone.
    ''' </summary>
    Private CancelBackup As XmlElement
    ''' <summary>
    ''' Indexed by frmReScale.cmbSWS.SelectedIndex, so its order must match that combo's items, and
    ''' the combo may hold at most these eleven entries. mencoder gets the index itself instead of
    ''' the name.
    ''' </summary>
    Private Shared ReadOnly SwsFlags() As String = {"fast_bilinear", "bilinear", "bicubic", "experimental", "neighbor", "area", "bicublin", "gauss", "sinc", "lanczos", "spline"}

    Public Sub Initialize_ApplicationStart()
        ' Set before the sub-dialogs initialize, so that number and text conversions on this
        ' thread use CULTURE_EN_US.
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        frmCropAndPad.Initialize()
        frmDenoise3d.Initialize()
        frmDint.Initialize()
        frmFSPP.Initialize()
        frmKernDeint.Initialize()
        frmNR.Initialize()
        frmOW.Initialize()
        frmPP.Initialize()
        frmPixFormat.Initialize()
        frmReScale.Initialize()
        frmSPP.Initialize()
        frmUSPP.Initialize()
        LoadSafeDefaults()
        initEncoder()
    End Sub

    ''' <summary>
    ''' Puts every preset back to source. That makes AspectUsed and FPSUsed false, so the DAR and
    ''' frame-rate boxes are left as they are but ignored. The 640x480 size only matters once a
    ''' resolution preset is chosen.
    ''' </summary>
    Public Sub LoadSafeDefaults()
        ResPreset = "source"
        VideoWidth = 640
        VideoHeight = 480
        chkFitToBox.Checked = False
        AspectPreset = "source"
        FPSPreset = "source"
        txtExtraOptions.Text = ""
    End Sub

    ''' <summary>
    ''' Enables the filter dialogs whose text the current video encoder understands.
    ''' </summary>
    Public Sub initEncoder()
        Dim name As String = If(VideoEncoder Is Nothing, "ffmpeg", VideoEncoder.Name)
        ' Every control in pFilters is cast to Button, so any other control type placed there
        ' would throw an InvalidCastException.
        For Each cmd As Button In pFilters.Controls
            Select Case name
                Case "mencoder" : cmd.Enabled = cmd IsNot cmdNR
                Case "ffmpeg2theora" : cmd.Enabled = cmd Is cmdCrop Or cmd Is cmdScale Or cmd Is cmdPP
                Case Else : cmd.Enabled = Not (cmd Is cmdDint Or cmd Is cmdOW Or cmd Is cmdPP)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Filter availability depends only on the encoder name, so codec and file-format changes just
    ''' re-run initEncoder.
    ''' </summary>
    Public Sub initCodec()
        initEncoder()
    End Sub

    Public Sub initFileFormat()
        initEncoder()
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Reads the combo's text. The setter goes through SelectPreset, so any string becomes the
    ''' selection and may fire cmbResolution_SelectedIndexChanged.
    ''' </summary>
    Public Property ResPreset() As String
        Get
            Return cmbResolution.Text
        End Get
        Set(ByVal value As String)
            SelectPreset(cmbResolution, value)
        End Set
    End Property

    ''' <summary>
    ''' NumericUpDown.Value throws ArgumentOutOfRangeException outside numWidth's Minimum..Maximum.
    ''' Sizes from a preset name, a stored preset or frmReScale must fit that range.
    ''' </summary>
    Public Property VideoWidth() As Integer
        Get
            Return CInt(numWidth.Value)
        End Get
        Set(ByVal value As Integer)
            numWidth.Value = value
        End Set
    End Property

    Public Property VideoHeight() As Integer
        Get
            Return CInt(numHeight.Value)
        End Get
        Set(ByVal value As Integer)
            numHeight.Value = value
        End Set
    End Property

    Public Property AspectPreset() As String
        Get
            Return cmbAspect.Text
        End Get
        Set(ByVal value As String)
            SelectPreset(cmbAspect, value)
        End Set
    End Property

    Public Property DAR() As String
        Get
            Return txtDAR.Text.Trim
        End Get
        Set(ByVal value As String)
            txtDAR.Text = value
        End Set
    End Property

    Public Property FPSPreset() As String
        Get
            Return cmbFPS.Text
        End Get
        Set(ByVal value As String)
            SelectPreset(cmbFPS, value)
        End Set
    End Property

    Public Property FrameRateAsString() As String
        Get
            Return txtFPS.Text.Trim
        End Get
        Set(ByVal value As String)
            txtFPS.Text = value
        End Set
    End Property

    Private Shared Sub SelectPreset(ByVal cmb As ComboBox, ByVal value As String)
        ' An unknown value is appended once, since Contains stops duplicates, so a stored or
        ' code-set preset still shows and reads back unchanged. The list grows by one for each new
        ' value.
        If Not cmb.Items.Contains(value) Then cmb.Items.Add(value)
        cmb.SelectedItem = value
    End Sub

    Friend ReadOnly Property AspectUsed() As Boolean
        Get
            ' Example: preset 16:9 with DAR 16:9 gives True. Preset custom with an empty or blank
            ' box gives False, so no aspect option is written.
            Return AspectPreset <> "source" AndAlso DAR <> ""
        End Get
    End Property

    Friend ReadOnly Property FPSUsed() As Boolean
        Get
            Return FPSPreset <> "source" AndAlso FrameRateAsString <> ""
        End Get
    End Property
#End Region

#Region "Command line options"
    ''' <summary>
    ''' Words of the extra options that start with a comma join the filter chain; all others are
    ''' passed on as they stand.
    ''' </summary>
    Friend Shared Function SplitExtra(ByVal text As String, ByVal chain As List(Of String)) As String
        ' Example: "-threads 2 ,hqdn3d,unsharp" adds hqdn3d and unsharp to chain and returns "
        ' -threads 2". The caller's list is changed in place.
        Dim plain As String = ""
        ' Splitting on whitespace collapses repeated spaces and breaks quoted text into separate
        ' words, each re-joined with one space. A comma word therefore cannot contain spaces, and
        ' a bare "," adds nothing.
        For Each word As String In text.Split(New Char() {" "c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If word.StartsWith(",") Then
                chain.AddRange(word.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries))
            Else
                plain &= " " & word
            End If
        Next
        Return plain
    End Function

    ''' <summary>
    ''' Returns the crop and scale filters (ffmpeg and mencoder syntax) and stores the resulting
    ''' frame size in the job.
    ''' </summary>
    Private Function FrameFilters(ByRef j As Job) As List(Of String)
        Dim filters As New List(Of String)
        Dim v As modMediaInfo.MediaInfo_Stream_Video = j.SelectedVideoStream
        ' When j.UseAVS is set, or no stream is selected, the first video stream of the input file
        ' is measured instead. With neither available, the size stays 0.
        If (j.UseAVS Or v Is Nothing) AndAlso j.InputFile IsNot Nothing AndAlso j.InputFile.Video.Count > 0 Then v = j.InputFile.Video(0)
        ' A size of 0 skips the crop and the fit calculation, and the scale filter then takes the
        ' dialog size unchanged.
        Dim w As Integer = 0, h As Integer = 0
        If v IsNot Nothing Then
            w = v.Width
            h = v.Height
        End If
        If j.Crop.Enabled AndAlso w > 0 Then
            ' Example: 720x576 with Left 8, Right 8, Top 0 and Bottom 16 gives w 704, h 560 and
            ' crop=704:560:8:0.
            w -= j.Crop.Left + j.Crop.Right
            h -= j.Crop.Top + j.Crop.Bottom
            filters.Add("crop=" & w & ":" & h & ":" & j.Crop.Left & ":" & j.Crop.Top)
        End If
        If ResPreset <> "source" Then
            Dim tw As Integer = VideoWidth, th As Integer = VideoHeight
            ' Fit-to-box keeps the aspect ratio: the smaller of the two scale factors wins, and a
            ' box side of 0 leaves that side unconstrained.
            If chkFitToBox.Checked AndAlso w > 0 AndAlso h > 0 Then
                Dim f As Double = Math.Min(If(tw > 0, tw / w, Double.MaxValue), If(th > 0, th / h, Double.MaxValue))
                ' Rounded to an even number. Example: 704x560 into 640x480 gives f = min(0.909,
                ' 0.857) = 0.857, tw = CInt(301.7)*2 = 604 and th = CInt(240)*2 = 480.
                tw = CInt(w * f / 2) * 2
                th = CInt(h * f / 2) * 2
            End If
            filters.Add("scale=" & tw & ":" & th)
            w = tw
            h = th
        End If
        ' The job carries the output frame size from here on. X264Options, X264SAR and
        ' FF2TheoraOptions read it, which is why each caller runs FrameFilters first.
        j.VideoWidth = w
        j.VideoHeight = h
        Return filters
    End Function

    Public Function FFmpegOptions(ByRef j As Job) As String
        ' Crop and scale open the chain, and comma words from the extra options follow them, so
        ' user filters see the scaled frame.
        Dim chain As List(Of String) = FrameFilters(j)
        Dim plain As String = SplitExtra(txtExtraOptions.Text, chain)
        Dim s As String = ""
        If chain.Count > 0 Then s &= " -vf " & String.Join(",", chain.ToArray)
        If AspectUsed Then s &= " -aspect " & DAR
        If FPSUsed Then s &= " -r " & FrameRateAsString
        ' Example: " -vf crop=704:560:8:0,scale=604:480 -aspect 4:3 -r 25 -threads 2". An empty
        ' chain writes no -vf.
        Return s & plain
    End Function

    Public Function MEncOptions(ByRef j As Job) As String
        Dim chain As List(Of String) = FrameFilters(j)
        ' dsize joins the chain ahead of the user's filters. The colon becomes a slash because
        ' colons separate parameters in mencoder filter syntax.
        If AspectUsed Then chain.Add("dsize=" & DAR.Replace(":", "/"))
        Dim plain As String = SplitExtra(txtExtraOptions.Text, chain)
        Dim s As String = ""
        If chain.Count > 0 Then s &= " -vf " & String.Join(",", chain.ToArray)
        If FPSUsed Then s &= " -ofps " & FrameRateAsString
        Return s & plain
    End Function

    Public Function X264Options(ByRef j As Job) As String
        ' Called only to set j.VideoWidth and j.VideoHeight. Its filter list is discarded, and the
        ' extra-options text is not used for x264.
        FrameFilters(j)
        Dim parts As New List(Of String)
        If j.Crop.Enabled Then parts.Add("crop:" & j.Crop.Left & "," & j.Crop.Top & "," & j.Crop.Right & "," & j.Crop.Bottom)
        If ResPreset <> "source" Then parts.Add("resize:" & j.VideoWidth & "," & j.VideoHeight)
        Dim s As String = ""
        If parts.Count > 0 Then s &= " --vf " & String.Join("/", parts.ToArray)
        If FPSUsed Then s &= " --fps " & FrameRateAsString
        Return s & X264SAR(j)
    End Function

    ''' <summary>
    ''' Returns the x264 sample aspect ratio that gives the chosen display aspect ratio at the
    ''' frame size stored in the job.
    ''' </summary>
    Friend Function X264SAR(ByRef j As Job) As String
        If Not AspectUsed OrElse j.VideoWidth <= 0 OrElse j.VideoHeight <= 0 Then Return ""
        Dim p() As String = DAR.Split(New Char() {":"c, "/"c})
        Dim den As Double = If(p.Length > 1, Val(p(1)), 1)
        ' SAR = DAR x height / width, scaled by 1000 so that decimal ratios stay integral.
        ' Example: DAR 16:9 at 704x480 gives 7680000:6336000, and a single value such as 1.85 uses
        ' 1 as denominator. Val reads '.' decimals and gives 0 for text that is not a number.
        Return " --sar " & CLng(Val(p(0)) * 1000 * j.VideoHeight) & ":" & CLng(den * 1000 * j.VideoWidth)
    End Function

    Public Function FF2TheoraOptions(ByRef j As Job) As String
        FrameFilters(j)
        Dim s As String = ""
        If j.Crop.Enabled Then s &= " --croptop " & j.Crop.Top & " --cropbottom " & j.Crop.Bottom & " --cropleft " & j.Crop.Left & " --cropright " & j.Crop.Right
        If ResPreset <> "source" Then s &= " --width " & j.VideoWidth & " --height " & j.VideoHeight
        If AspectUsed Then s &= " --aspect " & DAR
        If FPSUsed Then s &= " --framerate " & FrameRateAsString
        ' A throwaway list takes the comma words, so only plain options reach ffmpeg2theora.
        Return s & SplitExtra(txtExtraOptions.Text, New List(Of String))
    End Function
#End Region

#Region "Presets"
    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Filters-Video")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "Resolution", ResPreset)
        XML_AppendChildElement(ParentDoc, XMLElem, "Width", CStr(VideoWidth))
        XML_AppendChildElement(ParentDoc, XMLElem, "Height", CStr(VideoHeight))
        XML_AppendChildElement(ParentDoc, XMLElem, "FitToBox", CStr(chkFitToBox.Checked))
        XML_AppendChildElement(ParentDoc, XMLElem, "Aspect", AspectPreset)
        XML_AppendChildElement(ParentDoc, XMLElem, "DAR", DAR)
        XML_AppendChildElement(ParentDoc, XMLElem, "FPS", FPSPreset)
        XML_AppendChildElement(ParentDoc, XMLElem, "FrameRate", FrameRateAsString)
        XML_AppendChildElement(ParentDoc, XMLElem, "ExtraOptions", txtExtraOptions.Text)
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        ' Resolution comes before Width and Height, and Aspect and FPS come before DAR and
        ' FrameRate. The stored values are therefore written last, even if a combo's change
        ' handler fills them in.
        Try
            XML_LoadOption(root, "Resolution", cmbResolution, 0, True)
            XML_LoadOption(root, "Width", numWidth)
            XML_LoadOption(root, "Height", numHeight)
            XML_LoadOption(root, "FitToBox", chkFitToBox)
            XML_LoadOption(root, "Aspect", cmbAspect, 0, True)
            XML_LoadOption(root, "DAR", txtDAR)
            XML_LoadOption(root, "FPS", cmbFPS, 0, True)
            XML_LoadOption(root, "FrameRate", txtFPS)
            XML_LoadOption(root, "ExtraOptions", txtExtraOptions)
        Catch ex As Exception
            ' A failure returns False with the message logged. Controls loaded before the failure
            ' keep their new values, and no Version attribute is checked.
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try
        Return True
    End Function
#End Region

#Region "Form events"
    Private Sub cmbResolution_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbResolution.SelectedIndexChanged
        ' A preset such as 720x576 fills the size boxes. Source and custom don't split into two
        ' numbers, so they leave the boxes as they are.
        Dim size() As String = ResPreset.Split("x"c)
        If size.Length = 2 AndAlso IsNumeric(size(0)) AndAlso IsNumeric(size(1)) Then
            VideoWidth = CInt(size(0))
            VideoHeight = CInt(size(1))
        End If
        numWidth.Enabled = ResPreset = "custom"
        numHeight.Enabled = ResPreset = "custom"
    End Sub

    Private Sub cmbAspect_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbAspect.SelectedIndexChanged
        ' Named ratios such as 16:9 are copied into DAR. Custom keeps the typed text, and source
        ' leaves it for AspectUsed to ignore.
        If AspectPreset <> "source" And AspectPreset <> "custom" Then DAR = AspectPreset
        txtDAR.Enabled = AspectPreset = "custom"
    End Sub

    Private Sub cmbFPS_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbFPS.SelectedIndexChanged
        If FPSPreset <> "source" And FPSPreset <> "custom" Then FrameRateAsString = FPSPreset
        txtFPS.Enabled = FPSPreset = "custom"
    End Sub

    Private Sub cmdFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCrop.Click, cmdScale.Click, cmdDenoise3d.Click, cmdDint.Click, cmdFSPP.Click, cmdKernDeint.Click, cmdNR.Click, cmdOW.Click, cmdPP.Click, cmdPixFormat.Click, cmdSPP.Click, cmdUSPP.Click
        If sender Is cmdCrop Then
            If frmMain.SelectedJob IsNot Nothing Then frmCropAndPad.ShowDialog()
        ElseIf sender Is cmdScale Then
            ' The scale dialog starts from the current size. After it returns, the preset becomes
            ' custom and takes the dialog's size.
            frmReScale.numWidth.Value = VideoWidth
            frmReScale.numHeight.Value = VideoHeight
            frmReScale.ShowDialog()
            ResPreset = "custom"
            VideoWidth = CInt(frmReScale.numWidth.Value)
            VideoHeight = CInt(frmReScale.numHeight.Value)
            Dim sws As Integer = frmReScale.cmbSWS.SelectedIndex
            ' An index of -1 means no scaler was chosen. Each chosen scaler appends another
            ' option, and nothing removes one added earlier.
            If sws >= 0 Then
                If VideoEncoder.Name = "mencoder" Then
                    txtExtraOptions.AppendText(" -sws " & sws)
                Else
                    txtExtraOptions.AppendText(" -sws_flags " & SwsFlags(sws))
                End If
            End If
        ElseIf sender Is cmdDenoise3d Then : frmDenoise3d.ShowDialog()
        ElseIf sender Is cmdDint Then : frmDint.ShowDialog()
        ElseIf sender Is cmdFSPP Then : frmFSPP.ShowDialog()
        ElseIf sender Is cmdKernDeint Then : frmKernDeint.ShowDialog()
        ElseIf sender Is cmdNR Then : frmNR.ShowDialog()
        ElseIf sender Is cmdOW Then : frmOW.ShowDialog()
        ElseIf sender Is cmdPP Then : frmPP.ShowDialog()
        ElseIf sender Is cmdPixFormat Then : frmPixFormat.ShowDialog()
        ElseIf sender Is cmdSPP Then : frmSPP.ShowDialog()
        ElseIf sender Is cmdUSPP Then : frmUSPP.ShowDialog()
        End If
    End Sub

    Private Sub frmVF_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        LoadPreset_XMLElement(CancelBackup)
        Me.Close()
    End Sub
#End Region

End Class
