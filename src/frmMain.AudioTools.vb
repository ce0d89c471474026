Imports System.IO
Imports FFCoder.modTasks
Imports FFCoder.modSplash
Imports FFCoder.modMain
Imports FFCoder.modMediaInfo
Imports FFCoder.modDGIndex
Imports FFCoder.modCommon
Imports FFCoder.modSeparatedStreams
Imports FFCoder.modINI
Imports FFCoder.modEnums
Imports FFCoder.modGUIControls
Imports FFCoder.modMeGUI
Imports FFCoder.modAvsFilters

Partial Public Class frmMain

    ''' <summary>
    ''' The decoder is wavi only for an .avs input with a filter count of zero; any other input,
    ''' including .avs with filters, is decoded by ffmpeg. And does not short-circuit, so
    ''' intFilterCount is called for every input.
    ''' </summary>
    Public Sub NeroAAC_AddTasks(ByRef j As Job, ByVal TargetFile As modMediaInfo.MediaFile)

        'input is avs script OR input file is not supported by neroaacenc => run pipe that decodes via wavi or ffmpeg to STDOUT, else direct usage of input file
        Dim strInputDecoder As String = ""
        Dim strInputDecoderUsed As String = ""

        'Build input and output file arguments
        Dim strSourceOpt As String = " """ & j.InputFile.FullPath & """"
        Dim strTargetOpt As String = " """ & TargetFile.FullPath & """"


        'query input filetype => create pipe with decoder and our quantized input file if necessary
        If j.InputFile.Extension = ".avs" And frmAF.intFilterCount(j) = 0 = True Then
            'use wavi to generate a wave pipe
            strInputDecoder &= Wavi_Decode_Audio_to_Pipe(j, False)
            strInputDecoder &= " |"
            strInputDecoderUsed = "wavi"
        Else
            'no avisynth, no frameserver, just use ffmpeg, avconv, avplay
            strInputDecoder &= FFmpegOptions_Decode_Audio_to_Pipe(j, False)
            strInputDecoder &= " |"
            strInputDecoderUsed = "ffmpeg"
        End If

        'create commandline 
        Dim strCmdLine As String = strInputDecoder
        strCmdLine &= """" & NeroAACEnc.ExePath & """"
        ' A piped WAV header cannot carry the true stream length, so the length field is ignored.
        strCmdLine &= " -ignorelength"
        strCmdLine &= frmNeroAAC.NeroAACOptions
        ' "-" makes the encoder read the decoded audio from the pipe on stdin.
        strCmdLine &= " -if -"
        strCmdLine &= " -of" & strTargetOpt
        ' The pipe and the 2>nul redirection only work if the task runs this line through a
        ' command shell.
        strCmdLine &= " 2>nul"

        'create task
        j.TaskList.Add(New modClasses.Task(strInputDecoderUsed, strCmdLine, True, "[Audio] "))
    End Sub

    ''' <summary>
    ''' Saves one audio stream of SourceFile, chosen by streamIndex, with a fixed quality instead of
    ''' the form's NeroAAC options.
    ''' </summary>
    Public Sub NeroAAC_DumpAudio(ByVal j As Job, ByVal targetFile As String, ByVal streamIndex As Integer)

        'Init vars
        Dim strCmdLine As String = ""

        'Build input and output file arguments
        Dim strSourceOpt As String = " """ & j.SourceFile.FullPath & """"
        ' targetFile is a plain path and is quoted directly.
        Dim strTargetOpt As String = " """ & targetFile & """"

        'use ffmpeg to dump audio and generate a pipe
        strCmdLine &= FFmpegOptions_DumpAudioStream_to_Pipe(j, streamIndex, False)
        strCmdLine &= " |"

        'use neroaacenc to encode incoming pipe
        strCmdLine &= """" & NeroAACEnc.ExePath & """"
        strCmdLine &= " -ignorelength"
        strCmdLine &= " -q 0.5"
        strCmdLine &= " -if -"
        strCmdLine &= " -of" & strTargetOpt
        strCmdLine &= " 2>nul"

        'create task
        j.TaskList.Add(New modClasses.Task("ffmpeg", strCmdLine, True, "Saving '" & FormatFileName(targetFile, False, False, True, 30, True) & "'"))

    End Sub

    Public Sub OggEnc_AddTasks(ByRef j As Job, ByVal TargetFile As modMediaInfo.MediaFile)

        'input is avs script OR input file is not supported by oggenc => run pipe that decodes via wavi or ffmpeg to STDOUT, else direct usage of input file
        Dim strInputDecoder As String = ""
        Dim strInputDecoderUsed As String = ""

        'Build input and output file arguments
        Dim strSourceOpt As String = " """ & j.InputFile.FullPath & """"
        Dim strTargetOpt As String = " """ & TargetFile.FullPath & """"


        'query input filetype => create pipe with decoder and our quantized input file if necessary
        If j.InputFile.Extension = ".avs" And frmAF.intFilterCount(j) = 0 = True Then
            'use wavi to generate a wave pipe
            strInputDecoder &= Wavi_Decode_Audio_to_Pipe(j, False)
            strInputDecoder &= " |"
            strInputDecoderUsed = "wavi"
        Else
            'no avisynth, no frameserver, just use ffmpeg, avconv, avplay
            strInputDecoder &= FFmpegOptions_Decode_Audio_to_Pipe(j, False)
            strInputDecoder &= " |"
            strInputDecoderUsed = "ffmpeg"
        End If

        'create commandline 
        Dim strCmdLine As String = strInputDecoder
        strCmdLine &= """" & OggEncoder.ExePath & """"
        ' Both decoders send a WAV header, from which oggenc takes the channels and the rate.
        If strInputDecoderUsed = "ffmpeg" Then strCmdLine &= " --quiet"
        strCmdLine &= frmLibvorbis.OggEncOptions
        strCmdLine &= " --output" & strTargetOpt
        ' "-" reads stdin and must follow --output, which takes the target as its value.
        strCmdLine &= " -"
        strCmdLine &= " 2>nul"

        'create task
        j.TaskList.Add(New modClasses.Task(strInputDecoderUsed, strCmdLine, True, "[Audio] "))
    End Sub

    Public Sub OggEnc_DumpAudio(ByVal j As Job, ByVal targetFile As String, ByVal streamIndex As Integer)

        'Init vars
        Dim strCmdLine As String = ""

        'Build input and output file arguments
        Dim strSourceOpt As String = " """ & j.SourceFile.FullPath & """"
        Dim strTargetOpt As String = " """ & targetFile & """"

        'use ffmpeg to dump audio and generate a pipe
        strCmdLine &= FFmpegOptions_DumpAudioStream_to_Pipe(j, streamIndex, False)
        strCmdLine &= " |"

        'use oggenc to encode incoming pipe
        strCmdLine &= """" & OggEncoder.ExePath & """"
        ' The dump pipe sends a WAV header, from which oggenc takes the channels and the rate.
        strCmdLine &= " --quiet"
        ' Fixed quality, independent of frmLibvorbis settings.
        strCmdLine &= " --quality 5.0"
        strCmdLine &= " --output" & strTargetOpt
        strCmdLine &= " -"
        strCmdLine &= " 2>nul"

        'create task
        j.TaskList.Add(New modClasses.Task("ffmpeg", strCmdLine, True, "Saving '" & FormatFileName(targetFile, False, False, True, 30, True) & "'"))

    End Sub

    Public Sub WavPack_AddTasks(ByRef j As Job, ByVal TargetFile As modMediaInfo.MediaFile)

        'input is avs script OR input file is not supported by wavpack => run pipe that decodes via wavi or ffmpeg to STDOUT, else direct usage of input file
        Dim strInputDecoder As String = ""
        Dim strInputDecoderUsed As String = ""

        'Build input and output file arguments
        Dim strSourceOpt As String = " """ & j.InputFile.FullPath & """"
        Dim strTargetOpt As String = " """ & TargetFile.FullPath & """"


        'query input filetype => create pipe with decoder and our quantized input file if necessary
        If j.InputFile.Extension = ".avs" And frmAF.intFilterCount(j) = 0 = True Then
            'use wavi to generate a wave pipe
            strInputDecoder &= Wavi_Decode_Audio_to_Pipe(j, False)
            strInputDecoder &= " |"
            strInputDecoderUsed = "wavi"
        Else
            'no avisynth, no frameserver, just use ffmpeg, avconv, avplay
            strInputDecoder &= FFmpegOptions_Decode_Audio_to_Pipe(j, False)
            strInputDecoder &= " |"
            strInputDecoderUsed = "ffmpeg"
        End If

        'create commandline 
        Dim strCmdLine As String = strInputDecoder
        strCmdLine &= """" & WavPackEnc.ExePath & """"
        ' -y overwrites an existing target and -i ignores the piped header's length field.
        strCmdLine &= " -y -i"
        strCmdLine &= frmWavPack.WavPackOptions
        ' Input "-" must come before the target, which is positional.
        strCmdLine &= " -"
        strCmdLine &= strTargetOpt
        strCmdLine &= " 2>nul"

        'create task
        j.TaskList.Add(New modClasses.Task(strInputDecoderUsed, strCmdLine, True, "[Audio] "))
    End Sub

    ''' <summary>
    ''' Returns the command line instead of adding a task, so the caller must add the task itself.
    ''' </summary>
    Public Function FLACOptions(ByRef j As Job, ByVal TargetFile As modMediaInfo.MediaFile) As String

        Dim strCmdLine As String = ""

        Dim strSourceOpt As String = ""
        Dim strTargetOpt As String = ""

        Dim ScriptFile As String = ""

        Dim WorkFile As String = ""

        ' A WAV source is read as it is; any other is read from the temp.wav in ProjectFolder
        ' that the decoding task writes.
        Dim DecodeAvs As Boolean = Not j.IsWAV
        WorkFile = IO.Path.Combine(j.ProjectFolder, "temp.wav")
        If DecodeAvs Then strSourceOpt = " """ & WorkFile & """" Else strSourceOpt = " """ & j.SourceFile.FullPath & """"
        strTargetOpt = " """ & TargetFile.FullPath & """"

        strCmdLine &= """" & FLACEnc.ExePath & """"
        strCmdLine &= frmFLAC.FLACOptions
        ' These options describe the input as 16-bit little-endian signed samples with the
        ' selected stream's layout, e.g. 2 channels at 48000 Hz gives --channels=2
        ' --sample-rate=48000.
        strCmdLine &= " --endian=little --sign=signed --bps=16"
        If j.SelectedAudioStream IsNot Nothing Then
            strCmdLine &= " --channels=" & j.SelectedAudioStream.Channels.ToString
            strCmdLine &= " --sample-rate=" & j.SelectedAudioStream.SamplingRate.ToString
        End If
        ' -f overwrites an existing target.
        strCmdLine &= " -f "
        strCmdLine &= " -o" & strTargetOpt
        strCmdLine &= strSourceOpt

        Return strCmdLine

    End Function

    ''' <summary>
    ''' The returned line already begins with the decoder pipe, and unlike the task subs it has no
    ''' 2&gt;nul.
    ''' </summary>
    Public Function MusePackOptions(ByRef j As Job, ByVal TargetFile As modMediaInfo.MediaFile) As String

        'input is avs script OR input file is not supported by mpcenc => run pipe that decodes via wavi or ffmpeg to STDOUT, else direct usage of input file
        Dim strInputDecoder As String = ""
        Dim strInputDecoderUsed As String = ""

        'Build input and output file arguments
        Dim strSourceOpt As String = " """ & j.InputFile.FullPath & """"
        Dim strTargetOpt As String = " """ & TargetFile.FullPath & """"


        'query input filetype => create pipe with decoder and our quantized input file if necessary
        If j.InputFile.Extension = ".avs" And frmAF.intFilterCount(j) = 0 = True Then
            'use wavi to generate a wave pipe
            strInputDecoder &= Wavi_Decode_Audio_to_Pipe(j, False)
            strInputDecoder &= " |"
            strInputDecoderUsed = "wavi"
        Else
            'no avisynth, no frameserver, just use ffmpeg, avconv, avplay
            strInputDecoder &= FFmpegOptions_Decode_Audio_to_Pipe(j, False)
            strInputDecoder &= " |"
            strInputDecoderUsed = "ffmpeg"
        End If

        'create commandline 
        Dim strCmdLine As String = strInputDecoder
        strCmdLine &= """" & MPCEnc.ExePath & """"
        strCmdLine &= " --overwrite"
        strCmdLine &= frmMusePack.MusePackOptions
        strCmdLine &= " -"
        strCmdLine &= strTargetOpt

        Return strCmdLine


    End Function

    ''' <summary>
    ''' The APE encoder takes source, then target, then its options.
    ''' </summary>
    Public Function APEOptions(ByRef j As Job, ByVal TargetFile As modMediaInfo.MediaFile) As String

        Dim strCmdLine As String = ""

        Dim strSourceOpt As String = ""
        Dim strTargetOpt As String = ""

        Dim ScriptFile As String = ""

        Dim WorkFile As String = ""

        Dim DecodeAvs As Boolean = Not j.IsWAV
        WorkFile = IO.Path.Combine(j.ProjectFolder, "temp.wav")
        If DecodeAvs Then strSourceOpt = " """ & WorkFile & """" Else strSourceOpt = " """ & j.SourceFile.FullPath & """"
        strTargetOpt = " """ & TargetFile.FullPath & """"

        strCmdLine &= """" & APEEnc.ExePath & """"
        strCmdLine &= strSourceOpt
        strCmdLine &= strTargetOpt
        strCmdLine &= frmAPE.APEOptions

        Return strCmdLine


    End Function

    Public Function TTAOptions(ByRef j As Job, ByVal TargetFile As modMediaInfo.MediaFile) As String

        Dim strCmdLine As String = ""

        Dim strSourceOpt As String = ""
        Dim strTargetOpt As String = ""

        Dim ScriptFile As String = ""

        Dim WorkFile As String = ""

        Dim DecodeAvs As Boolean = Not j.IsWAV
        WorkFile = IO.Path.Combine(j.ProjectFolder, "temp.wav")
        If DecodeAvs Then strSourceOpt = " """ & WorkFile & """" Else strSourceOpt = " """ & j.SourceFile.FullPath & """"
        strTargetOpt = " """ & TargetFile.FullPath & """"

        strCmdLine &= """" & TTAEnc.ExePath & """"
        ' -e selects encoding; the source comes before -o and the target.
        strCmdLine &= " -e "
        strCmdLine &= strSourceOpt
        strCmdLine &= " -o" & strTargetOpt


        Return strCmdLine


    End Function

    ''' <summary>
    ''' Shorten takes the WAV source, then the target. A WAV source is read as it is; any other
    ''' is read from the temp.wav that the decoding task writes.
    ''' </summary>
    Public Function ShortenOptions(ByRef j As Job, ByVal TargetFile As modMediaInfo.MediaFile) As String
        Dim WorkFile As String = IO.Path.Combine(j.ProjectFolder, "temp.wav")
        If j.IsWAV Then WorkFile = j.SourceFile.FullPath
        Return """" & ShortenEnc.ExePath & """ """ & WorkFile & """ """ & TargetFile.FullPath & """"
    End Function

    ''' <summary>
    ''' Returns the piped line for the caller to schedule.
    ''' </summary>
    Public Function SpeexOptions(ByRef j As Job, ByVal TargetFile As modMediaInfo.MediaFile) As String

        'input is avs script OR input file is not supported by speexenc => run pipe that decodes via wavi or ffmpeg to STDOUT, else direct usage of input file
        Dim strInputDecoder As String = ""
        Dim strInputDecoderUsed As String = ""

        'Build input and output file arguments
        Dim strSourceOpt As String = " """ & j.InputFile.FullPath & """"
        Dim strTargetOpt As String = " """ & TargetFile.FullPath & """"


        'query input filetype => create pipe with decoder and our quantized input file if necessary
        If j.InputFile.Extension = ".avs" And frmAF.intFilterCount(j) = 0 = True Then
            'use wavi to generate a wave pipe
            strInputDecoder &= Wavi_Decode_Audio_to_Pipe(j, False)
            strInputDecoder &= " |"
            strInputDecoderUsed = "speex"
        Else
            'no avisynth, no frameserver, just use ffmpeg, avconv, avplay
            strInputDecoder &= FFmpegOptions_Decode_Audio_to_Pipe(j, False)
            strInputDecoder &= " |"
            strInputDecoderUsed = "ffmpeg"
        End If

        'create commandline 
        Dim strCmdLine As String = strInputDecoder
        strCmdLine &= """" & SpeexEnc.ExePath & """"
        strCmdLine &= frmSpeex.SpeexOptions
        strCmdLine &= " -"
        strCmdLine &= strTargetOpt

        Return strCmdLine


    End Function

    Public Function OFROptions(ByRef j As Job, ByVal TargetFile As modMediaInfo.MediaFile) As String



        'input is avs script OR input file is not supported by optimfrog => run pipe that decodes via wavi or ffmpeg to STDOUT, else direct usage of input file
        Dim strInputDecoder As String = ""
        Dim strInputDecoderUsed As String = ""

        'Build input and output file arguments
        Dim strSourceOpt As String = " """ & j.InputFile.FullPath & """"
        Dim strTargetOpt As String = " """ & TargetFile.FullPath & """"


        'query input filetype => create pipe with decoder and our quantized input file if necessary
        If j.InputFile.Extension = ".avs" And frmAF.intFilterCount(j) = 0 = True Then
            'use wavi to generate a wave pipe
            strInputDecoder &= Wavi_Decode_Audio_to_Pipe(j, False)
            strInputDecoder &= " |"
            strInputDecoderUsed = "wavi"
        Else
            'no avisynth, no frameserver, just use ffmpeg, avconv, avplay
            strInputDecoder &= FFmpegOptions_Decode_Audio_to_Pipe(j, False)
            strInputDecoder &= " |"
            strInputDecoderUsed = "ffmpeg"
        End If

        'create commandline 
        Dim strCmdLine As String = strInputDecoder
        strCmdLine &= """" & OFREnc.ExePath & """"
        ' --encode --raw must precede the options, with input "-" before --output.
        strCmdLine &= " --encode --raw"
        strCmdLine &= frmOptimFROG.OptimFROGOptions
        strCmdLine &= " -"
        strCmdLine &= " --output" & strTargetOpt

        Return strCmdLine


    End Function

    ''' <summary>
    ''' With remuxOriginal the source file and any SRT file are muxed unchanged; otherwise the
    ''' encoded files are combined.
    ''' </summary>
    Public Sub MKVMergeOpts_Mux(ByRef j As Job, ByVal remuxOriginal As Boolean)

        'Init vars
        Dim strCmdLine As String = ""
        Dim strSourceOpt As String = ""
        ' The output switch goes before all inputs.
        Dim strTargetOpt As String = " -o """ & j.TargetFile.FullPath & """"

        If remuxOriginal = True Then
            '** Add audio/video
            strSourceOpt &= " """ & j.SourceFile.FullPath & """"

            '** Add all subtitles
            If j.SubtitleFileSRT <> "" Then strSourceOpt &= " """ & j.SubtitleFileSRT & """"
        Else
            'MKVmerge has a glitch and ignores --no-audio and --no-video when combining a large number of audio streams.
            'This can be fixed by remuxing to a temporary MKV first and then again with the temp file as source.

            'If we previously only encoded video or audio we have to extract the other stream from the original input file
            If modMain.SelectedAudioCodec = "copy" And modMain.SelectedVideoCodec = "copy" Then
                ' When both codecs are "copy" nothing was encoded, so the source file is muxed as
                ' is and the encoded-file branch is skipped.
                strSourceOpt &= " """ & j.SourceFile.FullPath & """"
            Else
                '** Add video
                If j.TargetVideoFile IsNot Nothing Then
                    ' mkvmerge applies options to the next input file only, so the compression
                    ' switch must be repeated before each file; -1 selects all tracks of that
                    ' file.
                    If frmOptions.chkMKVMergeNoCompression.Checked = True Then strSourceOpt &= " --compression -1:none"
                    ' --no-audio keeps only video from the encoded video file, so the audio comes
                    ' solely from TargetAudioFile.
                    strSourceOpt &= " --no-audio """ & j.TargetVideoFile.FullPath & """"
                End If

                '** Add audio
                If j.TargetAudioFile IsNot Nothing Then
                    If frmOptions.chkMKVMergeNoCompression.Checked = True Then strSourceOpt &= " --compression -1:none"
                    ' --no-video keeps only audio from the encoded audio file, so no second video
                    ' track is muxed.
                    strSourceOpt &= " --no-video """ & j.TargetAudioFile.FullPath & """"
                End If
            End If


            ' Subtitles are added only when the job says the output holds them, while the remux
            ' path only checks that SubtitleFileSRT is set.
            If j.OutputContainsSubtitles = True Then
                '** Add all subtitles
                If frmOptions.chkMKVMergeNoCompression.Checked = True Then strSourceOpt &= " --compression -1:none"
                strSourceOpt &= " """ & j.SubtitleFileSRT & """"
            End If
        End If


        'create commandline
        strCmdLine &= """" & MKVMergeEnc.ExePath & """"
        strCmdLine &= strTargetOpt
        strCmdLine &= strSourceOpt

        ' The label differs between a plain remux and a mux after encoding.
        If remuxOriginal = True Then
            j.TaskList.Add(New modClasses.Task("mkvmerge", strCmdLine, True, "Muxing..."))
        Else
            j.TaskList.Add(New modClasses.Task("mkvmerge", strCmdLine, True, "[Muxing] "))
        End If
    End Sub

    ''' <summary>
    ''' MP4Box gets only video and audio; subtitles are not passed.
    ''' </summary>
    Public Sub MP4BoxOpts_Mux(ByRef j As Job)

        'default to our own muxer mode, if MP4Box is not available
        If modMain.MP4BoxEnc.IsAvailable = False Then
            ' Without MP4Box, muxing falls back to ffmpeg and no mp4box task is added.
            FFmpegOptions_Mux(j)
            Exit Sub
        End If

        'Init vars
        Dim strCmdLine As String = ""
        Dim strSourceOpt As String = ""
        Dim strTargetOpt As String = " """ & j.TargetFile.FullPath & """"


        '** Add video
        If j.TargetVideoFile IsNot Nothing Then strSourceOpt &= " -add """ & j.TargetVideoFile.FullPath & """"

        '** Add audio
        If j.TargetAudioFile IsNot Nothing Then strSourceOpt &= " -add """ & j.TargetAudioFile.FullPath & """"

        'create commandline
        strCmdLine &= """" & MP4BoxEnc.ExePath & """"
        ' -new writes a fresh target instead of adding tracks to an existing file; the target
        ' comes last.
        strCmdLine &= " -new"
        strCmdLine &= strSourceOpt
        strCmdLine &= strTargetOpt

        'create task
        j.TaskList.Add(New modClasses.Task("mp4box", strCmdLine, True, "[Muxing] "))
    End Sub

End Class
