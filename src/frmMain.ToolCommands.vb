' Builds the command lines that run external encoders (FFmpeg, MEncoder, ffmpeg2theora, x264,
' vpxenc, xvid_encraw, Avs2Avi, LAME and FAAC). Each line is built from a Job's files and selected
' streams, plus the codec and format choices held on the form and its option forms. The Functions
' return a string that starts with the quoted executable path. FFmpegOptions_DumpAudioStream and
' the Subs also queue the string as a Task in j.TaskList. When the encoder cannot read the input
' itself, an FFmpeg or wavi decode command goes first and is joined with " |": the decoder writes
' to "-" and the encoder reads from "-". Helpers such as FFmpegOptions_Source, MEncOptions_Source
' and FF2TheoraOptions_Source add input-side options. Two-pass behaviour comes from IsTwoPass()
' together with the PassNumber argument.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Batch Encoding: Task-Tools"
    ''' <summary>
    ''' Adds a task for FFmpeg to save an audio stream of the SourceFile into targetFile and returns its commandline
    ''' </summary>
    ''' <param name="targetFile">Path to the output file</param>
    ''' <param name="streamIndex">The index of the stream for which the options are returned. (Not the stream#Id!)</param>
    ''' <param name="copyStream">If True, the stream will be copied without changes.</param>
    Public Function FFmpegOptions_DumpAudioStream(ByRef j As Job, ByVal targetFile As String, ByVal streamIndex As Integer, ByVal copyStream As Boolean) As String
        ' The command reads j.SourceFile directly rather than InputFile, so it extracts from the
        ' untouched source.
        Dim strOptions As String = ""

        Dim strSource As String = " """ & j.SourceFile.FullPath & """"
        Dim strTarget As String = " """ & targetFile & """"

        strOptions &= """" & FFmpegEncoder.ExePath & """"
        strOptions &= " -i" & strSource

        Dim mi As New File(targetFile)
        ' An .mp4 target is forced to FFmpeg's ipod muxer rather than left to the muxer chosen
        ' from the extension.
        If mi.Extension = ".mp4" Then strOptions &= " -f ipod"

        ' Select Audio stream to be used by the encoder
        If Not j.SourceFile.Extension = ".avs" And j.SourceFile.Audio.Count > 1 Then
            ' The stream is mapped only for a non-.avs source with two or more audio streams.
            ' streamIndex counts all container streams, so with video at 0 and audio at 1 and 2,
            ' passing 2 gives "-map 0:2". With one audio stream, no -map is written and FFmpeg
            ' picks that stream by default.
            strOptions &= " -map 0:" & streamIndex.ToString
        End If

        ' Without copyStream, no codec is named, so FFmpeg re-encodes with the default codec for
        ' the target format.
        If copyStream Then strOptions &= " -acodec copy"
        ' -vn keeps video out of the dump, and -y overwrites an existing target without prompting.
        strOptions &= " -vn -y "
        strOptions &= strTarget

        ' The same string is queued under the "ffmpeg" name and returned. The label shows the
        ' target name as shortened by FormatFileName.
        j.TaskList.Add(New Task("ffmpeg", strOptions, True, _
                                "Saving '" & FormatFileName(targetFile, False, False, True, 30, True) & "'"))
        Return strOptions
    End Function
#End Region

#Region " Batch Encoding: FFmpeg, Pipe (Audio, Video)"

    ''' <summary>
    ''' Returns a commandline for FFMpeg to decode the Video of the InputFile
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    ''' <param name="outputType">can be: 
    ''' <list>
    ''' <item>raw</item>
    ''' <item>avi</item>
    ''' <item>yuv</item>
    ''' </list>
    ''' </param>
    Public Function FFmpegOptions_Decode_Video_to_Pipe(ByRef j As Job, ByVal outputType As String, ByVal UseFilters As Boolean) As String
        Dim strOptions As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        strOptions &= """" & FFmpegEncoder.ExePath & """" & " "
        ' FFmpegOptions_Source is placed before -i so that its options apply to reading the input,
        ' not to the output.
        strOptions &= FFmpegOptions_Source(j)
        strOptions &= " -i" & strSource
        ' -an keeps audio off the pipe, so the reader gets only video frames.
        strOptions &= " -copyinkf -an"

        ' Any outputType other than "raw" and "yuv" gets the same AVI/rawvideo form as "avi". The
        ' "raw" form has no header, so the reader must be told the frame size and rate, as
        ' X264Options does with --input-res and --fps.
        Select Case outputType
            Case "raw" : strOptions &= " -f rawvideo -vcodec rawvideo -pix_fmt yuv420p"
            Case "avi" : strOptions &= " -f avi -vcodec rawvideo -pix_fmt yuv420p"
            Case "yuv" : strOptions &= " -f yuv4mpegpipe"
            Case Else : strOptions &= " -f avi -vcodec rawvideo -pix_fmt yuv420p"
        End Select

        ' Filter options are appended only when asked for. X264Options and VPXEncOptions pass
        ' True, and FF2TheoraOptions_EncodeVideo passes False.
        If UseFilters Then strOptions &= frmVF.FFmpegOptions(j)

        ' Select Video stream to be used by the encoder
        If j.InputFile.Video.Count > 1 Then
            ' -map is added only when the input has two or more video streams. It uses the
            ' container index of the selected stream, not its position among the video streams.
            strOptions &= " -map 0:" & j.SelectedVideoStream.StreamIndex.ToString
        End If

        ' "-" sends the output to stdout so the next command in the pipe can read it.
        strOptions &= " -y -"

        Return strOptions
    End Function

    ''' <summary>
    ''' Returns a commandline for FFMpeg to decode the Audio and Video of the InputFile
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    Public Function FFmpegOptions_Decode_Audio_Video_to_Pipe(ByRef j As Job, ByVal allStreams As Boolean) As String
        Dim strOptions As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        strOptions &= """" & FFmpegEncoder.ExePath & """" & " "
        strOptions &= FFmpegOptions_Source(j)
        strOptions &= " -i" & strSource
        ' Both streams are decoded into one AVI: raw yuv420p video and 16-bit little-endian PCM
        ' audio. Subtitles are dropped with -sn.
        strOptions &= " -f avi -vcodec rawvideo -acodec pcm_s16le -pix_fmt yuv420p -sn"

        ' With allStreams True, no -map is written and FFmpeg's default stream choice applies.
        ' FF2TheoraOptions uses this form.
        If allStreams = False Then

            ' Avisynth input is taken to expose video as stream 0 and audio as stream 1. Other
            ' input uses the selected streams' container indexes.
            Dim isAvisynth As Boolean = j.UseAVS Or j.IsAVS

            ' Select Video stream
            If j.OutputContainsVideo Then
                ' Each -map narrows the output to the listed streams. So a job whose output has
                ' video but no audio yields only "-map 0:0" (or the selected index), and the AVI
                ' carries video alone.
                If isAvisynth Then
                    strOptions &= " -map 0:0"
                Else
                    strOptions &= " -map 0:" & j.SelectedVideoStream.StreamIndex.ToString
                End If
            End If

            ' Select Audio stream
            If j.OutputContainsAudio Then
                If isAvisynth Then
                    strOptions &= " -map 0:1"
                Else
                    strOptions &= " -map 0:" & j.SelectedAudioStream.StreamIndex.ToString
                End If
            End If
        End If

        strOptions &= " -y -"

        Return strOptions
    End Function

    ''' <summary>
    ''' Returns a commandline for FFMpeg to encode the Audio of the InputFile
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    ''' <param name="TargetFile">The encoding target</param>
    Public Function FFmpegOptions_EncodeAudio(ByRef j As Job, ByRef TargetFile As MediaFile) As String
        Dim strOptions As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        Dim strTarget As String = " """ & TargetFile.FullPath & """"

        strOptions &= """" & FFmpegEncoder.ExePath & """"
        strOptions &= FFmpegOptions_Source(j)
        strOptions &= " -i" & strSource
        ' The container format option is derived from the name of the job's TargetFile, while the
        ' output path written below is the TargetFile argument.
        strOptions &= FFmpegEncoder.FormatOptionFromFilename(j.TargetFile.FullPath)
        ' The audio codec options come from FFmpegOptions_Audio, called with -1 as its second
        ' argument.
        strOptions &= FFmpegOptions_Audio(j, -1)
        strOptions &= " -vn -sn"
        strOptions &= " -y"
        strOptions &= strTarget

        Return strOptions.Trim
    End Function

    ''' <summary>
    ''' Returns a commandline for FFMpeg to encode the Video of the InputFile
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    ''' <param name="TargetFile">The encoding target</param>
    Public Function FFmpegOptions_EncodeVideo(ByRef j As Job, ByVal TargetFile As MediaFile, ByVal PassNumber As Integer) As String
        Dim strOptions As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        ' A separate audio file becomes a second input right after the main input path, so
        ' InputFile is input 0 and the audio file is input 1.
        If j.SelectedAudioFile IsNot Nothing Then
            strSource &= " -i """ & j.SelectedAudioFile.FullPath & """"
        End If
        Dim strTarget As String = " """ & TargetFile.FullPath & """"

        strOptions &= """" & FFmpegEncoder.ExePath & """"
        strOptions &= FFmpegOptions_Source(j)
        strOptions &= " -i" & strSource
        ' The pass number is passed on so FFmpegOptions_Video can produce the options for that
        ' pass.
        strOptions &= FFmpegOptions_Video(j, PassNumber)
        strOptions &= " -an -sn"
        strOptions &= " -y"
        strOptions &= strTarget

        Return strOptions.Trim
    End Function

    ''' <summary>
    ''' Adds a muxing task for the specified Job
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    Public Sub FFmpegOptions_Mux(ByRef j As Job)
        Dim strOptions As String = ""
        Dim strSources As String = ""

        ' Inputs are numbered in the order they are added: the encoded video file comes first when
        ' it exists, then the encoded audio file.
        If j.TargetVideoFile IsNot Nothing Then strSources &= " -i """ & j.TargetVideoFile.FullPath & """"
        If j.TargetAudioFile IsNot Nothing Then strSources &= " -i """ & j.TargetAudioFile.FullPath & """"

        Dim strTarget As String = " """ & j.TargetFile.FullPath & """"

        strOptions &= """" & FFmpegEncoder.ExePath & """"
        strOptions &= strSources
        ' Only the already-encoded streams are read here, so FFmpegOptions_Format sets the
        ' container of the final job target.
        strOptions &= FFmpegOptions_Format(j)
        strOptions &= " -copyinkf"
        ' The map indices follow which inputs exist. With both files, video is 0:0 and audio is
        ' 1:0. With audio only, the audio file becomes input 0, hence "-map 0:0". When neither
        ' file is set, no stream options are written, only "-sn -y".
        If j.TargetVideoFile IsNot Nothing And j.TargetAudioFile IsNot Nothing Then
            strOptions &= " -vcodec copy -map 0:0"
            strOptions &= " -acodec copy -map 1:0"
        ElseIf j.TargetVideoFile Is Nothing And j.TargetAudioFile IsNot Nothing Then
            strOptions &= " -vn"
            strOptions &= " -acodec copy -map 0:0"
        ElseIf j.TargetVideoFile IsNot Nothing And j.TargetAudioFile Is Nothing Then
            strOptions &= " -vcodec copy -map 0:0"
            strOptions &= " -an"
        End If
        strOptions &= " -sn -y"
        strOptions &= strTarget

        ' The mux task is appended after whatever tasks are already in the list, so it runs after
        ' the encoding tasks queued earlier for the job.
        j.TaskList.Add(New Task("ffmpeg", strOptions, True, _
                                "[Muxing] "))
    End Sub

    ''' <summary>
    ''' Returns a commandline for FFMpeg to decode the selected Audio to a WAV file
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    ''' <param name="TargetFile">The encoding target</param>
    Public Function FFmpegOptions_EncodeWAV(ByRef j As Job, ByRef TargetFile As MediaFile) As String
        Dim strOptions As String = ""
        Dim strSource As String = ""
        ' The input is the separate audio file when one is set. Otherwise it is j.SourceFile
        ' rather than j.InputFile.
        If j.SelectedAudioFile IsNot Nothing Then
            strSource &= " -i """ & j.SelectedAudioFile.FullPath & """"
        Else
            strSource &= " -i """ & j.SourceFile.FullPath & """"
        End If
        Dim strTarget As String = " """ & TargetFile.FullPath & """"

        strOptions &= """" & FFmpegEncoder.ExePath & """"
        strOptions &= FFmpegOptions_Source(j)
        strOptions &= strSource


        ' -map always addresses input 0, the source file. A separate audio file has no stream
        ' chosen, and ffmpeg takes its audio. Avisynth input has its audio fixed at stream 1.
        Dim isAvisynth As Boolean = j.UseAVS Or j.IsAVS
        If isAvisynth Then
            strOptions &= " -map 0:1"
        ElseIf j.SelectedAudioStream IsNot Nothing Then
            strOptions &= " -map 0:" & j.SelectedAudioStream.StreamIndex.ToString
        End If

        ' -f wav forces a WAV container whatever the extension of TargetFile.
        strOptions &= " -f wav"
        strOptions &= " -vn -sn"
        strOptions &= " -y"
        strOptions &= strTarget

        Return strOptions.Trim
    End Function
#End Region

#Region " Batch Encoding: MEncoder"
    ''' <summary>
    ''' Returns a commandline for MEncoder to encode the InputFile
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    ''' <param name="TargetFile">The encoding target. If Nothing, the TargetFile of the Job is used.</param>
    ''' <param name="PassNumber">Number of pass that is encoded</param>
    Public Function MEncOptions(ByRef j As Job, ByVal TargetFile As File, ByVal PassNumber As Integer) As String
        Dim strOptions As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        Dim strTarget As String = ""
        ' With no TargetFile argument, the job's own target is used, and the container is then
        ' chosen by MEncOptions_Format.
        If TargetFile Is Nothing Then
            strTarget = " """ & j.TargetFile.FullPath & """"
        Else
            strTarget = " """ & TargetFile.FullPath & """"
        End If

        ' The first pass of a two-pass encode writes to the Windows NUL device when the audio and
        ' video encoders have different names. When the names match, the first pass still writes
        ' to the real target.
        If IsTwoPass() And PassNumber = 1 And Not AudioEncoder.Name = VideoEncoder.Name Then
            strTarget = " NUL"
        End If

        strOptions &= """" & MEnc.ExePath & """"
        strOptions &= MEncOptions_Source(j)
        strOptions &= strSource
        ' An explicit TargetFile always gets an AVI container, and the third argument below
        ' disables audio for that output.
        If TargetFile IsNot Nothing Then
            strOptions &= " -of avi"
        Else
            strOptions &= MEncOptions_Format(j, PassNumber)
        End If
        strOptions &= MEncOptions_Audio_Video_Subs(j, PassNumber, TargetFile IsNot Nothing)
        strOptions &= " -o" & strTarget
        Return strOptions
    End Function

    ''' <summary>
    ''' Returns the output format options for MEncoder
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    Public Function MEncOptions_Format(ByRef j As Job, ByVal PassNumber As Integer) As String
        Dim strOptions As String = ""
        ' SelectedFileFormat picks a native MEncoder muxer where one fits. Any other name goes to
        ' libavformat unchanged: "mp4", for example, gives " -of lavf -lavfopts format=mp4".
        Select Case SelectedFileFormat
            Case "avi" : strOptions &= " -of avi"
            Case "mpeg" : strOptions &= " -of mpeg -mpegopts format=mpeg1"
            ' "mpegts" is written with MEncoder's native MPEG muxer using format=mpeg2, not with a
            ' transport-stream muxer.
            Case "mpegts" : strOptions &= " -of mpeg -mpegopts format=mpeg2"
            Case "vob" : strOptions &= " -of mpeg -mpegopts format=dvd"
            Case "rawaudio" : strOptions &= " -of rawaudio"
            Case "rawvideo" : strOptions &= " -of rawvideo"
            Case Else
                strOptions &= " -of lavf"
                strOptions &= " -lavfopts format=" & SelectedFileFormat
        End Select
        Return strOptions
    End Function

    ''' <summary>
    ''' Returns the audio, video, filter and subtitle options for MEncoder
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    ''' <param name="passNumber">Number of pass that is encoded</param>
    ''' <param name="disableAudio">If True, no audio will be encoded</param>
    Public Function MEncOptions_Audio_Video_Subs(ByRef j As Job, ByVal passNumber As Integer, Optional ByVal disableAudio As Boolean = False) As String
        Dim strOptions As String = ""
        Dim lavcAudio As Boolean = False
        Dim lavcVideo As Boolean = False
        Dim useAudioFilters As Boolean = False

        ' Audio
        If IsTwoPass() And passNumber = 1 Or SelectedAudioCodec = "disable" Or disableAudio Then
            strOptions &= " -nosound"
        Else
            If j.SourceFile.Audio.Count > 1 AndAlso j.SelectedAudioStream IsNot Nothing Then
                ' Streams are chosen by MPlayerID here, not by the container StreamIndex that the
                ' FFmpeg commands use, and only when the source has two or more audio streams.
                strOptions &= " -aid " & j.SelectedAudioStream.MPlayerID
            End If

            ' libmp3lame and libfaac get MEncoder's own encoders with options from their forms.
            ' Any other name, apart from "copy", goes to lavc, and MEncOptionsLavc later writes
            ' that name as acodec=. "copy" leaves useAudioFilters False, so stream copies get no
            ' audio filters.
            Select Case SelectedAudioCodec
                Case "copy" : strOptions &= " -oac copy"
                Case "libmp3lame"
                    strOptions &= " -oac mp3lame"
                    strOptions &= frmLibmp3lame.MEncOptions()
                    useAudioFilters = True
                Case "libfaac"
                    strOptions &= " -oac faac"
                    strOptions &= frmLibfaac.getMEncOptions()
                    useAudioFilters = True
                Case Else
                    strOptions &= " -oac lavc"
                    lavcAudio = True
                    useAudioFilters = True
            End Select
        End If

        ' Video
        If j.SourceFile.Video.Count > 1 AndAlso j.SelectedVideoStream IsNot Nothing Then
            ' The video stream is picked by MPlayerID only when the source has two or more video
            ' streams and one is selected.
            strOptions &= " -vid " & j.SelectedVideoStream.MPlayerID
        End If

        Dim useVideoFilters As Boolean = False
        ' As with audio, every codec except "copy" turns video filters on. Names not listed here
        ' are handed to lavc.
        Select Case SelectedVideoCodec
            Case "copy" : strOptions &= " -ovc copy"
            Case "libxvid"
                strOptions &= " -ovc xvid"
                strOptions &= frmLibxvid.MEncOptions(passNumber)
                useVideoFilters = True
            Case "libx264"
                strOptions &= " -ovc x264"
                strOptions &= frmLibx264.MEncOptions(passNumber)
                useVideoFilters = True
            Case "nuv"
                strOptions &= " -ovc nuv"
                useVideoFilters = True
            Case Else
                strOptions &= " -ovc lavc"
                lavcVideo = True
                useVideoFilters = True
        End Select

        If lavcAudio Or lavcVideo Then
            ' A single call builds one -lavcopts argument covering whichever of audio and video
            ' use lavc.
            strOptions &= MEncOptionsLavc(j, passNumber, lavcAudio, lavcVideo)
        End If

        ' FourCC
        Select Case SelectedVideoCodec
            ' A FourCC override is written only when the matching codec form holds a non-empty
            ' FourCC. Codecs outside these lists never get -ffourcc.
            Case "libx264"
                If frmLibx264.FourCC <> "" Then strOptions &= " -ffourcc " & frmLibx264.FourCC
            Case "libxvid"
                If frmLibxvid.FourCC <> "" Then strOptions &= " -ffourcc " & frmLibxvid.FourCC
            Case "h261", "h263", "h263p", "mpeg1video", "mpeg2video", "mpeg4", "msmpeg4", "msmpeg4v1", _
                 "msmpeg4v2", "rv10", "rv20", "wmv1", "wmv2", "flv"
                If frmLibavcVideo.FourCC <> "" Then strOptions &= " -ffourcc " & frmLibavcVideo.FourCC
        End Select

        ' Filters
        If useAudioFilters AndAlso (Not j.SourceFile.InfoAvailable Or j.SourceFile.Audio.Count > 0) AndAlso Not (IsTwoPass() And passNumber = 1) Then
            ' Filters are skipped on the first pass of a two-pass encode. They are also skipped
            ' when media info is available and shows no stream of that kind. When no info is
            ' available, the filters are added anyway.
            strOptions &= frmAF.MEncOptions(j)
        End If
        If useVideoFilters AndAlso (Not j.SourceFile.InfoAvailable Or j.SourceFile.Video.Count > 0) AndAlso Not (IsTwoPass() And passNumber = 1) Then
            strOptions &= frmVF.MEncOptions(j)
        End If

        ' Subtitles
        If chkKeepSubs.Checked And chkKeepSubs.Enabled Then
            ' Rendering options are added only when the keep-subtitles box is both checked and
            ' enabled.
            strOptions &= frmSubRender.getRenderingOptions(j)
        End If

        ' Passlog file
        If IsTwoPass() Then
            ' The log name is the target path plus ".log", so "movie.avi" gives "movie.avi.log".
            ' Each call during a two-pass encode adds the path to j.PassLogFiles again.
            Dim passLogFile As String = j.TargetFile.FullPath & ".log"
            j.PassLogFiles.Add(passLogFile)
            strOptions &= " -passlogfile """ & passLogFile & """"
        End If

        Return strOptions
    End Function

    ''' <summary>
    ''' Returns the -lavcopts options for MEncoder
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    ''' <param name="PassNumber">Number of pass that is encoded... 1+2 for onepass, 1 or 2 for twopass encoding.</param>
    ''' <param name="getAudioOptions">If True, audio options will be added</param>
    ''' <param name="getVideoOptions">If True, video options will be added</param>
    Public Function MEncOptionsLavc(ByRef j As Job, ByVal PassNumber As Integer, ByVal getAudioOptions As Boolean, ByVal getVideoOptions As Boolean) As String
        Dim strOptions As String = ""

        ' Each fragment starts with ':' as a separator. For example, ac3 audio with mpeg4 video
        ' builds ":acodec=ac3...:vcodec=mpeg4...", and the final step drops the first colon.
        If getAudioOptions Then
            ' Add acodec option
            Select Case SelectedAudioCodec
                ' For "pcm", the lavc codec name comes from frmPCM.CodecName instead of the
                ' selection itself.
                Case "pcm" : strOptions &= ":acodec=" & frmPCM.CodecName
                Case Else : strOptions &= ":acodec=" & SelectedAudioCodec
            End Select

            Select Case SelectedAudioCodec
                ' These audio codecs get only the acodec= option and no settings from
                ' frmLibavcAudio.
                Case "pcm", "flac", "alac", "sonicls" ' do not add additional options
                Case Else : strOptions &= frmLibavcAudio.MEncoderOptions
            End Select
        End If

        If getVideoOptions Then
            strOptions &= ":vcodec=" & SelectedVideoCodec
            Select Case SelectedVideoCodec
                ' These video codecs get only vcodec=, without the rate-control and pass options
                ' from frmLibavcVideo.
                Case "asv1", "asv2", "flashsv", "mjpeg", "qtrle", "svq1" ' do not add additional options
                Case Else : strOptions &= frmLibavcVideo.MEncOptions(j, PassNumber)
            End Select
        End If

        ' When nothing was added, an empty string is returned, so no bare -lavcopts appears on the
        ' command line.
        If strOptions.Trim <> "" Then strOptions = " -lavcopts " & strOptions.Trim.Remove(0, 1)
        Return strOptions
    End Function

    Public Function MEncOptions_Source(ByRef j As Job) As String
        Dim strOptions As String = ""

        ' Partial encoding
        If j.PartialEncoding And Not j.UseAVS Then
            ' Start and end points are in milliseconds, and -endpos takes a length, not an end
            ' time. StartPoint 90000 and EndPoint 150000 give "-ss 90 -endpos 60". Jobs using
            ' Avisynth skip this step.
            strOptions &= " -ss " & (j.StartPoint / 1000.0).ToString
            strOptions &= " -endpos " & ((j.EndPoint - j.StartPoint) / 1000.0).ToString
        End If

        ' Force input framerate
        If j.ForcedInputFPS <> 0 Then
            ' A ForcedInputFPS of 0 means no rate is forced, and no -fps is written.
            strOptions &= " -fps " & j.ForcedInputFPS.ToString
        End If

        Return strOptions
    End Function
#End Region

#Region " Batch Enoding: ffmpeg2theora"
    ''' <summary>
    ''' Creates encoding tasks for ffmpeg2theora
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    Public Sub FF2Theora_AddTasks(ByRef j As Job)
        ' Pass 1 is queued before pass 2 so they run in that order. A one-pass job gets a single
        ' task with an empty label.
        If IsTwoPass() Then
            j.TaskList.Add(New Task("ffmpeg2theora", FF2TheoraOptions(j, 1), True, _
                                    "[Pass-1/2] "))
            j.TaskList.Add(New Task("ffmpeg2theora", FF2TheoraOptions(j, 2), True, _
                                    "[Pass-2/2] "))
        Else
            j.TaskList.Add(New Task("ffmpeg2theora", FF2TheoraOptions(j, 1), True, ""))
        End If
    End Sub

    Public Function FF2TheoraOptions(ByRef j As Job, ByVal PassNumber As Integer) As String
        Dim strOptions As String = ""
        Dim avisynthUsed As Boolean = j.UseAVS Or j.IsAVS
        Dim strSource As String = " """ & j.SourceFile.FullPath & """"
        Dim strTarget As String = " """ & j.TargetFile.FullPath & """"

        ' A .avs input is decoded by FFmpeg with all streams into an AVI pipe. ffmpeg2theora then
        ' reads "-" instead of a file path.
        If j.InputFile.Extension = ".avs" Then
            strOptions &= FFmpegOptions_Decode_Audio_Video_to_Pipe(j, True)
            strOptions &= " |"
        End If

        strOptions &= """" & FF2TheoraEnc.ExePath & """"
        strOptions &= FF2TheoraOptions_Source(j)
        strOptions &= FF2TheoraOptions_Audio(j)
        strOptions &= FF2TheoraOptions_Video(j, PassNumber)
        strOptions &= FF2TheoraOptions_Subs(j)
        ' --output and the target path are written before the source argument, which must come
        ' last.
        strOptions &= " --no-skeleton --frontend" & _
                      " --output " & strTarget
        If j.InputFile.Extension = ".avs" Then
            strOptions &= " -"
        Else
            ' A non-Avisynth input is read from j.SourceFile, not from j.InputFile.
            strOptions &= strSource
        End If
        Return strOptions
    End Function

    Public Function FF2TheoraOptions_Audio(ByRef j As Job) As String
        Dim strOptions As String = ""
        ' Only "disable" and "libvorbis" produce options. Any other audio codec name returns an
        ' empty string.
        Select Case SelectedAudioCodec
            Case "disable" : strOptions &= " --noaudio"
            Case "libvorbis"
                If Not j.UseAVS AndAlso j.SourceFile.Audio.Count > 1 AndAlso _
                   j.SelectedAudioStream IsNot Nothing Then
                    ' --audiostream takes the container StreamIndex. It is written only without
                    ' Avisynth and when the source has two or more audio streams.
                    strOptions &= " --audiostream " & j.SelectedAudioStream.StreamIndex.ToString
                End If

                strOptions &= frmLibvorbis.FF2TheoraOptions

                ' Audio filter options from frmAF are added after the Vorbis settings.
                strOptions &= frmAF.FF2TheoraOptions(j)
        End Select
        Return strOptions
    End Function
    Public Function FF2TheoraOptions_Video(ByRef j As Job, ByVal PassNumber As Integer) As String
        Dim strOptions As String = ""
        Select Case SelectedVideoCodec
            ' Only "disable" and "libtheora" produce options. Other codec names return an empty
            ' string.
            Case "disable" : strOptions &= " --novideo"
            Case "libtheora"
                If Not j.UseAVS AndAlso j.SourceFile.Video.Count > 1 AndAlso _
                   j.SelectedVideoStream IsNot Nothing Then
                    ' --videostream follows the same rule as the audio stream: no Avisynth, two or
                    ' more video streams, and a stream selected.
                    strOptions &= " --videostream " & j.SelectedVideoStream.StreamIndex.ToString
                End If

                strOptions &= frmTheora.getFF2TheoraOptions(j, PassNumber)

                strOptions += frmVF.FF2TheoraOptions(j)
        End Select
        Return strOptions
    End Function
    Public Function FF2TheoraOptions_Subs(ByRef j As Job) As String
        Dim strOptions As String = ""
        ' Subtitles are embedded only when an SRT file is set and the keep-subtitles box is
        ' checked and enabled.
        If j.SubtitleFileSRT IsNot Nothing AndAlso _
           (chkKeepSubs.Checked And chkKeepSubs.Enabled) Then

            strOptions &= frmSubEmbed.getEmbeddingOptions(j)
        End If
        Return strOptions
    End Function

    Public Function FF2TheoraOptions_Source(ByRef j As Job) As String
        Dim strOptions As String = ""
        ' Partial encoding
        If j.PartialEncoding AndAlso Math.Abs(j.SourceFile.General.DurationMillis - j.InputFile.General.DurationMillis) < 1000 Then
            ' Times are added only when the source and input durations differ by less than 1000
            ' ms, meaning the input is not already cut. With 600000 ms against 599500 ms the times
            ' are written, but with 600000 against 60000 they are not. Unlike MEncoder's -endpos,
            ' --endtime is an absolute time: EndPoint 150000 gives 150.
            strOptions &= " --starttime " & TimeSpan.FromMilliseconds(j.StartPoint).TotalSeconds.ToString
            strOptions &= " --endtime " & TimeSpan.FromMilliseconds(j.EndPoint).TotalSeconds.ToString
        End If
        Return strOptions
    End Function

    ''' <summary>
    ''' Returns options for ffmpeg2theora to encode the VideoStream
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    ''' <param name="TargetFile">The encoding target</param>
    Public Function FF2TheoraOptions_EncodeVideo(ByRef j As Job, ByVal TargetFile As MediaFile, ByVal PassNumber As Integer) As String
        Dim strOptions As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        Dim strTarget As String = " """ & TargetFile.FullPath & """"
        Dim needPipe As Boolean = False

        ' A pipe is used when the job involves Avisynth. FFmpeg then sends unfiltered raw video in
        ' an AVI.
        needPipe = j.IsAVS Or j.UseAVS

        If needPipe Then
            strOptions &= FFmpegOptions_Decode_Video_to_Pipe(j, "avi", False)
            strOptions &= " |"
        End If

        strOptions &= """" & FF2TheoraEnc.ExePath & """"
        strOptions &= FF2TheoraOptions_Source(j)
        strOptions &= " --noaudio"
        strOptions &= FF2TheoraOptions_Video(j, PassNumber)
        strOptions &= " --nosubtitles"
        strOptions &= " --frontend --no-skeleton" & _
                      " --output " & strTarget

        ' With a pipe, "-" tells ffmpeg2theora to read standard input. Otherwise the input path
        ' goes last.
        If needPipe Then strOptions &= " - " Else strOptions &= strSource

        Return strOptions
    End Function

    ''' <summary>
    ''' Returns options for ffmpeg2theora to encode the AudioStream.
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    ''' <param name="TargetFile">The encoding target</param>
    Public Function FF2TheoraOptions_EncodeAudio(ByRef j As Job, ByVal TargetFile As MediaFile) As String
        Dim strOptions As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        Dim strTarget As String = " """ & TargetFile.FullPath & """"
        Dim needPipe As Boolean = False

        ' As with video, Avisynth jobs are decoded to a pipe first, here by
        ' FFmpegOptions_Decode_Audio_to_Pipe.
        needPipe = j.IsAVS Or j.UseAVS

        If needPipe Then
            strOptions &= FFmpegOptions_Decode_Audio_to_Pipe(j, False)
            strOptions &= " |"
        End If

        strOptions &= """" & FF2TheoraEnc.ExePath & """"
        strOptions &= FF2TheoraOptions_Source(j)
        strOptions &= " --novideo"
        strOptions &= FF2TheoraOptions_Audio(j)
        strOptions &= " --nosubtitles"
        strOptions &= " --frontend --no-skeleton" & _
                      " --output" & strTarget

        ' The trailing source argument is "-" for the pipe or the input path, as in the video
        ' variant.
        If needPipe Then strOptions &= " - " Else strOptions &= strSource

        Return strOptions
    End Function
#End Region

#Region " Batch Encoding: x264"
    ''' <summary>
    ''' Returns a commandline for x264 to encode the VideoStream
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    ''' <param name="TargetFile">The encoding target</param>
    Public Function X264Options(ByRef j As Job, ByRef TargetFile As MediaFile, ByVal PassNumber As Integer) As String
        Dim strOptions As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        Dim strTarget As String = " """ & TargetFile.FullPath & """"
        Dim needPipe As Boolean = True

        If needPipe Then
            ' Video filters are applied inside FFmpeg before the raw frames reach x264, so
            ' frmVF.X264Options is added only without a pipe.
            strOptions &= FFmpegOptions_Decode_Video_to_Pipe(j, "raw", True)
            ' "2>nul" discards FFmpeg's stderr, so only the encoder's messages reach the task
            ' output.
            strOptions &= " 2>nul"
            strOptions &= " |"
        End If

        strOptions &= """" & X264Enc.ExePath & """" & " "
        strOptions &= frmLibx264.X264Options(j, PassNumber)
        If Not needPipe Then strOptions &= frmVF.X264Options(j)
        strOptions &= " --output" & strTarget
        ' With a pipe, "-" makes x264 read the raw frames from standard input.
        If needPipe Then strOptions &= " -" Else strOptions &= strSource

        If needPipe Then
            ' Raw frames carry no size, so the resolution comes from j.VideoWidth and
            ' j.VideoHeight. These must match the frames FFmpeg writes after filtering.
            strOptions &= " --input-res " & j.VideoWidth.ToString & "x" & j.VideoHeight.ToString
            Dim tmpFPS As String = If(frmVF.FPSUsed, frmVF.FrameRateAsString, If(j.ForcedInputFPS <> 0, j.ForcedInputFPS.ToString, j.InputFile.Video(0).FrameRate.ToString))
            ' The rate string is matched by substring, so e.g. "23.976" becomes the exact fraction
            ' 24000/1001. Other rates are passed as printed. The rate is the video filter's, else the
            ' forced input rate, else the first video stream's, not the selected one's.
            If tmpFPS.Contains("23.9") Then
                strOptions &= " --fps 24000/1001"
            ElseIf tmpFPS.Contains("29.9") Then
                strOptions &= " --fps 30000/1001"
            ElseIf tmpFPS.Contains("59.9") Then
                strOptions &= " --fps 60000/1001"
            Else
                strOptions &= " --fps " & tmpFPS
            End If
            ' The aspect-ratio options from frmVF.X264SAR are added only in the pipe case,
            ' together with the size and rate.
            strOptions &= frmVF.X264SAR(j)
        End If


        Return strOptions
    End Function
#End Region

#Region " Batch Encoding: vpxenc"
    ''' <summary>
    ''' Returns a commandline for vpxenc to encode the VideoStream
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    ''' <param name="TargetFile">The encoding target</param>
    Public Function VPXEncOptions(ByRef j As Job, ByRef TargetFile As MediaFile, ByVal PassNumber As Integer) As String
        Dim strOptions As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        Dim strTarget As String = " """ & TargetFile.FullPath & """"
        Dim needPipe As Boolean = True

        If needPipe Then
            ' As with x264, filtered raw frames are decoded by FFmpeg into a pipe.
            strOptions &= FFmpegOptions_Decode_Video_to_Pipe(j, "raw", True)
            strOptions &= " |"
        End If

        strOptions &= """" & VpxEncoder.ExePath & """" & " "
        strOptions &= frmLibVpx.VPXEncOptions(j, PassNumber)
        ' Width and height come from the input's first video stream, not from j.VideoWidth and
        ' j.VideoHeight as in X264Options.
        strOptions &= " --width=" & j.InputFile.Video(0).Width.ToString
        strOptions &= " --height=" & j.InputFile.Video(0).Height.ToString
        strOptions &= " -o " & strTarget
        strOptions &= strSource
        ' "2>nul" here discards the stderr of vpxenc, the last command in the pipe.
        strOptions &= " 2>nul"

        Return strOptions
    End Function
#End Region

#Region " Batch Encoding: xvid_encraw"
    ''' <summary>
    ''' Returns options for XviD-encraw to encode the Input to the Output
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    Public Function getXvidEncRawOptions(ByRef j As Job, ByVal PassNumber As Integer) As String
        Dim strOptions As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        Dim strTarget As String = " """ & j.TargetFile.FullPath & """"

        ' xvid_encraw always writes to the job's TargetFile. Pass handling is left to
        ' frmLibxvid.XvidEncRawOptions.
        strOptions &= """" & XvidEnc.ExePath & """"
        strOptions &= frmLibxvid.XvidEncRawOptions(j, PassNumber)
        strOptions &= " -i" & strSource
        strOptions &= " -type 2"
        strOptions &= " -o" & strTarget
        Return strOptions
    End Function
#End Region

#Region " Batch Encoding: AVS2AVI"
    ''' <summary>
    ''' Returns a commandline for Avs2Avi to convert a Avisynth script to an AVI VideoStream or Audio
    ''' </summary>
    ''' <param name="j">The encoding Job</param>
    ''' <param name="TargetFile">The encoding target</param>
    Public Function AVS2AVIOptions(ByRef j As Job, ByVal TargetFile As MediaFile) As String
        Dim strOptions As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        Dim strTarget As String = " """ & TargetFile.FullPath & """"

        ' Source and target are passed as the first two arguments, and -w -f plus the settings
        ' from frmVFW follow them.
        strOptions &= """" & Avs2AviEnc.ExePath & """"
        strOptions &= strSource
        strOptions &= strTarget
        strOptions &= " -w -f"
        strOptions &= frmVFW.AVS2AVIOptions()

        Return strOptions.Trim
    End Function
#End Region

#Region " Batch Encoding: LAME & FAAC"

    Public Sub LAME_AddTasks(ByRef j As Job, ByVal TargetFile As MediaFile)
        Dim strOptions As String = ""
        Dim decoderName As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        Dim strTarget As String = " """ & TargetFile.FullPath & """"

        If j.InputFile.Extension = ".avs" And Not frmAF.IsNeroSinkUsed(j) Then
            ' A .avs input is decoded by wavi unless frmAF reports the Nero sink in use. Every
            ' other case uses FFmpeg. decoderName becomes the task's name.
            strOptions &= Wavi_Decode_Audio_to_Pipe(j, False)
            strOptions &= " |"
            decoderName = "wavi"
        Else
            strOptions &= FFmpegOptions_Decode_Audio_to_Pipe(j, False)
            strOptions &= " |"
            decoderName = "ffmpeg"
        End If

        strOptions &= """" & LameEnc.ExePath & """"
        strOptions &= " --nohist --brief"
        strOptions &= frmLibmp3lame.LAMEOptions
        ' "-" makes LAME read the decoded audio from standard input, and the target path follows
        ' it.
        strOptions &= " -"
        strOptions &= strTarget

        j.TaskList.Add(New Task(decoderName, strOptions, True, _
                               "[Audio] "))
    End Sub
    Public Sub LAME_DumpAudio(ByVal j As Job, ByVal targetFile As String, ByVal streamIndex As Integer)
        Dim strOptions As String = ""

        Dim strSource As String = " """ & j.SourceFile.FullPath & """"
        Dim strTarget As String = " """ & targetFile & """"

        ' The stream is taken from j.SourceFile by its stream index and piped to LAME, which
        ' encodes with fixed VBR quality -V 3 instead of the form's settings.
        strOptions &= FFmpegOptions_DumpAudioStream_to_Pipe(j, streamIndex, False)
        strOptions &= " |"
        strOptions &= """" & LameEnc.ExePath & """"
        strOptions &= " --nohist --brief"
        strOptions &= " -V 3"
        strOptions &= " -"
        strOptions &= strTarget

        ' The task is named "ffmpeg" because FFmpeg is the first command in the pipe.
        j.TaskList.Add(New Task("ffmpeg", strOptions, True, _
                                "Saving '" & FormatFileName(targetFile, False, False, True, 30, True) & "'"))
    End Sub

    Public Sub FAAC_AddTasks(ByRef j As Job, ByVal TargetFile As MediaFile)
        Dim strOptions As String = ""
        Dim decoderName As String = ""
        Dim strSource As String = " """ & j.InputFile.FullPath & """"
        Dim strTarget As String = " """ & TargetFile.FullPath & """"

        If j.InputFile.Extension = ".avs" And Not frmAF.IsNeroSinkUsed(j) Then
            ' The decoder is chosen by the same rule as in LAME_AddTasks: wavi for .avs without
            ' the Nero sink, otherwise FFmpeg.
            strOptions &= Wavi_Decode_Audio_to_Pipe(j, False)
            strOptions &= " |"
            decoderName = "wavi"
        Else
            strOptions &= FFmpegOptions_Decode_Audio_to_Pipe(j, False)
            strOptions &= " |"
            decoderName = "ffmpeg"
        End If

        strOptions &= """" & FaacEnc.ExePath & """"
        strOptions &= frmLibfaac.FAACOptions
        ' The target is given with -o, and the trailing "-" makes FAAC read from standard input.
        strOptions &= " -o" & strTarget
        strOptions &= " -"

        j.TaskList.Add(New Task(decoderName, strOptions, True, _
                                "[Audio] "))
    End Sub
#End Region

End Class
