Imports System.Xml

''' <summary>
''' Holds the audio filter settings (channel count, sample rate and free extra options) and turns
''' them into command-line switches for ffmpeg, mencoder or ffmpeg2theora. Each preset combo offers
''' "source", a number or "custom". A numeric choice is copied into its numeric field, and a switch
''' is emitted only when the preset is not "source". The extra-options text is split by
''' frmVF.SplitExtra into filter-chain entries and a plain remainder, which both the option builders
''' and intFilterCount use. Settings serialize to a "Preset-Filters-Audio" element, and a copy taken
''' each time the form is shown is reloaded on Cancel.
''' </summary>
Public Class frmAF

    ''' <summary>
    ''' Snapshot of the settings taken whenever the form becomes visible; cmdCancel_Click reloads
    ''' it.
    ''' </summary>
    Private CancelBackup As XmlElement

    Public Sub Initialize()
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        ' Both volume dialogs are prepared together with this form, before either can be opened
        ' from cmdVolume_Click.
        frmVolumeGain.Initialize()
        frmVolumeLevel.Initialize()
    End Sub

    Public Sub Initialize_ApplicationStart()
        ' Defaults come first, then initEncoder sets the volume buttons for the current encoder.
        LoadSafeDefaults()
        initEncoder()
    End Sub

    Public Sub LoadSafeDefaults()
        ' Going through the properties adds "source" to the combo if it lacks it, and selects it.
        ChannelsPreset = "source"
        Channels = "2"
        SamplingPreset = "source"
        Sampling = "44100"
        txtExtraOptions.Text = ""
    End Sub

    ''' <summary>
    ''' The gain dialog writes a mencoder filter, the level dialog an ffmpeg option.
    ''' </summary>
    Public Sub initEncoder()
        ' With no audio encoder chosen yet, the buttons are set as for ffmpeg.
        Dim name As String = If(AudioEncoder Is Nothing, "ffmpeg", AudioEncoder.Name)
        ' Example: "mencoder" enables only gain, "ffmpeg2theora" enables neither, any other name
        ' enables only level.
        cmdVolumeGain.Enabled = name = "mencoder"
        cmdVolumeLevel.Enabled = name <> "mencoder" And name <> "ffmpeg2theora"
    End Sub

    Public Sub initCodec()
        initEncoder()
    End Sub

#Region "Properties"
    Public Property ChannelsPreset() As String
        Get
            Return cmbChannels.Text
        End Get
        Set(ByVal value As String)
            ' Any string becomes selectable, so a preset value the list lacks is still shown
            ' rather than lost.
            If Not cmbChannels.Items.Contains(value) Then cmbChannels.Items.Add(value)
            cmbChannels.SelectedItem = value
        End Set
    End Property

    Public Property Channels() As String
        Get
            Return numChannels.Value.ToString
        End Get
        Set(ByVal value As String)
            ' CDec throws when the text is not a number, e.g. "source".
            numChannels.Value = CDec(value)
        End Set
    End Property

    Public Property SamplingPreset() As String
        Get
            Return cmbSampling.Text
        End Get
        Set(ByVal value As String)
            If Not cmbSampling.Items.Contains(value) Then cmbSampling.Items.Add(value)
            cmbSampling.SelectedItem = value
        End Set
    End Property

    Public Property Sampling() As String
        Get
            Return numSampling.Value.ToString
        End Get
        Set(ByVal value As String)
            numSampling.Value = CDec(value)
        End Set
    End Property
#End Region

