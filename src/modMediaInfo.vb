' Gathers media properties for one file from three readers and merges them into one MediaFile:
' FFmpeg console output, the MediaInfo library's text report, and MPlayer's ID_ lines. Each parser
' builds its own general stream and a list of typed streams, renders them into a per-reader HTML
' table, and can pass them to addProperties. There the first reader to deliver streams fixes the
' stream list, and later readers only fill in missing keys on matching streams. The constructor
' runs the readers in a set order, blocking with DoEvents while each external tool runs under a
' shared timeout timer. The stream classes parse typed values such as bit rate, size, channels and
' duration back out of the stored text, and build short descriptions from them.
Imports System
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Public Module modMediaInfo

    ''' <summary>
    ''' Holds the path pieces of a file. An empty path returns before any field is set, so all five
    ''' fields stay Nothing. Example: "C:\Clips\Movie.AVI" gives Name "Movie.AVI", Title "Movie",
    ''' Extension ".avi" and ParentFolder "C:\Clips".
    ''' </summary>
    Public Class File
        Public FullPath As String
        Public Name As String
        Public ParentFolder As String
        Public Title As String
        Public Extension As String

        Public Sub New(ByVal SourceFile As String)
            If SourceFile = "" Then Exit Sub
            Me.FullPath = SourceFile
            Me.Name = System.IO.Path.GetFileName(SourceFile)
            Me.Title = System.IO.Path.GetFileNameWithoutExtension(SourceFile)
            Me.Extension = System.IO.Path.GetExtension(SourceFile).ToLower 'e.g. ".avi"
            Me.ParentFolder = System.IO.Path.GetDirectoryName(SourceFile)
        End Sub
    End Class 'File


    ''' <summary>
    ''' A file plus the media properties merged from up to three readers. The *_Text and *_HTML
    ''' fields keep each reader's own raw output and table, and the *_Available flags stop a reader
    ''' from parsing twice. General, AllStreams and the per-type lists hold the merged result from
    ''' which Info_HTML, Info_Text and the descriptions are built. Each stream added to AllStreams
    ''' is also added to the list for its type, so both views hold the same objects.
    ''' </summary>
    Public Class MediaFile
        Inherits File

        Public Description As String = ""
        Public Description_Short As String = ""
        Public Info_Text As String = ""
        Public Info_HTML As String = ""
        Public MediaInfo_Text As String = ""  ' MediaInfo Properties
        Public MediaInfo_HTML As String = ""
        Public MediaInfo_Available As Boolean = False
        Public FFmpegInfo_Text As String = ""  ' FFmpeg Properties
        Public FFmpegInfo_HTML As String = ""
        Public FFmpegInfo_Available As Boolean = False
        Public MPlayerInfo_Text As String = ""  ' MPlayer Properties
        Public MPlayerInfo_HTML As String = ""
        Public MPlayerInfo_Available As Boolean = False

        ''' <summary>
        ''' Filled only by addProperties, from the first reader that supplies any streams, and
        ''' emptied again by DeleteProperties.
        ''' </summary>
        Public AllStreams As New List(Of MediaInfo_Stream)  ' streams listing
        Public General As New MediaInfo_Stream_General
        Public Audio As New List(Of MediaInfo_Stream_Audio)
        Public Video As New List(Of MediaInfo_Stream_Video)
        Public Text As New List(Of MediaInfo_Stream_Text)
        Public Image As New List(Of MediaInfo_Stream_Image)
        Public Menu As New List(Of MediaInfo_Stream_Menu)
        Public Chapters As New List(Of MediaInfo_Stream_Chapters)
        Public Data As New List(Of MediaInfo_Stream_Data)      'FFmpeg undefined raw data only

        ''' <summary>
        ''' Created only when the constructor runs with GetInfo True. GetMediaInfo, FFmpeg_GetInfo
        ''' and MPlayer_GetInfo all rely on this instance and on tmrTimeOut having been created
        ''' there.
        ''' </summary>
        Private objMediaInfo As MediaInfo
        ''' <summary>
        ''' Shared timeout for both external tools. Its Tick kills both process trees, so a tool
        ''' that hangs cannot keep the wait loops below spinning forever.
        ''' </summary>
        Private WithEvents tmrTimeOut As Timer


        ' creates a new MediaFile object
        Public Sub New(ByVal SourceFile As String, Optional ByVal GetInfo As Boolean = True)
            ' MyBase.New fills the path fields first; Extension must be set before the timeout
            ' length is chosen below.
            MyBase.New(SourceFile)
            If SourceFile = "" Then Exit Sub

            ' With GetInfo False only the path fields are set and no reader runs. The parsers that
            ' take output text can still be called later by the caller.
            If GetInfo Then
                objMediaInfo = New MediaInfo
                tmrTimeOut = New Timer
                If Me.Extension = ".avs" Then
                    tmrTimeOut.Interval = 60000   ' 60 secs (longer timeout on scripts since others are quick)
                Else
                    tmrTimeOut.Interval = 15000   ' 15 secs (universal timeout)
                End If

                ' Order matters here. FFmpeg runs first, so its streams become AllStreams, and
                ' MediaInfo and MPlayer only add missing keys to matching streams. Avisynth
                ' scripts are read by FFmpeg alone. MPlayer runs only when the merged result has
                ' more than one audio or more than one video stream, and not at all when it has
                ' none.
                If My.Computer.FileSystem.FileExists(SourceFile) Then
                    Me.FFmpeg_GetInfo()
                    If Me.Extension <> ".avs" Then Me.GetMediaInfo(True)
                    If Me.InfoAvailable = False Then Exit Sub  'if ffmpeg/mediainfo fail, skip mplayer

                    If Me.Audio.Count > 1 Or Me.Video.Count > 1 Then Me.MPlayer_GetInfo()
                End If

            End If
        End Sub

        ''' <summary>
        ''' Starts FFmpeg's info run with EncoderExited_FFmpeg_GetInfo as the exit callback, then
        ''' blocks until FFmpegEncoder.IsRunning turns false. The loop pumps DoEvents so the timeout
        ''' timer can tick and kill a stalled process. The timer is stopped afterwards so it cannot
        ''' fire during a later call.
        ''' </summary>
        Public Sub FFmpeg_GetInfo()
            FFmpegEncoder.getInfo(FullPath, AddressOf EncoderExited_FFmpeg_GetInfo)
            tmrTimeOut.Start()
            Do
                My.Application.DoEvents()
            Loop While FFmpegEncoder.IsRunning
            tmrTimeOut.Stop()
            Threading.Thread.Sleep(500)
        End Sub
        ''' <summary>
        ''' Same blocking pattern as FFmpeg_GetInfo, for MPlayer. Both share tmrTimeOut, whose Tick
        ''' kills both tools' process trees whichever one is running.
        ''' </summary>
        Public Sub MPlayer_GetInfo()
            MPlay.getInfo(FullPath, AddressOf EncoderExited_MPlayer_GetInfo)
            tmrTimeOut.Start()
            Do
                My.Application.DoEvents()
            Loop While MPlay.IsRunning
            tmrTimeOut.Stop()
            Threading.Thread.Sleep(500)
        End Sub

        ''' <summary>
        ''' Exit callback: waits 200 ms, then parses MPlay.Log with AppendInfo True so the result
        ''' merges into this object. GetMPlayerInfo returns at once if MPlayer info was already
        ''' parsed.
        ''' </summary>
        Private Sub EncoderExited_MPlayer_GetInfo(ByVal sender As Object, ByVal e As System.EventArgs)
            Threading.Thread.Sleep(200)
            Me.GetMPlayerInfo(MPlay.Log, True)
        End Sub
        ''' <summary>
        ''' Exit callback for FFmpeg: parses FFmpegEncoder.Log after a 200 ms pause and merges it.
        ''' Because FFmpeg runs first in the constructor, its streams define AllStreams.
        ''' </summary>
        Private Sub EncoderExited_FFmpeg_GetInfo(ByVal sender As Object, ByVal e As System.EventArgs)
            Threading.Thread.Sleep(200)
            Me.GetFFmpegInfo(FFmpegEncoder.Log, True)
        End Sub

        Private Sub tmrTimeOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTimeOut.Tick
            ' Stopping first keeps the timer from ticking again while the kills run.
            tmrTimeOut.Stop()
            MPlay.KillProcessTree()
            FFmpegEncoder.KillProcessTree()
        End Sub

        ' parses text from mediainfo and sets properties
        ' sets streams types and index properties (order sorted, position)
        ' adds the stream properties to existing mediafile object
        ' creates html formatted text from attributes
        ' creates info text
        Public Sub GetMediaInfo(ByVal AppendInfo As Boolean)
            Dim StreamText As String

            ' MediaInfo_Available is set only after a full parse, so a repeat call returns here.
            ' DeleteProperties does not reset this flag.
            If MediaInfo_Available Then Exit Sub

            ' The library's Open runs on a background thread (OpenFileThread) while this thread
            ' pumps DoEvents, so the UI keeps responding. IsBackground lets the process exit even
            ' if Open has not returned.
            Dim threadStart As New Threading.ThreadStart(AddressOf Me.OpenFileThread)
            Dim thread As New System.Threading.Thread(threadStart)
            thread.IsBackground = True
            thread.Start()
            Do
                Application.DoEvents()
            Loop While thread.IsAlive

            ' The parse below expects the report as sections separated by blank lines, each made
            ' of a header line followed by "key : value" rows.
            Me.MediaInfo_Text = Trim(objMediaInfo.Inform())

            Dim u_mediaInfo As New MediaInfo_Stream_General
            Dim u_AllStreams As New List(Of MediaInfo_Stream)
            Dim AllText() As String = Split(Me.MediaInfo_Text, vbNewLine & vbNewLine)
            ' Counts only non-General streams, so for General, Video and Audio sections Video gets
            ' 0 and Audio gets 1 before sorting.
            Dim u_StreamIndex As Integer = -1
            Dim Stream As MediaInfo_Stream
            For Each StreamText In AllText
                Stream = Nothing
                Dim RowText() As String = Split(StreamText, vbNewLine)
                Dim HeaderText As String = RowText(0)
                ' The header keyword picks the stream class. General is tested first and kept
                ' apart in u_mediaInfo rather than in the stream list. A header matching none of
                ' the keywords leaves Stream as Nothing, and its rows are dropped.
                If HeaderText <> "" Then
                    If HeaderText.Contains("General") Then
                        Stream = New MediaInfo_Stream_General
                        u_mediaInfo = Stream
                        ' Format is preset for scripts. Because keys are only added when absent,
                        ' MediaInfo's own Format row for the script is then ignored.
                        If Me.Extension = ".avs" Then
                            Stream.Properties.Add("Format", "Avisynth Script")
                        End If
                    ElseIf HeaderText.Contains("Audio") Then
                        Stream = New MediaInfo_Stream_Audio
                        u_AllStreams.Add(Stream)
                        u_StreamIndex += 1
                        Stream.StreamIndex = u_StreamIndex
                    ElseIf HeaderText.Contains("Video") Then
                        Stream = New MediaInfo_Stream_Video
                        u_AllStreams.Add(Stream)
                        u_StreamIndex += 1
                        Stream.StreamIndex = u_StreamIndex
                    ElseIf HeaderText.Contains("Text") Then
                        Stream = New MediaInfo_Stream_Text
                        u_AllStreams.Add(Stream)
                        u_StreamIndex += 1
                        Stream.StreamIndex = u_StreamIndex
                    ElseIf HeaderText.Contains("Image") Then
                        Stream = New MediaInfo_Stream_Image
                        u_AllStreams.Add(Stream)
                        u_StreamIndex += 1
                        Stream.StreamIndex = u_StreamIndex
                    ElseIf HeaderText.Contains("Menu") Then
                        Stream = New MediaInfo_Stream_Menu
                        u_AllStreams.Add(Stream)
                        u_StreamIndex += 1
                        Stream.StreamIndex = u_StreamIndex
                    ElseIf HeaderText.Contains("Chapters") Then
                        Stream = New MediaInfo_Stream_Chapters
                        u_AllStreams.Add(Stream)
                        u_StreamIndex += 1
                        Stream.StreamIndex = u_StreamIndex
                    End If
                End If

                If Not (Stream Is Nothing) Then
                    For Each Row_Text As String In RowText
                        ' Each row is split on " : "; the header line has no separator and is
                        ' skipped. Only the text between the first and second separator becomes
                        ' the value. Example: "Bit rate          : 384 Kbps" gives key "Bit rate"
                        ' and value "384 Kbps". A repeated key keeps its first value, so Add never
                        ' meets a duplicate.
                        Dim t() As String = Split(Row_Text, " : ")
                        If t.Length > 1 Then
                            Dim key As String = t(0).Trim
                            Dim value As String = t(1).Trim
                            If Not Stream.Properties.ContainsKey(key) Then
                                Stream.Properties.Add(key, value)
                            End If
                        End If
                    Next
                End If
            Next

            For Each RowInfo As MediaInfo_Stream In u_AllStreams
                RowInfo.SourceFile = Me
            Next

            ' Swaps adjacent streams into ascending MediaInfo ID order. A pair where either ID is
            ' -1 (missing or not a number) is left as it is.
            Dim changed As Boolean = True
            For i As Integer = 1 To u_AllStreams.Count
                If Not changed Then Exit For
                For j As Integer = 0 To u_AllStreams.Count - 2
                    If u_AllStreams(j).ID <> -1 And u_AllStreams(j + 1).ID <> -1 Then
                        If u_AllStreams(j).ID > u_AllStreams(j + 1).ID Then
                            Dim temp As MediaInfo_Stream = u_AllStreams(j)
                            u_AllStreams(j) = u_AllStreams(j + 1)
                            u_AllStreams(j + 1) = temp
                            changed = True
                        End If
                    End If
                Next j
            Next i
            For Each x As MediaInfo_Stream In Me.AllStreams
                x.StreamIndex = Me.AllStreams.IndexOf(x)
            Next
            ' Renumbers StreamIndex to each stream's position after sorting, and gives each type
            ' its own 0-based StreamTypeIndex. addProperties uses that per-type index to pair
            ' these streams with other readers' streams.
            setStreamTypeIndices(u_AllStreams)
            Me.MediaInfo_Available = True
            ' The per-reader HTML is built from this reader's streams alone, before any merge.
            Me.getHTML(Me.MediaInfo_HTML, u_mediaInfo, u_AllStreams)
            If AppendInfo Then Me.addProperties(u_mediaInfo, u_AllStreams)
            ' Closes the file opened in OpenFileThread once the report has been read.
            objMediaInfo.Close()
        End Sub

        ''' <summary>
        ''' Parses FFmpeg's console listing of the input. It returns without setting
        ''' FFmpegInfo_Available when the text is blank or reports an unknown format or a missing
        ''' file, so a later call can still parse. Streams are found by number, and their properties
        ''' are cut from each stream line with regexes. Each value is taken by running Replace on
        ''' the matched text with one group as the replacement, which leaves only that group's text.
        ''' </summary>
        Public Sub GetFFmpegInfo(ByVal OutputText As String, ByVal AppendInfo As Boolean)
            Dim dataIndex As Integer
            Dim videoIndex As Integer
            Dim audioIndex As Integer
            Dim textIndex As Integer
            Dim streamNumber As Integer
            Dim exp As Regex
            Dim matches As MatchCollection
            Dim value As String
            Dim rowText As String

            If Not Me.FFmpegInfo_Available Then
                Dim u_mediaInfo As New MediaInfo_Stream_General
                Dim stream As MediaInfo_Stream
                Dim u_allStreams As New List(Of MediaInfo_Stream)

                ' Per-type counters start at -1, so the first stream of each type gets
                ' StreamTypeIndex 0.
                dataIndex = -1 : audioIndex = -1 : videoIndex = -1 : textIndex = -1

                If OutputText.Trim = "" Then Exit Sub
                ' Without Multiline, the "Unknown format" test matches only at the very end of the
                ' output. Both tests are case-sensitive.
                exp = New Regex("Unknown format\s*$") : matches = exp.Matches(OutputText) : If matches.Count > 0 Then Exit Sub
                exp = New Regex("no such file or directory") : matches = exp.Matches(OutputText) : If matches.Count > 0 Then Exit Sub


                ' GENERAL INFO

                stream = New MediaInfo_Stream_General : u_mediaInfo = stream

                ' Example: "Input #0, avi, from 'C:\v\a.avi':" gives Complete name "C:\v\a.avi"
                ' and Format "avi".
                exp = New Regex("Input #0,(.*),[ ]+from[ ]+'(.*)':") : matches = exp.Matches(OutputText)
                If matches.Count > 0 Then
                    value = matches(0).ToString : value = exp.Replace(value, "$2").Trim : stream.Properties.Add("Complete name", value.Trim)
                    value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Format", value.Trim)
                End If
                ' Example: "Duration: 00:01:30.50, start: 0.000000, bitrate: 1200 kb/s" gives
                ' Duration "00:01:30.50" and Overall bit rate "1200 Kbps". The start part is
                ' optional: a WAV gives "Duration: 00:00:02.00, bitrate: 705 kb/s".
                exp = New Regex("Duration: ([0-9:.]*), (?:start: ([0-9:.]*), )?bitrate: ([0-9:.]*)") : matches = exp.Matches(OutputText)
                If matches.Count > 0 Then
                    value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Duration", value.Trim)
                    value = matches(0).ToString : value = exp.Replace(value, "$3").Trim
                    ' An "N/A" bit rate stores no key, so General.Bitrate then reads 0.
                    If value.Trim <> "N/A" Then stream.Properties.Add("Overall bit rate", value.Trim & " Kbps")
                End If


                ' STREAM INFO

                streamNumber = -1
                ' Stream numbers are tried from 0 upward, and the loop ends at the first number
                ' with no matching line. So a gap, or a stream whose kind is not Audio, Video,
                ' Subtitle or Data, ends the scan. The pattern needs a line feed after the stream
                ' line. StreamIndex is FFmpeg's stream number.
                Do
                    streamNumber += 1
                    exp = New Regex("Stream #0." & streamNumber.ToString & ".*: ((Audio)|(Video)|(Subtitle)|(Data)):.*" & vbLf) : matches = exp.Matches(OutputText)
                    If matches.Count <= 0 Then Exit Do

                    value = matches(0).ToString : rowText = value.Trim : value = exp.Replace(value, "$1").Trim
                    Select Case value.Trim.ToLower

                        Case "data"
                            dataIndex += 1
                            stream = New MediaInfo_Stream_Data
                            u_allStreams.Add(stream)
                            stream.StreamIndex = streamNumber
                            stream.StreamTypeIndex = dataIndex
                            ' Data streams keep only their codec name, as Codec ID.
                            exp = New Regex("^.*Data:([ A-Za-z0-9._]+)") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Codec ID", value.Trim)

                        Case "video"
                            videoIndex += 1
                            stream = New MediaInfo_Stream_Video
                            u_allStreams.Add(stream)
                            stream.StreamIndex = streamNumber
                            stream.StreamTypeIndex = videoIndex

                            ' Example: "Video: mpeg4, yuv420p, 640x480" gives Codec ID "mpeg4" and
                            ' Pixel format "yuv420p". What stands in brackets after the codec or the
                            ' pixel format is passed over, so "Video: h264 (High) (avc1 / 0x31637661),
                            ' yuv420p(progressive)" gives "h264" and "yuv420p".
                            exp = New Regex("^.*Video:([ A-Za-z0-9]+)[^,]*,([ A-Za-z0-9]+)") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Codec ID", value.Trim)
                            If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$2").Trim : stream.Properties.Add("Pixel format", value.Trim)

                            ' Because "^.*" is greedy, the last " WxH" on the line is taken.
                            ' Example: in "h264 (avc1 / 0x31637661), yuv420p, 1920x1080 [SAR 1:1
                            ' DAR 16:9]" the hex tag also fits, but 1920x1080 comes later and
                            ' wins, giving Width "1920 pixels" and Height "1080 pixels".
                            exp = New Regex("^.* ([0-9]+)x([0-9]+)") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Width", value.Trim & " pixels")
                            If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$2").Trim : stream.Properties.Add("Height", value.Trim & " pixels")

                            ' Example: "25 tbr" gives Frame rate "25 fps".
                            exp = New Regex("^.* ([0-9.]+) tbr") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Frame rate", value.Trim & " fps")

                            ' Example: "PAR 1:1 DAR 16:9" gives 1:1 and 16:9. A row that shows SAR
                            ' instead of PAR gets no pixel aspect ratio.
                            exp = New Regex("^.*PAR ([0-9:]+)") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Pixel aspect ratio", value.Trim)

                            exp = New Regex("^.*DAR ([0-9:]+)") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Display aspect ratio", value.Trim)

                        Case "audio"
                            audioIndex += 1
                            stream = New MediaInfo_Stream_Audio
                            u_allStreams.Add(stream)
                            stream.StreamIndex = streamNumber
                            stream.StreamTypeIndex = audioIndex

                            ' Example: "Stream #0.1(eng): Audio: ac3, 48000 Hz, 5.1, s16, 384
                            ' kb/s" gives Codec ID "ac3", Sampling rate "48000 Hz", Bit rate "384
                            ' Kbps" and Language code "eng".
                            exp = New Regex("^.*Audio:([ A-Za-z0-9]+)") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Codec ID", value.Trim)


                            exp = New Regex("^.* ([0-9.]+) Hz") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Sampling rate", value.Trim & " Hz")

                            ' Channels come from one of three forms: "N channels", the word mono
                            ' or stereo, or the number right after "Hz, ". In the example row
                            ' "5.1," has no " channel" after it, so the last form stores "5.1".
                            ' MediaInfo_Stream_Audio.Channels later rounds that up to 6.
                            exp = New Regex("^.* ([0-9.]+) channel") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then ' for 5.1 or more channels
                                value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Channel(s)", value.Trim)
                            Else ' <- mplayer sometimes can't read channel of 5.1 audio and it comes up 2.0, so use ffmpeg as final reference 
                                exp = New Regex("^.* mono") : matches = exp.Matches(rowText)
                                If matches.Count > 0 Then
                                    stream.Properties.Add("Channel(s)", "1 channel")
                                End If
                                exp = New Regex("^.* stereo") : matches = exp.Matches(rowText)
                                If matches.Count > 0 Then
                                    stream.Properties.Add("Channel(s)", "2 channels")
                                End If
                                exp = New Regex("^.*Hz, ([0-9.]+)") : matches = exp.Matches(rowText)
                                If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Channel(s)", value.Trim)
                            End If

                            exp = New Regex("^.* ([0-9.]+) kb/s") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Bit rate", value.Trim & " Kbps")

                            ' The language code is the lower-case word in brackets just before ":
                            ' Audio:". It is always stored as given, and a readable Language is
                            ' added only when LanguageCodes has that code.
                            exp = New Regex("^.*\(([a-z]+)\): Audio:([ A-Za-z0-9.]+)") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then
                                value = matches(0).ToString : value = exp.Replace(value, "$1").Trim ' language code (e.g. eng)
                                If LanguageCodes.ContainsKey(value) Then
                                    stream.Properties.Add("Language", LanguageCodes(value))
                                End If
                                stream.Properties.Add("Language code", value)
                            End If

                        Case "subtitle"
                            textIndex += 1
                            stream = New MediaInfo_Stream_Text
                            u_allStreams.Add(stream)
                            stream.StreamIndex = streamNumber
                            stream.StreamTypeIndex = textIndex

                            ' Subtitle lines get the same codec and language treatment as audio,
                            ' with no other properties.
                            exp = New Regex("^.*Subtitle:([ A-Za-z0-9.]+)") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then value = matches(0).ToString : value = exp.Replace(value, "$1").Trim : stream.Properties.Add("Codec ID", value.Trim)

                            exp = New Regex("^.*\(([a-z]+)\): Subtitle:([ A-Za-z0-9.]+)") : matches = exp.Matches(rowText)
                            If matches.Count > 0 Then
                                value = matches(0).ToString : value = exp.Replace(value, "$1").Trim ' language code (e.g. eng)
                                If LanguageCodes.ContainsKey(value) Then
                                    stream.Properties.Add("Language", LanguageCodes(value))
                                End If
                                stream.Properties.Add("Language code", value)
                            End If

                    End Select
                Loop

                ' Back-references let each stream reach the MediaFile it came from.
                For Each x As MediaInfo_Stream In u_allStreams
                    x.SourceFile = Me
                Next

                Me.FFmpegInfo_Text = OutputText

                Me.getHTML(Me.FFmpegInfo_HTML, u_mediaInfo, u_allStreams)
                If AppendInfo Then Me.addProperties(u_mediaInfo, u_allStreams)
                ' Set last, after the HTML and the merge, so a true flag means the data is already
                ' in place.
                Me.FFmpegInfo_Available = True

            End If

        End Sub

        ''' <summary>
        ''' Parses MPlayer output made of ID_NAME=value lines plus AUDIO: and VIDEO: summary lines.
        ''' Stream kinds come from the ID_AUDIO_ID, ID_VIDEO_ID and ID_SUBTITLE_ID lines in the
        ''' order they appear. So StreamIndex is the position in that combined order, and MPlayer's
        ''' own id is kept as "MPlayer -aid", "-vid" or "-sid". Names and languages are looked up by
        ''' the per-kind counter: the second audio stream reads ID_AID_1_NAME whatever its -aid
        ''' value is.
        ''' </summary>
        Public Sub GetMPlayerInfo(ByVal OutputText As String, ByVal AppendInfo As Boolean)
            Dim i As Integer
            Dim audioIndex As Integer
            Dim videoIndex As Integer
            Dim textIndex As Integer
            Dim chapterIndex As Integer
            Dim exp As Regex
            Dim matches As MatchCollection
            Dim exp2 As Regex
            Dim matches2 As MatchCollection
            Dim row As String
            Dim value As String
            Dim stream As MediaInfo_Stream
            Dim streamKind As String

            ' Returns early without setting the flag when the text is blank or was already parsed,
            ' so a blank result leaves room for another run.
            If Me.MPlayerInfo_Available Or OutputText.Trim = "" Then Exit Sub

            audioIndex = -1 : videoIndex = -1 : textIndex = -1 : chapterIndex = -1

            Dim u_mediaInfo As New MediaInfo_Stream_General
            Dim u_allStreams As New List(Of MediaInfo_Stream)

            If OutputText.Trim = "" Then Exit Sub

            ' "Failed to open" or "no such file or directory" anywhere in the text ends the parse
            ' with nothing stored.
            exp = New Regex("Failed to open") : matches = exp.Matches(OutputText) : If matches.Count > 0 Then Exit Sub
            exp = New Regex("no such file or directory") : matches = exp.Matches(OutputText) : If matches.Count > 0 Then Exit Sub

            stream = New MediaInfo_Stream_General : u_mediaInfo = stream
            ' The full path comes from Me.FullPath, because the identify lines parsed here carry no file
            ' name.
            stream.Properties.Add("Complete name", Me.FullPath)


            ' GENERAL INFO

            exp = New Regex("ID_LENGTH=([0-9.]+)") : matches = exp.Matches(OutputText)
            ' ID_LENGTH is turned into time text through getMillisFromString and
            ' getStringFromMillis. A result of "0" is not stored, so General.DurationMillis then
            ' reads 0.
            If matches.Count > 0 Then
                value = matches(0).ToString : value = exp.Replace(value, "$1").Trim
                value = getStringFromMillis(getMillisFromString(value), True)
                If value <> "0" Then stream.Properties.Add("Duration", value)
            End If

            exp = New Regex("ID_SEEKABLE=([0-9.]+)") : matches = exp.Matches(OutputText)
            If matches.Count > 0 Then
                value = matches(0).ToString : value = exp.Replace(value, "$1").Trim
                ' Only "0" and "1" produce a Seekable key; any other value adds nothing.
                Select Case value
                    Case "0" : stream.Properties.Add("Seekable", "False")
                    Case "1" : stream.Properties.Add("Seekable", "True")
                End Select
            End If

            ' The demuxer name becomes Format. The character class stops the value at the first
            ' character that is not a letter, digit, space or dot.
            exp = New Regex("ID_DEMUXER=([ a-zA-Z0-9.]+)") : matches = exp.Matches(OutputText)
            If matches.Count > 0 Then
                value = matches(0).ToString : value = exp.Replace(value, "$1").Trim
                If value <> "" Then stream.Properties.Add("Format", value)
            End If


            ' STREAM INFO

            exp = New Regex("ID_((AUDIO)|(VIDEO)|(SUBTITLE))_ID=([0-9]+)") : matches = exp.Matches(OutputText)
            If matches.Count > 0 Then
                ' increments streams by code 0. .. .count-1
                For i = 0 To matches.Count - 1
                    ' $1 is the kind word and $5 the number after "=". Example: "ID_AUDIO_ID=128"
                    ' gives kind "audio" and "MPlayer -aid" "128".
                    row = matches(i).ToString : value = exp.Replace(row, "$1").Trim : streamKind = value.Trim.ToLower ' audio/video/subtitle
                    If streamKind = "audio" Then
                        audioIndex += 1
                        stream = New MediaInfo_Stream_Audio
                        u_allStreams.Add(stream)
                        stream.StreamIndex = i
                        stream.StreamTypeIndex = audioIndex
                        value = exp.Replace(row, "$5").Trim
                        If value <> "" Then stream.Properties.Add("MPlayer -aid", value)

                        ' The name class leaves out "_" and most punctuation, so a name is cut at
                        ' the first such character.
                        exp2 = New Regex("ID_AID_" & audioIndex.ToString & "_NAME=([ a-zA-Z0-9/.]+)") : matches2 = exp2.Matches(OutputText)
                        If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$1").Trim : stream.Properties.Add("Title", value.Trim)

                        exp2 = New Regex("ID_AID_" & audioIndex.ToString & "_LANG=([ a-zA-Z]+)") : matches2 = exp2.Matches(OutputText)
                        If matches2.Count > 0 Then
                            value = matches2(0).ToString : value = exp2.Replace(value, "$1").Trim ' language code (e.g. eng)
                            If LanguageCodes.ContainsKey(value) Then
                                stream.Properties.Add("Language", LanguageCodes(value))
                            End If
                            stream.Properties.Add("Language code", value)
                        End If

                        If audioIndex = 0 Then ' only using info from the first audio stream
                            exp2 = New Regex("ID_AUDIO_FORMAT=([ a-zA-Z0-9.]+)") : matches2 = exp2.Matches(OutputText)
                            If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$1").Trim : stream.Properties.Add("Codec ID", value.Trim)

                            ' Example: "AUDIO: 48000 Hz, 2 ch, s16le, 192.0 kbit" gives Sampling
                            ' rate "48000 Hz", Channel(s) "2" and Bit rate "192.0 Kbps". $3, the
                            ' sample format, is not stored, and zero values are skipped.
                            exp2 = New Regex("AUDIO:([ 0-9.]+)Hz,([ 0-9.]+)ch,([ a-zA-Z0-9.]+),([ 0-9.]+)kbit") : matches2 = exp2.Matches(OutputText)
                            If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$1").Trim : If value <> "0" Then stream.Properties.Add("Sampling rate", value.Trim & " Hz")
                            If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$2").Trim : If value <> "0" Then stream.Properties.Add("Channel(s)", value.Trim)
                            If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$4").Trim : If value <> "0" Then stream.Properties.Add("Bit rate", value.Trim & " Kbps")
                        End If

                    ElseIf streamKind = "video" Then
                        videoIndex += 1
                        stream = New MediaInfo_Stream_Video
                        u_allStreams.Add(stream)
                        stream.StreamIndex = i
                        stream.StreamTypeIndex = videoIndex
                        value = exp.Replace(row, "$5").Trim
                        If value <> "" Then stream.Properties.Add("MPlayer -vid", value)

                        exp2 = New Regex("ID_VID_" & videoIndex.ToString & "_NAME=([ a-zA-Z0-9/.]+)") : matches2 = exp2.Matches(OutputText)
                        If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$1").Trim : stream.Properties.Add("Title", value.Trim)

                        If videoIndex = 0 Then ' only using info from the first video stream
                            ' Needs a VIDEO: line with " fps " and a later " kbps". Example:
                            ' "VIDEO: [H264] 1280x720 24bpp 23.976 fps 0.0 kbps" gives Codec ID
                            ' "H264" once the brackets are removed, Width "1280 pixels", Height
                            ' "720 pixels", and Frame rate "23.976" with no unit.
                            exp2 = New Regex("VIDEO:.* fps .* kbps") : matches2 = exp2.Matches(OutputText)
                            If matches2.Count > 0 Then
                                row = matches2(0).ToString
                                exp2 = New Regex("^VIDEO: (.+) ([0-9]+)x([0-9]+) ") : matches2 = exp2.Matches(row)
                                If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$1").Replace("[", "").Replace("]", "").Trim : stream.Properties.Add("Codec ID", value)

                                exp2 = New Regex(" ([0-9]+)x([0-9]+) ") : matches2 = exp2.Matches(row)
                                If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$1").Trim : stream.Properties.Add("Width", value.Trim & " pixels")
                                If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$2").Trim : stream.Properties.Add("Height", value.Trim & " pixels")

                                exp2 = New Regex(" ([0-9.]+) fps") : matches2 = exp2.Matches(row)
                                If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$1").Trim : stream.Properties.Add("Frame rate", value.Trim)
                            End If
                        End If

                    ElseIf streamKind = "subtitle" Then
                        textIndex += 1
                        stream = New MediaInfo_Stream_Text
                        u_allStreams.Add(stream)
                        stream.StreamIndex = i
                        stream.StreamTypeIndex = textIndex
                        value = exp.Replace(row, "$5").Trim
                        If value <> "" Then stream.Properties.Add("MPlayer -sid", value)

                        exp2 = New Regex("ID_SID_" & textIndex.ToString & "_NAME=([ a-zA-Z0-9/.]+)") : matches2 = exp2.Matches(OutputText)
                        If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$1").Trim : stream.Properties.Add("Title", value.Trim)

                        exp2 = New Regex("ID_SID_" & textIndex.ToString & "_LANG=([ a-zA-Z]+)") : matches2 = exp2.Matches(OutputText)
                        If matches2.Count > 0 Then
                            value = matches2(0).ToString : value = exp2.Replace(value, "$1").Trim ' language code (e.g. eng)
                            If LanguageCodes.ContainsKey(value) Then
                                stream.Properties.Add("Language", LanguageCodes(value))
                            End If
                            stream.Properties.Add("Language code", value)
                        End If
                    End If
                Next
            End If

            ' Chapters are numbered in the order their ID_CHAPTER_ID lines appear, and names and
            ' start times are looked up by that same counter. The start value goes through CLng
            ' before getStringFromMillis.
            exp = New Regex("ID_CHAPTER_ID=([0-9]+)") : matches = exp.Matches(OutputText)
            If matches.Count > 0 Then
                ' increments streams by # from 0 .. .count-1
                For i = 0 To matches.Count - 1
                    chapterIndex += 1
                    stream = New MediaInfo_Stream_Chapters
                    u_allStreams.Add(stream)
                    stream.StreamIndex = i
                    stream.StreamTypeIndex = chapterIndex
                    value = matches(i).ToString : value = exp.Replace(value, "$1").Trim
                    If value <> "" Then stream.Properties.Add("Chapter ID", value)

                    exp2 = New Regex("ID_CHAPTER_" & chapterIndex.ToString & "_NAME=([ a-zA-Z0-9/.]+)") : matches2 = exp2.Matches(OutputText)
                    If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$1").Trim : stream.Properties.Add("Title", value)

                    exp2 = New Regex("ID_CHAPTER_" & chapterIndex.ToString & "_START=([ 0-9.]+)") : matches2 = exp2.Matches(OutputText)
                    If matches2.Count > 0 Then value = matches2(0).ToString : value = exp2.Replace(value, "$1").Trim : stream.Properties.Add("Start time", getStringFromMillis(CLng(value), True))
                Next
            End If

            For Each x As MediaInfo_Stream In u_allStreams
                x.SourceFile = Me
            Next

            Me.MPlayerInfo_Text = OutputText

            Me.getHTML(Me.MPlayerInfo_HTML, u_mediaInfo, u_allStreams)
            If AppendInfo Then Me.addProperties(u_mediaInfo, u_allStreams)
            Me.MPlayerInfo_Available = True
        End Sub

        ''' <summary>
        ''' Merges one reader's results into this object. General keys are added only when missing,
        ''' so the reader that runs first wins each shared key. After DeleteProperties has set
        ''' General to Nothing, the incoming general stream is adopted as it is. When AllStreams is
        ''' empty, the incoming streams are taken over and sorted into the per-type lists. Otherwise
        ''' incoming streams only fill matching existing streams, so one with no counterpart is
        ''' dropped. The merged HTML, text and descriptions are then rebuilt.
        ''' </summary>
        Private Sub addProperties(ByVal m_General As MediaInfo_Stream_General, ByVal m_AllStreams As List(Of MediaInfo_Stream))
            Dim dict As Dictionary(Of String, String)
            Dim i As Integer
            Dim key As String
            Dim stream As MediaInfo_Stream
            Dim stream1 As MediaInfo_Stream
            Dim stream2 As MediaInfo_Stream


            If Me.General Is Nothing Then
                Me.General = m_General
            Else
                dict = m_General.Properties
                For Each key In dict.Keys
                    If Not Me.General.Properties.ContainsKey(key) Then Me.General.Properties.Add(key, dict(key))
                Next
            End If
            i = -1
            If Me.AllStreams.Count = 0 Then
                For Each stream In m_AllStreams
                    i += 1
                    Me.AllStreams.Add(stream)
                    ' StreamTypeIndex is reset to the position in the type's list, so it stays
                    ' 0-based per type whatever numbering the reader used.
                    Select Case stream.StreamType.ToString
                        Case "Data" : Me.Data.Add(stream) : stream.StreamTypeIndex = Me.Data.IndexOf(stream)
                        Case "Audio" : Me.Audio.Add(stream) : stream.StreamTypeIndex = Me.Audio.IndexOf(stream)
                        Case "Video" : Me.Video.Add(stream) : stream.StreamTypeIndex = Me.Video.IndexOf(stream)
                        Case "Text" : Me.Text.Add(stream) : stream.StreamTypeIndex = Me.Text.IndexOf(stream)
                        Case "Image" : Me.Image.Add(stream) : stream.StreamTypeIndex = Me.Image.IndexOf(stream)
                        Case "Menu" : Me.Menu.Add(stream) : stream.StreamTypeIndex = Me.Menu.IndexOf(stream)
                        Case "Chapters" : Me.Chapters.Add(stream) : stream.StreamTypeIndex = Me.Chapters.IndexOf(stream)
                    End Select
                Next
            Else
                For Each stream1 In m_AllStreams
                    For Each stream2 In Me.AllStreams
                        ' A stream matches on type and StreamTypeIndex, which is unique within a
                        ' type, so each incoming stream merges into at most one existing stream.
                        ' If FormatID differs, its keys are dropped, except MPlayer's stream ids:
                        ' MPlayer names a format by its tag (e.g. "85"), or not at all after the
                        ' first stream of a kind.
                        If stream2.StreamType.Equals(stream1.StreamType) And stream2.StreamTypeIndex = stream1.StreamTypeIndex Then
                            ' FormatID maps both readers' naming to one token. For video, FFmpeg's
                            ' Codec ID "h264" and MediaInfo's Format "AVC" both give "MPEG4-AVC";
                            ' for audio, "ac3" and "AC-3" both give "AC3". So those pairs count as
                            ' the same format.
                            Dim sameFormat As Boolean = stream2.FormatID = stream1.FormatID
                            dict = stream1.Properties
                            For Each key In dict.Keys
                                If Not stream2.Properties.ContainsKey(key) And (sameFormat Or key.StartsWith("MPlayer -")) Then stream2.Properties.Add(key, dict(key))
                            Next
                        End If
                    Next
                Next
            End If
            ' Rebuilt after every merge, so these reflect all readers parsed so far.
            Me.getHTML(Me.Info_HTML, Me.General, Me.AllStreams)
            Me.getInfoText()
            Me.getDescription()
        End Sub

        ''' <summary>
        ''' Only Video, Audio, Image, Text, Chapters and Menu streams are counted; a Data stream
        ''' keeps whatever StreamTypeIndex it had. StreamIndex becomes the stream's position in the
        ''' list.
        ''' </summary>
        Private Sub setStreamTypeIndices(ByRef streamList As List(Of MediaInfo_Stream))
            Dim audioindex As Integer : audioindex = -1
            Dim videoindex As Integer : videoindex = -1
            Dim imageindex As Integer : imageindex = -1
            Dim textindex As Integer : textindex = -1
            Dim chaptersindex As Integer : chaptersindex = -1
            Dim menuindex As Integer : menuindex = -1

            For Each stream As MediaInfo_Stream In streamList
                stream.StreamIndex = streamList.IndexOf(stream)
                If TypeOf stream Is MediaInfo_Stream_Video Then
                    videoindex += 1
                    stream.StreamTypeIndex = videoindex
                ElseIf TypeOf stream Is MediaInfo_Stream_Audio Then
                    audioindex += 1
                    stream.StreamTypeIndex = audioindex
                ElseIf TypeOf stream Is MediaInfo_Stream_Image Then
                    imageindex += 1
                    stream.StreamTypeIndex = imageindex
                ElseIf TypeOf stream Is MediaInfo_Stream_Text Then
                    textindex += 1
                    stream.StreamTypeIndex = textindex
                ElseIf TypeOf stream Is MediaInfo_Stream_Chapters Then
                    chaptersindex += 1
                    stream.StreamTypeIndex = chaptersindex
                ElseIf TypeOf stream Is MediaInfo_Stream_Menu Then
                    menuindex += 1
                    stream.StreamTypeIndex = menuindex
                End If
            Next
        End Sub

        ''' <summary>
        ''' Clears only the merged view. The per-reader *_Text, *_HTML and *_Available fields and
        ''' both descriptions are left as they are, so the Get* parsers return early on a later
        ''' call. General becomes Nothing, and the next addProperties adopts the incoming general
        ''' stream.
        ''' </summary>
        Public Sub DeleteProperties()
            Me.General = Nothing
            Me.AllStreams.Clear()
            Me.Audio.Clear()
            Me.Video.Clear()
            Me.Text.Clear()
            Me.Image.Clear()
            Me.Menu.Clear()
            Me.Chapters.Clear()
            Me.Data.Clear()
            Me.Info_Text = ""
            Me.Info_HTML = ""
        End Sub

        ''' <summary>
        ''' Builds a first line of comma-separated parts. Example: Format "Matroska", 2 streams,
        ''' 1200 kbps and 90 s give "Matroska File, " then the formatted size, then "2 streams, 1200
        ''' kbps, 00:01:30". One line per Audio, Video and Text stream follows, from its ToString.
        ''' The leading ", " is removed by trimming and dropping the first character. Requires
        ''' General to be set.
        ''' </summary>
        Private Sub getDescription()
            Dim s As String = ""
            If Me.General.Format <> "" Then s = s & ", " & Me.General.Format & " File"
            If Me.FileSize <> 0 Then s = s & ", " & FormatFileSize(Me.FileSize)
            If Me.StreamCount >= 0 Then s = s & ", " & StreamCount.ToString & " streams"
            If Me.General.Bitrate <> 0 Then s = s & ", " & Me.General.Bitrate.ToString & " kbps"
            If Me.General.DurationString <> "" Then s = s & ", " & Me.General.DurationString
            If s.Trim <> "" Then s = s.Trim.Remove(0, 1).Trim
            s = s & ControlChars.CrLf & ControlChars.CrLf
            For Each x As MediaInfo_Stream In Me.AllStreams
                Select Case x.StreamType
                    Case "Audio", "Video", "Text" : s = s & x.ToString & ControlChars.CrLf
                    Case "Menu" : ' skip menus for now
                    Case "Chapter" : ' skip chapters for now
                End Select
            Next
            s = s.Trim
            If s.EndsWith(ControlChars.CrLf) Then s = s.Remove(s.Length, 1)
            Me.Description = s
            Me.getShortDescription()
        End Sub

        ''' <summary>
        ''' Example: General Format "Matroska" with streams whose ShortFormat is "AVC" and "AC-3"
        ''' gives "MKV [AVC + AC-3]". Only audio and video streams count. With no such streams the
        ''' result is "MKV []", and without a general short format the joined list is returned with
        ''' no brackets.
        ''' </summary>
        Private Sub getShortDescription()
            Dim s As String = ""
            For Each x As MediaInfo_Stream In Me.AllStreams
                If x.StreamType = "Audio" Or x.StreamType = "Video" Then
                    If x.ShortFormat <> "" Then s = s & " + " & x.ShortFormat
                End If
            Next
            If s.Trim <> "" Then s = s.Trim.Remove(0, 1).Trim
            If Me.General.ShortFormat <> "" Then s = Me.General.ShortFormat & " [" & s & "]"
            Me.Description_Short = s
        End Sub

        ''' <summary>
        ''' Writes its result through the ByRef StringHTML, so passing a field such as
        ''' MediaInfo_HTML stores the tables in that field. It makes one table for General, then one
        ''' per stream headed "Type #index", e.g. "Audio #0". The odd-row flag is not reset between
        ''' tables, so the striping runs on across them. Streams without properties get no table,
        ''' and keys and values are HTML-encoded.
        ''' </summary>
        Private Sub getHTML(ByRef StringHTML As String, ByRef m_General As MediaInfo_Stream_General, ByRef m_AllStreams As List(Of MediaInfo_Stream))
            Dim dict As Dictionary(Of String, String)
            Dim s As String = ""
            Dim alternator As Boolean = False

            dict = m_General.Properties
            s += "<table width='100%'>" & vbCrLf
            s += "<thead><tr>" & vbCrLf
            s += "<th colspan=2>&nbsp;General</th>" & vbCrLf
            s += "</tr></thead>" & vbCrLf
            s += "<tbody>" & vbCrLf
            For Each key As String In dict.Keys
                alternator = Not alternator
                If alternator Then s += "<tr class='odd'>" Else s += "<tr>"
                s += "<td nowrap>" & System.Net.WebUtility.HtmlEncode(key) & "</td><td>" & System.Net.WebUtility.HtmlEncode(dict(key).ToString) & "</td>" & vbCrLf
                s += "</tr>"
            Next
            s += "</tbody>" & vbCrLf
            s += "</table>" & vbCrLf & vbCrLf

            For Each x As MediaInfo_Stream In m_AllStreams
                If Not x.Properties.Count = 0 Then
                    dict = x.Properties
                    s += "<table width='100%'>" & vbCrLf
                    s += "<thead><tr>" & vbCrLf
                    s += "<th colspan=2>&nbsp;" & x.StreamType & " #" & x.StreamTypeIndex.ToString & "</th>" & vbCrLf
                    s += "</tr></thead>" & vbCrLf
                    s += "<tbody>" & vbCrLf
                    For Each key As String In dict.Keys
                        alternator = Not alternator
                        If alternator Then s += "<tr class='odd'>" Else s += "<tr>"
                        s += "<td nowrap>" & System.Net.WebUtility.HtmlEncode(key) & "</td><td>" & System.Net.WebUtility.HtmlEncode(dict(key).ToString) & "</td>" & vbCrLf
                        s += "</tr>"
                    Next
                    s += "</tbody>" & vbCrLf
                    s += "</table>" & vbCrLf & vbCrLf
                End If
            Next
            StringHTML = s
        End Sub

        ''' <summary>
        ''' Plain-text form of the merged data: a "General" block, then a "Type #index" heading with
        ''' "key : value" lines for each stream in AllStreams, with blank lines between blocks.
        ''' Unlike getHTML, a stream with no properties still gets a heading. Requires General to be
        ''' set.
        ''' </summary>
        Private Sub getInfoText()
            Dim s As String = ""
            Dim dict As Dictionary(Of String, String)

            dict = Me.General.Properties
            s &= "General" & vbCrLf
            For Each key As String In dict.Keys
                s &= key & " : " & dict(key).ToString & vbCrLf
            Next
            s &= vbCrLf

            For Each x As MediaInfo_Stream In Me.AllStreams
                dict = x.Properties
                s &= x.StreamType & " #" & x.StreamTypeIndex.ToString & vbCrLf
                For Each key As String In dict.Keys
                    s &= key & " : " & dict(key).ToString & vbCrLf
                Next
                s &= vbCrLf
            Next
            Me.Info_Text = s
        End Sub

        ''' <summary>
        ''' Runs on the worker thread started by GetMediaInfo, and calls Open only when the file
        ''' exists.
        ''' </summary>
        Private Sub OpenFileThread()
            If My.Computer.FileSystem.FileExists(Me.FullPath) Then Me.objMediaInfo.Open(Me.FullPath)
        End Sub

        ''' <summary>
        ''' Uses the first video stream's frame rate and the general duration. Example: 25 fps over
        ''' 90,500 ms gives 25 × 90.5 = 2262.5, rounded up to 2263. Returns 0 when there is no video
        ''' stream or either value is 0.
        ''' </summary>
        Public ReadOnly Property FrameCount() As Integer
            Get
                If Me.Video.Count > 0 AndAlso (Not Me.Video(0).FrameRate = 0.0 And Not Me.General.DurationMillis = 0) Then
                    Return Math.Ceiling(Me.Video(0).FrameRate * Me.General.DurationMillis / 1000)
                Else
                    Return 0
                End If
            End Get
        End Property

        ''' <summary>
        ''' Counts only audio, video and text streams; image, menu, chapter and data streams are
        ''' left out.
        ''' </summary>
        Public ReadOnly Property StreamCount() As Integer
            Get
                Return Audio.Count + Video.Count + Text.Count
            End Get
        End Property

        ''' <summary>
        ''' True once at least one audio or video stream has been merged. The constructor uses this
        ''' to skip MPlayer when FFmpeg and MediaInfo found nothing.
        ''' </summary>
        Public ReadOnly Property InfoAvailable() As Boolean
            Get
                If Audio.Count > 0 Or Video.Count > 0 Then Return True Else Return False
            End Get
        End Property

        ''' <summary>
        ''' Read from disk on every call; returns 0 when the file no longer exists.
        ''' </summary>
        Public ReadOnly Property FileSize() As Long
            Get
                If My.Computer.FileSystem.FileExists(FullPath) Then
                    Return My.Computer.FileSystem.GetFileInfo(FullPath).Length()
                Else
                    Return 0
                End If
            End Get
        End Property
    End Class 'MediaFile

    ''' <summary>
    ''' Base stream type. Properties maps display labels such as "Bit rate" or "Codec ID" to text
    ''' exactly as the readers stored it, and the typed properties parse numbers back out of that
    ''' text on every read. Subclasses supply StreamType and Description and may override FormatID.
    ''' exp and exp_matches are scratch fields that each parsing property overwrites.
    ''' </summary>
    Public Class MediaInfo_Stream
        Public SourceFile As MediaFile
        Public StreamIndex As Integer
        Public StreamTypeIndex As Integer
        Public Properties As New Dictionary(Of String, String)
        Protected exp As Regex
        Protected exp_matches As MatchCollection

        Sub New()
        End Sub
        ''' <summary>
        ''' The base returns an empty string. addProperties, getHTML and the descriptions rely on
        ''' the names the subclasses return.
        ''' </summary>
        Public Overridable ReadOnly Property StreamType() As String
            Get
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' A missing key gives an empty string instead of throwing, and the Description builders
        ''' test for that.
        ''' </summary>
        Public Function GetProperty(ByVal Name As String) As String
            If Me.Properties.ContainsKey(Name) Then
                Return Me.Properties(Name)
            Else
                Return ""
            End If
        End Function

        ''' <summary>
        ''' Takes the leading run of digits, spaces, dots and commas, then drops spaces and commas.
        ''' Example: "1 536 Kbps" gives 1536 and "384 Kbps" gives 384. A value with a decimal point,
        ''' such as "192.0 Kbps", does not parse as Integer and gives 0, as does a missing key.
        ''' </summary>
        Public Overridable ReadOnly Property Bitrate() As Integer
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("Bit rate", textValue) Then
                    If textValue IsNot Nothing Then
                        Dim result As Integer = 0
                        exp = New Regex("([ 0-9.,]+)[Kbps]*")
                        exp_matches = exp.Matches(textValue)
                        If exp_matches.Count > 0 Then
                            textValue = exp_matches(0).Value
                            textValue = exp.Replace(textValue, "$1").Replace(" ", "").Replace(",", "").Trim
                            If Integer.TryParse(textValue, result) Then Return result
                        End If
                    End If
                End If
                Return 0
            End Get
        End Property

        Public Overridable ReadOnly Property Format() As String
            Get
                Return GetProperty("Format")
            End Get
        End Property

        ''' <summary>
        ''' Identity that addProperties uses to decide whether two readers describe the same stream.
        ''' The base returns Format unchanged, so a type without an override matches only when both
        ''' readers stored the same Format text.
        ''' </summary>
        Public Overridable ReadOnly Property FormatID() As String
            Get
                Dim s As String = GetProperty("Format")
                Return s
            End Get
        End Property

        ''' <summary>
        ''' Prefers Format and falls back to Codec ID, so a stream known only from FFmpeg shows its
        ''' codec name.
        ''' </summary>
        Public Overridable ReadOnly Property ShortFormat() As String
            Get
                If GetProperty("Format") <> "" Then
                    Return GetProperty("Format")
                Else
                    Return GetProperty("Codec ID")
                End If
            End Get
        End Property

        Public Overridable ReadOnly Property CodecID() As String
            Get
                Return GetProperty("Codec ID")
            End Get
        End Property

        ''' <summary>
        ''' Example: "1.5 MiB" gives 1.5 × 1024 × 1024 = 1,572,864 bytes, and "700 KiB" gives
        ''' 716,800. A value in any other unit, or a missing key, gives 0.
        ''' </summary>
        Public ReadOnly Property StreamSize() As Long
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("Stream size", textValue) Then
                    Dim x As Long = 0
                    If textValue.Contains(" KiB") Then
                        x = CType(textValue.Replace(" KiB", "").Replace(" ", "").Replace(",", "").Trim, Double) * 1024
                    ElseIf textValue.Contains(" MiB") Then
                        x = CType(textValue.Replace(" MiB", "").Replace(" ", "").Replace(",", "").Trim, Double) * 1024 * 1024
                    ElseIf textValue.Contains(" GiB") Then
                        x = CType(textValue.Replace(" GiB", "").Replace(" ", "").Replace(",", "").Trim, Double) * 1024 * 1024 * 1024
                    End If
                    Return x
                End If
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Takes the number before the first space, so "2 (0x2)" gives 2. Returns -1 when the key
        ''' is missing or not a number, and GetMediaInfo's sort leaves such streams in place.
        ''' </summary>
        Public ReadOnly Property ID() As Integer
            Get
                Dim textValue As String = Nothing
                Dim x As Integer = 0
                If Properties.TryGetValue("ID", textValue) Then
                    textValue = textValue.Trim
                    If textValue.Contains(" ") Then textValue = textValue.Split(" "c)(0)
                    If Integer.TryParse(textValue, x) Then Return x
                End If
                Return -1
            End Get
        End Property

        ''' <summary>
        ''' Accepts "hh:mm:ss" text or MediaInfo's unit form. Example: "1mn 30s" gives 60000 + 30000
        ''' = 90000; "1 min 30 s" reads the same. "ms" must be tested before "s" because it contains
        ''' an "s".
        ''' </summary>
        Public ReadOnly Property DurationMillis() As Long
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("Duration", textValue) Then
                    If textValue IsNot Nothing Then
                        ' Colon text, such as FFmpeg's "00:01:30.50", goes to getMillisFromString.
                        If textValue.Contains(":") Then
                            Return getMillisFromString(textValue)
                        Else

                            Dim AdditionalValue As Long = 0
                            ' Spaces after digits are removed and "min" becomes "mn", so "1 min 30
                            ' s" turns into "1mn 30s" before the split on spaces. A part that
                            ' matches no unit adds nothing.
                            Dim sValue() As String = Split(Regex.Replace(textValue, "([0-9]) ", "$1").Replace("min", "mn"), " ")
                            For Each s As String In sValue
                                If s.Contains("ms") Then
                                    AdditionalValue = AdditionalValue + CLng(Trim(s.Replace("ms", "")))
                                ElseIf s.Contains("s") Then
                                    AdditionalValue = AdditionalValue + (CLng(Trim(s.Replace("s", ""))) * 1000)
                                ElseIf s.Contains("mn") Then
                                    AdditionalValue = AdditionalValue + (CLng(Trim(s.Replace("mn", ""))) * 60 * 1000)
                                ElseIf s.Contains("h") Then
                                    AdditionalValue = AdditionalValue + (CLng(Trim(s.Replace("h", ""))) * 3600 * 1000)
                                End If
                            Next
                            Return AdditionalValue
                        End If
                    End If
                End If
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Drops the milliseconds: 90,500 ms gives "00:01:30". A missing or zero duration gives
        ''' "00:00:00", never an empty string, so Description builders that test for "" always
        ''' include it.
        ''' </summary>
        Public ReadOnly Property DurationString() As String
            Get
                Dim d As Long = Me.DurationMillis
                If d > 0 Then
                    Return TimeSpan.FromSeconds(Math.Floor(d / 1000)).ToString
                Else
                    Return "00:00:00"
                End If
            End Get
        End Property

        ''' <summary>
        ''' Same as DurationString with the milliseconds appended: 90,500 ms gives "00:01:30.500".
        ''' </summary>
        Public ReadOnly Property DurationStringAccurate() As String
            Get
                Dim d As Long = Me.DurationMillis
                If d > 0 Then
                    Return TimeSpan.FromSeconds(Math.Floor(d / 1000)).ToString & "." & (d Mod 1000).ToString("000")
                Else
                    Return "00:00:00.000"
                End If
            End Get
        End Property

        Public Overridable ReadOnly Property Description() As String
            Get
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' Example: stream 1 of type Audio described as "AC3, 384 kbps, 6 ch, 48000 hz" gives "1 |
        ''' Audio | AC3, 384 kbps, 6 ch, 48000 hz". With no description the result is just "1 |
        ''' Audio".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim s As String = ""
            s &= Me.StreamIndex.ToString & " | " & Me.StreamType
            If Me.Description.Trim <> "" Then s &= " | " & Me.Description.Trim & ""
            Return s
        End Function

        ''' <summary>
        ''' Example: "Audio [ AC3, 384 kbps ]", or just "Audio" when the description is empty.
        ''' </summary>
        Public Function StreamInfo_Simple() As String
            Dim s As String = ""
            s = Me.StreamType
            If Me.Description.Trim <> "" Then s &= " " & "[ " & Me.Description.Trim & " ]"
            Return s
        End Function

    End Class 'MediaInfo_Stream

    ''' <summary>
    ''' Container-level stream; it is kept in MediaFile.General and is not put into AllStreams.
    ''' </summary>
    Public Class MediaInfo_Stream_General
        Inherits MediaInfo_Stream

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property StreamType() As String
            Get
                Return "General"
            End Get
        End Property

        ''' <summary>
        ''' Same parsing as the base Bitrate, but it reads "Overall bit rate", which both
        ''' GetFFmpegInfo and the MediaInfo report store. Example: "1200 Kbps" gives 1200.
        ''' </summary>
        Public Overrides ReadOnly Property Bitrate() As Integer
            Get
                Dim textValue As String = Nothing

                If Properties.TryGetValue("Overall bit rate", textValue) Then
                    If textValue IsNot Nothing Then
                        Dim result As Integer = 0
                        exp = New Regex("([ 0-9.,]+)[Kbps]*")
                        exp_matches = exp.Matches(textValue)
                        If exp_matches.Count > 0 Then
                            textValue = exp_matches(0).Value
                            textValue = exp.Replace(textValue, "$1").Replace(" ", "").Replace(",", "").Trim
                            If Integer.TryParse(textValue, result) Then Return result
                        End If
                    End If
                End If
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Shortens known container names, e.g. "Matroska" to "MKV". MPEG Audio and
        ''' QuickTime-profile MPEG-4 use the file extension instead, so a .mp3 file gives "MP3" and
        ''' a .mov file gives "MOV". Other names pass through unchanged, and with no Format the
        ''' Codec ID is used.
        ''' </summary>
        Public Overrides ReadOnly Property ShortFormat() As String
            Get
                Dim s As String = Me.GetProperty("Format")
                If s <> "" Then
                    Select Case s
                        Case "Avisynth Script" : s = "AVS"
                        Case "Matroska" : s = "MKV"
                        Case "MPEG Audio" : s = Me.Extension
                        Case "MPEG Video" : s = "MPEG"
                        Case "Windows Media" : s = "ASF"
                        Case "RealMedia" : s = "RM"
                        Case "ShockWave" : s = "SWF"
                        Case "Flash Video" : s = "FLV"
                        Case "dv", "voc", "mmf" : s = s.ToUpper
                        Case "MPEG-4" : If Me.GetProperty("Format profile") = "QuickTime" Then s = Me.Extension
                    End Select
                Else
                    s = Me.GetProperty("Codec ID")
                End If
                Return s
            End Get
        End Property

        ''' <summary>
        ''' Upper-cased extension of "Complete name" without the dot, e.g. "C:\v\clip.mov" gives
        ''' "MOV". Empty when that key is missing.
        ''' </summary>
        Public ReadOnly Property Extension() As String
            Get
                If Me.GetProperty("Complete name") <> "" Then
                    Return System.IO.Path.GetExtension(Me.GetProperty("Complete name")).Replace(".", "").Trim.ToUpper
                Else
                    Return ""
                End If
            End Get
        End Property

        ''' <summary>
        ''' Example: Format "Matroska", 1200 kbps and 90 s give "Matroska File | 1200 kbps |
        ''' 00:01:30". The duration part is present even when unknown, as "00:00:00".
        ''' </summary>
        Public Overrides ReadOnly Property Description() As String
            Get
                Dim s As String = ""
                If Me.Format <> "" Then s = s & " | " & Me.Format & " File"
                If Me.Bitrate <> 0 Then s = s & " | " & Me.Bitrate.ToString & " kbps"
                If Me.DurationString <> "" Then s = s & " | " & Me.DurationString
                If s.Trim <> "" Then s = s.Trim.Remove(0, 1).Trim
                Return s
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Me.Description
        End Function

    End Class 'MediaInfo_Stream_General

    ''' <summary>
    ''' Created only by GetFFmpegInfo; setStreamTypeIndices has no branch for this type.
    ''' </summary>
    Public Class MediaInfo_Stream_Data
        Inherits MediaInfo_Stream

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property StreamType() As String
            Get
                Return "Data"
            End Get
        End Property

        ''' <summary>
        ''' Lower-case counterpart of the video mapping: Format "AVC" gives "mpeg4avc" and Codec ID
        ''' "rawvideo" gives "raw". Unknown names are simply lower-cased.
        ''' </summary>
        Public Overrides ReadOnly Property FormatID() As String
            Get
                Dim s As String = Me.GetProperty("Format")
                If s <> "" Then
                    Select Case s
                        Case "AVC" : Return "mpeg4avc"
                        Case "MPEG-4 Visual", "MS-MPEG4 v1", "MS-MPEG4 v2", "MS-MPEG4 v3", "S-Mpeg 4 v2", "S-Mpeg 4 v3" : Return "mpeg4asp"
                        Case "RealVideo 1", "RealVideo 2", "RealVideo 3", "RealVideo 4" : Return "rv"
                        Case "MPEG Video" : Return "mpeg"
                        Case Else : Return s.ToLower
                    End Select
                Else
                    s = Me.GetProperty("Codec ID")
                    Select Case s
                        Case "rawvideo" : Return "raw"
                        Case "dvvideo" : Return "dv"
                        Case Else : Return s.ToLower
                    End Select
                End If
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' Shows Format if present, otherwise Codec ID, with no other parts.
        ''' </summary>
        Public Overrides ReadOnly Property Description() As String
            Get
                Dim s As String = ""
                If Me.Format <> "" Then
                    s = s & ", " & Me.Format
                ElseIf Me.CodecID <> "" Then
                    s = s & ", " & Me.CodecID
                End If
                If s.Trim <> "" Then s = s.Trim.Remove(0, 1).Trim
                Return s
            End Get
        End Property

    End Class 'MediaInfo_Stream_Data

    Public Class MediaInfo_Stream_Video
        Inherits MediaInfo_Stream

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property StreamType() As String
            Get
                Return "Video"
            End Get
        End Property

        ''' <summary>
        ''' Maps MediaInfo's Format names and FFmpeg's codec names to one token so addProperties can
        ''' pair them. Format "AVC" and Codec ID "h264" both give "MPEG4-AVC", and "MPEG Video" and
        ''' "mpeg2video" both give "MPEG". Other names are upper-cased, so "VP8" and "vp8" also
        ''' agree.
        ''' </summary>
        Public Overrides ReadOnly Property FormatID() As String
            Get
                Dim s As String = Me.GetProperty("Format")
                If s <> "" Then
                    Select Case s
                        Case "AVC" : Return "MPEG4-AVC"
                        Case "MPEG-4 Visual", "MS-MPEG4 v1", "MS-MPEG4 v2", "MS-MPEG4 v3", "S-Mpeg 4 v2", "S-Mpeg 4 v3" : Return "MPEG4-ASP"
                        Case "RealVideo 1", "RealVideo 2", "RealVideo 3", "RealVideo 4" : Return "RV"
                        Case "MPEG Video" : Return "MPEG"
                        Case Else : Return s.ToUpper
                    End Select
                Else
                    s = Me.GetProperty("Codec ID")
                    Select Case s
                        Case "rawvideo" : Return "RAW"
                        Case "dvvideo" : Return "DV"
                        Case "h264" : Return "MPEG4-AVC"
                        Case "mpeg4", "msmpeg4v1", "msmpeg4v2", "msmpeg4" : Return "MPEG4-ASP"
                        Case "rv10", "rv20", "rv30", "rv40" : Return "RV"
                        Case "mpeg1video", "mpeg2video" : Return "MPEG"
                        Case Else : Return s.ToUpper
                    End Select
                End If
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' The id GetMPlayerInfo stored from ID_VIDEO_ID, or empty when MPlayer data was not merged
        ''' into this stream.
        ''' </summary>
        Public ReadOnly Property MPlayerID() As String
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("MPlayer -vid", textValue) Then
                    Return textValue
                Else
                    Return ""
                End If
            End Get
        End Property

        Public ReadOnly Property PixelFormat() As String
            Get
                Return Me.GetProperty("Pixel format")
            End Get
        End Property

        ''' <summary>
        ''' Example: "1 920 pixels" gives 1920 once spaces are removed, and "1920 pixels" reads the
        ''' same. The trailing class only soaks up those letters. Returns 0 when the key is missing
        ''' or not a whole number.
        ''' </summary>
        Public ReadOnly Property Width() As Integer
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("Width", textValue) Then
                    If textValue IsNot Nothing Then
                        Dim result As Integer = 0
                        exp = New Regex("([ 0-9,]+)[pixels]*")
                        exp_matches = exp.Matches(textValue)
                        If exp_matches.Count > 0 Then
                            textValue = exp_matches(0).Value
                            textValue = exp.Replace(textValue, "$1").Replace(" ", "").Replace(",", "").Trim
                            If Integer.TryParse(textValue, result) Then Return result
                        End If
                    End If
                End If
                Return 0
            End Get
        End Property

        Public ReadOnly Property Height() As Integer
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("Height", textValue) Then
                    If textValue IsNot Nothing Then
                        Dim result As Integer = 0
                        exp = New Regex("([ 0-9,]+)[pixels]*")
                        exp_matches = exp.Matches(textValue)
                        If exp_matches.Count > 0 Then
                            textValue = exp_matches(0).Value
                            textValue = exp.Replace(textValue, "$1").Replace(" ", "").Replace(",", "").Trim
                            If Integer.TryParse(textValue, result) Then Return result
                        End If
                    End If
                End If
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Pixel count, e.g. 1920 × 1080 = 2,073,600; 0 if either side is unknown.
        ''' </summary>
        Public ReadOnly Property Resolution() As Long
            Get
                Dim w As Long = Me.Width * Me.Height
                Return w
            End Get
        End Property

        ''' <summary>
        ''' Gives "0x0" when both sides are unknown, never an empty string.
        ''' </summary>
        Public ReadOnly Property FrameSize() As String
            Get
                Return Me.Width.ToString & "x" & Me.Height.ToString
            End Get
        End Property

        ''' <summary>
        ''' Example: "23.976 fps" gives 23.976, and MPlayer's bare "23.976" reads the same.
        ''' </summary>
        Public ReadOnly Property FrameRate() As Double
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("Frame rate", textValue) Then
                    If textValue IsNot Nothing Then
                        Dim result As Double = 0.0
                        exp = New Regex("([ 0-9.,]+)[fps]*")
                        exp_matches = exp.Matches(textValue)
                        If exp_matches.Count > 0 Then
                            textValue = exp_matches(0).Value
                            textValue = exp.Replace(textValue, "$1").Replace(" ", "").Replace(",", "").Trim
                            If Double.TryParse(textValue, result) Then Return result
                        End If
                    End If
                End If
                Return 0.0
            End Get
        End Property

        ''' <summary>
        ''' True only for the exact text "Interlaced"; any other value, or a missing key, gives
        ''' False.
        ''' </summary>
        Public ReadOnly Property IsInterlaced() As Boolean
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("Scan type", textValue) Then
                    If textValue = "Interlaced" Then Return True
                End If
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Example: FormatID "MPEG4-AVC", pixel format "yuv420p", 25 fps, 1920x1080 and no bit rate
        ''' give "MPEG4-AVC, yuv420p, 25 fps, 1920x1080". The frame size part is always present, as
        ''' "0x0" when unknown.
        ''' </summary>
        Public Overrides ReadOnly Property Description() As String
            Get
                Dim s As String = ""
                If Me.FormatID <> "" Then
                    s = s & ", " & Me.FormatID
                End If
                If Me.PixelFormat <> "" Then s = s & ", " & Me.PixelFormat
                If Me.Bitrate <> 0 Then s = s & ", " & Me.Bitrate.ToString & " kbps"
                If Me.FrameRate <> 0.0 Then s = s & ", " & Me.FrameRate.ToString & " fps"
                If Me.FrameSize <> "" Then s = s & ", " & Me.FrameSize
                If s.Trim <> "" Then s = s.Trim.Remove(0, 1).Trim
                Return s
            End Get
        End Property
    End Class 'MediaInfo_Stream_Video

    Public Class MediaInfo_Stream_Audio
        Inherits MediaInfo_Stream

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property StreamType() As String
            Get
                Return "Audio"
            End Get
        End Property

        ''' <summary>
        ''' Maps both readers to one token: MediaInfo's "AC-3" and FFmpeg's "ac3" both give "AC3",
        ''' and any codec name containing "pcm" gives "PCM". "MPEG Audio" needs Format profile
        ''' "Layer 2" or "Layer 3"; any other profile falls through to an empty result.
        ''' </summary>
        Public Overrides ReadOnly Property FormatID() As String
            Get
                Dim s As String = Me.GetProperty("Format")
                If s <> "" Then
                    Select Case s
                        Case "MPEG Audio"
                            Select Case Me.GetProperty("Format profile")
                                Case "Layer 2" : Return "MP2"
                                Case "Layer 3" : Return "MP3"
                            End Select
                        Case "2048" : Return "SONIC"
                        Case "AC-3" : Return "AC3"
                        Case "WMA1", "WMA2" : Return "WMA"
                        Case Else : Return s.ToUpper
                    End Select
                Else
                    s = Me.GetProperty("Codec ID")
                    If s.Contains("pcm") Then
                        Return "PCM"
                    Else
                        Return s.ToUpper
                    End If
                End If
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' The id GetMPlayerInfo stored from ID_AUDIO_ID, or empty when MPlayer data was not merged
        ''' into this stream.
        ''' </summary>
        Public ReadOnly Property MPlayerID() As String
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("MPlayer -aid", textValue) Then
                    Return textValue
                Else
                    Return ""
                End If
            End Get
        End Property

        ''' <summary>
        ''' Tries kilohertz first, then hertz. Example: "48.0 KHz" gives 48.0 × 1000 = 48000. "44100
        ''' Hz" has no "KH", so it falls to the second pattern and gives 44100. The Double is
        ''' converted to Integer on return.
        ''' </summary>
        Public ReadOnly Property SamplingRate() As Integer
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("Sampling rate", textValue) Then
                    If textValue IsNot Nothing Then
                        Dim result As Double = 0.0

                        exp = New Regex("([ 0-9.,]+)KHz*")
                        exp_matches = exp.Matches(textValue)
                        If exp_matches.Count > 0 Then
                            textValue = exp_matches(0).Value
                            textValue = exp.Replace(textValue, "$1").Replace(" ", "").Replace(",", "").Trim
                            If Double.TryParse(textValue, result) Then Return result * 1000
                        End If

                        exp = New Regex("([ 0-9.,]+)Hz*")
                        exp_matches = exp.Matches(textValue)
                        If exp_matches.Count > 0 Then
                            textValue = exp_matches(0).Value
                            textValue = exp.Replace(textValue, "$1").Replace(" ", "").Replace(",", "").Trim
                            If Double.TryParse(textValue, result) Then Return result
                        End If

                    End If
                End If
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Rounds a fractional count up: "5.1" gives 6, "2 channels" gives 2 and "1 channel" gives
        ''' 1.
        ''' </summary>
        Public ReadOnly Property Channels() As Integer
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("Channel(s)", textValue) Then
                    If textValue IsNot Nothing Then
                        Dim result As Integer = 0
                        Dim tDouble As Double = 0.0
                        exp = New Regex("([ 0-9.]+)[channels]*")
                        exp_matches = exp.Matches(textValue)
                        If exp_matches.Count > 0 Then
                            textValue = exp_matches(0).Value
                            textValue = exp.Replace(textValue, "$1").Replace(" ", "").Replace(",", "").Trim
                            If Double.TryParse(textValue, tDouble) Then
                                result = Math.Ceiling(tDouble)
                                Return result
                            End If
                        End If
                    End If
                End If
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Example: FormatID "AC3", 384 kbps, 6 channels and 48000 Hz give "AC3, 384 kbps, 6 ch,
        ''' 48000 hz". Zero values are left out.
        ''' </summary>
        Public Overrides ReadOnly Property Description() As String
            Get
                Dim s As String = ""
                If Me.FormatID <> "" Then
                    s = s & ", " & Me.FormatID
                End If
                If Me.Bitrate <> 0 Then s = s & ", " & Me.Bitrate.ToString & " kbps"
                If Me.Channels <> 0 Then s = s & ", " & Me.Channels.ToString & " ch"
                If Me.SamplingRate <> 0 Then s = s & ", " & Me.SamplingRate.ToString & " hz"
                If s.Trim <> "" Then s = s.Trim.Remove(0, 1).Trim
                Return s
            End Get
        End Property

    End Class 'MediaInfo_Stream_Audio

    Public Class MediaInfo_Stream_Text
        Inherits MediaInfo_Stream

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property StreamType() As String
            Get
                Return "Text"
            End Get
        End Property

        Public ReadOnly Property Language() As String
            Get
                Return Me.GetProperty("Language")
            End Get
        End Property

        Public ReadOnly Property MPlayerID() As String
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("MPlayer -sid", textValue) Then
                    Return textValue
                Else
                    Return ""
                End If
            End Get
        End Property


        ''' <summary>
        ''' Example: Format "UTF-8" with a Language value gives "UTF-8, " followed by that language.
        ''' A subtitle known only from FFmpeg has no Format, so only its language shows.
        ''' </summary>
        Public Overrides ReadOnly Property Description() As String
            Get
                Dim s As String = ""
                If Me.Format <> "" Then s = s & ", " & Me.Format
                If Me.Language <> "" Then s = s & ", " & Me.Language
                If s.Trim <> "" Then s = s.Trim.Remove(0, 1).Trim
                Return s
            End Get
        End Property
    End Class 'MediaInfo_Stream_Text

    Public Class MediaInfo_Stream_Image
        Inherits MediaInfo_Stream

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property StreamType() As String
            Get
                Return "Image"
            End Get
        End Property

        Public ReadOnly Property PixelFormat() As String
            Get
                Return Me.GetProperty("Pixel format")
            End Get
        End Property

        Public ReadOnly Property Width() As Integer
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("Width", textValue) Then
                    If textValue IsNot Nothing Then
                        Dim result As Integer = 0
                        exp = New Regex("([ 0-9,]+)[pixels]*")
                        exp_matches = exp.Matches(textValue)
                        If exp_matches.Count > 0 Then
                            textValue = exp_matches(0).Value
                            textValue = exp.Replace(textValue, "$1").Replace(" ", "").Replace(",", "").Trim
                            If Integer.TryParse(textValue, result) Then Return result
                        End If
                    End If
                End If
                Return 0
            End Get
        End Property

        Public ReadOnly Property Height() As Integer
            Get
                Dim textValue As String = Nothing
                If Properties.TryGetValue("Height", textValue) Then
                    If textValue IsNot Nothing Then
                        Dim result As Integer = 0
                        exp = New Regex("([ 0-9,]+)[pixels]*")
                        exp_matches = exp.Matches(textValue)
                        If exp_matches.Count > 0 Then
                            textValue = exp_matches(0).Value
                            textValue = exp.Replace(textValue, "$1").Replace(" ", "").Replace(",", "").Trim
                            If Integer.TryParse(textValue, result) Then Return result
                        End If
                    End If
                End If
                Return 0
            End Get
        End Property

        Public ReadOnly Property Resolution() As Long
            Get
                Dim w As Long = Me.Width * Me.Height
                Return w
            End Get
        End Property

        Public ReadOnly Property FrameSize() As String
            Get
                Return Me.Width.ToString & "x" & Me.Height.ToString
            End Get
        End Property

        ''' <summary>
        ''' Shows Format, or else Codec ID, then the pixel format and the frame size, e.g. "JPEG,
        ''' 640x480". The size part reads "0x0" when unknown.
        ''' </summary>
        Public Overrides ReadOnly Property Description() As String
            Get
                Dim s As String = ""
                If Me.Format <> "" Then
                    s = s & ", " & Me.Format
                ElseIf Me.CodecID <> "" Then
                    s = s & ", " & Me.CodecID
                End If
                If Me.PixelFormat <> "" Then s = s & ", " & Me.PixelFormat
                If Me.FrameSize <> "" Then s = s & ", " & Me.FrameSize
                If s.Trim <> "" Then s = s.Trim.Remove(0, 1).Trim
                Return s
            End Get
        End Property
    End Class 'MediaInfo_Stream_Image

    Public Class MediaInfo_Stream_Menu
        Inherits MediaInfo_Stream

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property StreamType() As String
            Get
                Return "Menu"
            End Get
        End Property

        ''' <summary>
        ''' With at most one part, the leading " | " is cut, so the result is the bare Format or
        ''' empty.
        ''' </summary>
        Public Overrides ReadOnly Property Description() As String
            Get
                Dim s As String = ""
                If Me.Format <> "" Then s = s & " | " & Me.Format
                If s.Trim <> "" Then s = s.Trim.Remove(0, 1).Trim
                Return s
            End Get
        End Property
    End Class 'MediaInfo_Stream_Menu

    Public Class MediaInfo_Stream_Chapters
        Inherits MediaInfo_Stream

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property StreamType() As String
            Get
                Return "Chapters"
            End Get
        End Property

        ''' <summary>
        ''' Chapters from MPlayer carry no Format, so their Description is empty and ToString shows
        ''' only the index and type.
        ''' </summary>
        Public Overrides ReadOnly Property Description() As String
            Get
                Dim s As String = ""
                If Me.Format <> "" Then s = s & " | " & Me.Format
                If s.Trim <> "" Then s = s.Trim.Remove(0, 1).Trim
                Return s
            End Get
        End Property

    End Class 'MediaInfo_Stream_Chapters

End Module 'modMediaInfo