#Region "Command line options"
    ''' <summary>
    ''' Switch order is channels, rate, filter chain, then the plain remainder. Example with ffmpeg,
    ''' ChannelsPreset "custom", Channels 6, SamplingPreset "source" and empty extras gives " -ac
    ''' 6".
    ''' </summary>
    Private Function Options(ByVal channelSwitch As String, ByVal rateSwitch As String, ByVal chainSwitch As String) As String
        Dim s As String = ""
        If ChannelsPreset <> "source" Then s &= channelSwitch & Channels
        If SamplingPreset <> "source" Then s &= rateSwitch & Sampling
        Dim chain As New List(Of String)
        ' SplitExtra fills chain with the filter entries and returns the rest of the text, which
        ' is appended unchanged.
        Dim plain As String = frmVF.SplitExtra(txtExtraOptions.Text, chain)
        ' When chainSwitch is empty the chain entries are left out entirely.
        If chain.Count > 0 And chainSwitch <> "" Then s &= chainSwitch & String.Join(",", chain.ToArray)
        Return s & plain
    End Function

    Public Function FFmpegOptions(ByRef j As Job) As String
        Return Options(" -ac ", " -ar ", " -af ")
    End Function

    Public Function MEncOptions(ByRef j As Job) As String
        Return Options(" -channels ", " -srate ", " -af ")
    End Function

    Public Function FF2TheoraOptions(ByRef j As Job) As String
        ' ffmpeg2theora gets no chain switch, so only channels, rate and the plain remainder reach
        ' it.
        Return Options(" --channels ", " --samplerate ", "")
    End Function

    ''' <summary>
    ''' The number of audio filters ffmpeg applies for the job: channel and rate changes and each
    ''' extra option or filter.
    ''' </summary>
    Public Function intFilterCount(ByRef j As Job) As Integer
        Dim chain As New List(Of String)
        ' The plain remainder counts as one filter however long it is. Example: remainder "x", two
        ' chain entries and a custom channel preset give 1 + 2 + 1 = 4.
        Dim count As Integer = If(frmVF.SplitExtra(txtExtraOptions.Text, chain) <> "", 1, 0)
        count += chain.Count
        If ChannelsPreset <> "source" Then count += 1
        If SamplingPreset <> "source" Then count += 1
        Return count
    End Function

    ''' <summary>
    ''' True when a checked Avisynth filter of the job's script hands its audio to NeroSink.
    ''' </summary>
    Public Function IsNeroSinkUsed(ByRef j As Job) As Boolean
        ' Without an Avisynth script no filter of frmAvisynth takes part.
        If Not j.UseAVS Then Return False
        For Each item As ListViewItem In frmAvisynth.lvFilters.CheckedItems
            ' Case-insensitive substring test on each checked filter's script. Every item's Tag
            ' must be an AvisynthFilter, or CType throws.
            If CType(item.Tag, AvisynthFilter).Script.ToLower.Contains("nerosink") Then Return True
        Next
        Return False
    End Function
#End Region

#Region "Presets"
    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Filters-Audio")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        XML_AppendChildElement(ParentDoc, XMLElem, "ChannelsPreset", ChannelsPreset)
        XML_AppendChildElement(ParentDoc, XMLElem, "Channels", Channels)
        XML_AppendChildElement(ParentDoc, XMLElem, "SamplingPreset", SamplingPreset)
        XML_AppendChildElement(ParentDoc, XMLElem, "Sampling", Sampling)
        XML_AppendChildElement(ParentDoc, XMLElem, "ExtraOptions", txtExtraOptions.Text)
        Return XMLElem
    End Function

    ''' <summary>
    ''' Any exception is logged and gives False, and options loaded before it stay applied. Each
    ''' preset is loaded before its numeric value, so the stored number is set last.
    ''' </summary>
    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        Try
            XML_LoadOption(root, "ChannelsPreset", cmbChannels, 0, True)
            XML_LoadOption(root, "Channels", numChannels)
            XML_LoadOption(root, "SamplingPreset", cmbSampling, 0, True)
            XML_LoadOption(root, "Sampling", numSampling)
            XML_LoadOption(root, "ExtraOptions", txtExtraOptions)
        Catch ex As Exception
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try
        Return True
    End Function
#End Region

#Region "Form events"
    Private Sub cmbChannels_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbChannels.SelectedIndexChanged
        ' A numeric preset such as "44100" is copied into the numeric field. Only "custom" lets
        ' the user edit that field, and "source" leaves its value untouched.
        If IsNumeric(ChannelsPreset) Then Channels = ChannelsPreset
        numChannels.Enabled = ChannelsPreset = "custom"
    End Sub

    Private Sub cmbSampling_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSampling.SelectedIndexChanged
        If IsNumeric(SamplingPreset) Then Sampling = SamplingPreset
        numSampling.Enabled = SamplingPreset = "custom"
    End Sub

    Private Sub cmdVolume_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdVolumeGain.Click, cmdVolumeLevel.Click
        If sender Is cmdVolumeGain Then frmVolumeGain.ShowDialog() Else frmVolumeLevel.ShowDialog()
    End Sub

    Private Sub frmAF_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        ' A fresh snapshot is taken each time the form is shown, so Cancel undoes only this
        ' visit's edits.
        If Me.Visible Then CancelBackup = GetPreset_XMLElement(New XmlDocument)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ' Restores the snapshot before closing; a failed load is only logged.
        LoadPreset_XMLElement(CancelBackup)
        Me.Close()
    End Sub
#End Region

End Class
