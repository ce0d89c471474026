' Turns the form's current format, codec, encoder and two-pass choices into an ordered queue of
' external tool tasks for one job, and also manages the file list. AutomaticOptions_AddTasks first
' tries shortcuts that produce the target file directly: a plain mkvmerge remux, one tool handling
' both streams, or a single audio-only or video-only encoder. Each shortcut exits early. When none
' applies, it queues a separate audio encode and a separate video encode into intermediate files
' in the job's project folder, then a mux step chosen by the output format. Task order in
' j.TaskList is the run order: decoding before encoding, pass 1 before pass 2, and streams before
' the mux.
Imports System.IO
Imports FFCoder.modMain
Imports FFCoder.modMediaInfo
Imports FFCoder.modClasses
Imports FFCoder.MuxingOptions
Imports FFCoder.EncodingOptions
Imports FFCoder.EncodingForms


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

#Region " Files "

    ''' <summary>
    ''' Builds the task list only by appending to j.TaskList and setting j.TargetAudioFile or
    ''' j.TargetVideoFile. It reads shared form state (SelectedEncoder, TargetSizeEnabled,
    ''' SelectedFileFormat, the selected codecs, AudioEncoder, VideoEncoder, IsTwoPass), so that
    ''' state must be set before calling. Every branch that produces a finished file ends with Exit
    ''' Sub, so nothing after it runs.
    ''' </summary>
    Public Sub AutomaticOptions_AddTasks(ByRef j As Job)
        Dim msgText As String = ""

        ' With the "auto" encoder and a target size both on, every shortcut is skipped. The job
        ' then always takes the separate audio/video encode plus mux path further down.
        If Not (SelectedEncoder.Name = "auto" And Me.TargetSizeEnabled) Then
            If j.OutputContainsAudio And j.OutputContainsVideo Then
                ' Copying both streams into mkv needs no re-encode, so mkvmerge remuxes the source
                ' on its own. It does this only when the source extension is in the list below.
                ' Any other extension falls through to the encoder-pair checks.
                If SelectedAudioCodec = "copy" And SelectedVideoCodec = "copy" AndAlso SelectedFileFormat = "mkv" Then
                    'mkvmerge
                    Select Case j.SourceFile.Extension
                        Case ".ac3", ".aac", ".m4a", ".m4v", ".mp4", ".mov", ".264", ".avc", ".h264", ".x264", ".avi", ".drc", ".dts", ".flac", ".ogg", _
                            ".ivf", ".mp2", ".mp3", ".mpg", ".mpeg", ".m2v", ".evo", ".evob", ".vob", ".m1v", ".m2v", ".mkv", ".webm", ".ogg", ".ogm", _
                            ".ra", ".ram", ".rm", ".rmvb", ".rv", ".wav", ".wv"

                            ' The mux task is the job's only task here, so the method returns at
                            ' once.
                            MKVMergeOpts_Mux(j, False)
                            Exit Sub
                    End Select
                End If

                ' When audio and video use the same tool, that one tool writes the final file.
                ' Two-pass mode queues the same command twice, built with pass 1 and then pass 2,
                ' labelled so the progress text tells the passes apart. Mixed encoders, such as
                ' ffmpeg audio with mencoder video, match none of these cases and drop to the
                ' generic path.
                If AudioEncoder.Name = "ffmpeg2theora" And VideoEncoder.Name = "ffmpeg2theora" Then
                    If IsTwoPass() Then
                        j.TaskList.Add(New Task("ffmpeg2theora", FF2TheoraOptions(j, 1), True, "[Pass-1/2] "))
                        j.TaskList.Add(New Task("ffmpeg2theora", FF2TheoraOptions(j, 2), True, "[Pass-2/2] "))
                    Else
                        j.TaskList.Add(New Task("ffmpeg2theora", FF2TheoraOptions(j, 1), True, ""))
                    End If
                    Exit Sub
                ElseIf AudioEncoder.Name = "ffmpeg" And VideoEncoder.Name = "ffmpeg" Then
                    If IsTwoPass() Then
                        j.TaskList.Add(New Task("ffmpeg", FFmpegOptions(j, 1), True, "[Pass-1/2] "))
                        j.TaskList.Add(New Task("ffmpeg", FFmpegOptions(j, 2), True, "[Pass-2/2] "))
                    Else
                        j.TaskList.Add(New Task("ffmpeg", FFmpegOptions(j, 1), True, ""))
                    End If
                    Exit Sub
                ElseIf AudioEncoder.Name = "mencoder" And VideoEncoder.Name = "mencoder" Then
                    If IsTwoPass() Then
                        ' Here MEncOptions receives Nothing as its file argument, whereas the
                        ' video-only and intermediate branches pass an explicit target file.
                        j.TaskList.Add(New Task("mencoder", MEncOptions(j, Nothing, 1), True, "[Pass-1/2] "))
                        j.TaskList.Add(New Task("mencoder", MEncOptions(j, Nothing, 2), True, "[Pass-2/2] "))
                    Else
                        j.TaskList.Add(New Task("mencoder", MEncOptions(j, Nothing, 1), True, ""))
                    End If
                    Exit Sub
                End If
            ElseIf j.OutputContainsAudio And Not j.OutputContainsVideo Then
                msgText = ""

                Select Case SelectedFileFormat
                    Case "mp3" 'LAME
                        LAME_AddTasks(j, j.TargetFile)
                        Exit Sub
                    Case "aac", "mp4", "m4a", "mp4a" 'NeroAAC
                        NeroAAC_AddTasks(j, j.TargetFile)
                        Exit Sub
                    Case "ogg", "oga", "ogv" 'OggEnc
                        OggEnc_AddTasks(j, j.TargetFile)
                        Exit Sub
                    Case "wv" 'WavPack
                        WavPack_AddTasks(j, j.TargetFile)
                        Exit Sub
                        '*******************************************************************************************************************************************
                    Case "flac" 'FLAC
                        ' FLAC, APE and TTA are each fed a WAV source. For other input, ffmpeg
                        ' first decodes to temp.wav in the project folder, and that task is queued
                        ' ahead of the encoding task so it runs first.
                        If Not j.IsWAV Then
                            Dim targetFile As New MediaFile(Path.Combine(j.ProjectFolder, "temp.wav"), False)
                            j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeWAV(j, targetFile), True, "[Decoding] "))
                        End If
                        j.TaskList.Add(New Task("flac", FLACOptions(j, j.TargetFile), True, "[Encoding] "))
                        Exit Sub
                    Case "mpc"    'Musepack
                        j.TaskList.Add(New Task("mpc", MusePackOptions(j, j.TargetFile), True, ""))
                        Exit Sub
                    Case "ape"    'Monkey's Audio
                        If Not j.IsWAV Then
                            Dim targetFile As New MediaFile(Path.Combine(j.ProjectFolder, "temp.wav"), False)
                            j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeWAV(j, targetFile), True, "[Decoding] "))
                        End If
                        j.TaskList.Add(New Task("ape", APEOptions(j, j.TargetFile), True, "[Encoding] "))
                        Exit Sub
                    Case "ofr"    'Optimifrog
                        j.TaskList.Add(New Task("ofr", OFROptions(j, j.TargetFile), True, ""))
                        Exit Sub
                    Case "tta"   'True Audio
                        If Not j.IsWAV Then
                            Dim targetFile As New MediaFile(Path.Combine(j.ProjectFolder, "temp.wav"), False)
                            j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeWAV(j, targetFile), True, "[Decoding] "))
                        End If
                        j.TaskList.Add(New Task("tta", TTAOptions(j, j.TargetFile), True, "[Encoding] "))
                        Exit Sub
                    Case "speex"    'Speex
                        j.TaskList.Add(New Task("speex", SpeexOptions(j, j.TargetFile), True, ""))
                        Exit Sub
                    ' These containers are all written by ffmpeg's own audio encoding in a single
                    ' task.
                    Case "ac3", "adts", "aiff", "amr", "au", "mmf", "mp2", "rtp", "voc", "wav", "wma" 'FFmpeg
                        j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeAudio(j, j.TargetFile), True, ""))
                        Exit Sub
                End Select
            ElseIf j.OutputContainsVideo And Not j.OutputContainsAudio Then
                msgText = ""

                Select Case SelectedVideoCodec
                    Case "libx264" 'x264
                        Select Case SelectedFileFormat
                            Case "mkv", "mp4"
                                If IsTwoPass() Then
                                    j.TaskList.Add(New Task("x264", X264Options(j, j.TargetFile, 1), True, "[Pass-1/2] "))
                                    j.TaskList.Add(New Task("x264", X264Options(j, j.TargetFile, 2), True, "[Pass-2/2] "))
                                Else
                                    j.TaskList.Add(New Task("x264", X264Options(j, j.TargetFile, 1), True, ""))
                                End If
                                Exit Sub
                        End Select
                    Case "libxvid" 'Xvid
                        Select Case SelectedFileFormat
                            Case "avi" 'MEncoder+Xvid
                                If IsTwoPass() Then
                                    j.TaskList.Add(New Task("mencoder", MEncOptions(j, j.TargetFile, 1), True, "[Pass-1/2] "))
                                    j.TaskList.Add(New Task("mencoder", MEncOptions(j, j.TargetFile, 2), True, "[Pass-2/2] "))
                                Else
                                    j.TaskList.Add(New Task("mencoder", MEncOptions(j, j.TargetFile, 1), True, ""))
                                End If
                                Exit Sub
                        End Select
                    Case "vfw"
                        Select Case SelectedFileFormat
                            Case "avi"
                                j.TaskList.Add(New Task("avs2avi", AVS2AVIOptions(j, j.TargetFile), True, ""))
                                Exit Sub
                        End Select
                    Case "libtheora" 'Theora
                        Select Case SelectedFileFormat
                            Case "ogg", "oga", "ogv"
                                If IsTwoPass() Then
                                    j.TaskList.Add(New Task("ffmpeg2theora", FF2TheoraOptions(j, 1), True, "[Pass-1/2] "))
                                    j.TaskList.Add(New Task("ffmpeg2theora", FF2TheoraOptions(j, 2), True, "[Pass-2/2] "))
                                Else
                                    j.TaskList.Add(New Task("ffmpeg2theora", FF2TheoraOptions(j, 1), True, ""))
                                End If
                                Exit Sub
                        End Select
                    ' Any codec not named above is encoded by ffmpeg directly into the target,
                    ' whatever the format.
                    Case Else ' FFmpeg
                        If IsTwoPass() Then
                            j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeVideo(j, j.TargetFile, 1), True, "[Pass-1/2] "))
                            j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeVideo(j, j.TargetFile, 2), True, "[Pass-2/2] "))
                        Else
                            j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeVideo(j, j.TargetFile, 1), True, ""))
                        End If
                        Exit Sub
                End Select
            End If
        End If

        ' Generic path: audio is encoded into an intermediate file in the project folder, named by
        ' codec (libmp3lame gives audio.mp3). It is kept in j.TargetAudioFile so the mux step can
        ' pick it up. Audio here is selected by SelectedAudioCodec, while the video part below is
        ' selected by VideoEncoder.Name.
        If j.OutputContainsAudio Then
            Select Case SelectedAudioCodec
                'audio part
                Case "libmp3lame" 'LAME
                    j.TargetAudioFile = New MediaFile(Path.Combine(j.ProjectFolder, "audio.mp3"), False)
                    LAME_AddTasks(j, j.TargetAudioFile)
                Case "nero_aac"   'NeroAAC
                    j.TargetAudioFile = New MediaFile(Path.Combine(j.ProjectFolder, "audio.mp4"), False)
                    NeroAAC_AddTasks(j, j.TargetAudioFile)
                Case "libvorbis"  'OggEnc
                    j.TargetAudioFile = New MediaFile(Path.Combine(j.ProjectFolder, "audio.ogg"), False)
                    OggEnc_AddTasks(j, j.TargetAudioFile)
                Case "wv"  'WavPack
                    j.TargetAudioFile = New MediaFile(Path.Combine(j.ProjectFolder, "audio.wv"), False)
                    WavPack_AddTasks(j, j.TargetAudioFile)
                    '*******************************************************************************************************************************************
                Case "flac"  'FLAC
                    ' TargetAudioFile is set before the optional decode task, and the encoder
                    ' writes to it. temp.wav is only the decoded input, labelled [Audio][Decoding]
                    ' so it is told apart from the video tasks.
                    j.TargetAudioFile = New MediaFile(Path.Combine(j.ProjectFolder, "audio.flac"), False)
                    If Not j.IsWAV Then
                        Dim targetFile As New MediaFile(Path.Combine(j.ProjectFolder, "temp.wav"), False)
                        j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeWAV(j, targetFile), True, "[Audio][Decoding] "))
                    End If
                    j.TaskList.Add(New Task("flac", FLACOptions(j, j.TargetAudioFile), True, "[Audio][Encoding] "))
                Case "mpc"  'MusePack
                    j.TargetAudioFile = New MediaFile(Path.Combine(j.ProjectFolder, "audio.mpc"), False)
                    j.TaskList.Add(New Task("mpc", MusePackOptions(j, j.TargetAudioFile), True, ""))
                Case "ape"  'Monkey's Audio
                    j.TargetAudioFile = New MediaFile(Path.Combine(j.ProjectFolder, "audio.ape"), False)
                    If Not j.IsWAV Then
                        Dim targetFile As New MediaFile(Path.Combine(j.ProjectFolder, "temp.wav"), False)
                        j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeWAV(j, targetFile), True, "[Audio][Decoding] "))
                    End If
                    j.TaskList.Add(New Task("ape", APEOptions(j, j.TargetAudioFile), True, "[Audio][Encoding] "))
                Case "ofr"  'Optimifrog
                    j.TargetAudioFile = New MediaFile(Path.Combine(j.ProjectFolder, "audio.ofr"), False)
                    j.TaskList.Add(New Task("ofr", OFROptions(j, j.TargetAudioFile), True, ""))
                Case "tta"  'True Audio
                    j.TargetAudioFile = New MediaFile(Path.Combine(j.ProjectFolder, "audio.tta"), False)
                    If Not j.IsWAV Then
                        Dim targetFile As New MediaFile(Path.Combine(j.ProjectFolder, "temp.wav"), False)
                        j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeWAV(j, targetFile), True, "[Audio][Decoding] "))
                    End If
                    j.TaskList.Add(New Task("tta", TTAOptions(j, j.TargetAudioFile), True, "[Audio][Encoding] "))
                Case "speex"  'Speex
                    j.TargetAudioFile = New MediaFile(Path.Combine(j.ProjectFolder, "audio.spx"), False)
                    j.TaskList.Add(New Task("speex", SpeexOptions(j, j.TargetAudioFile), True, ""))
                ' Any other audio codec goes through ffmpeg into an .mka intermediate, which can
                ' hold whatever codec ffmpeg produced.
                Case Else  'FFmpeg
                    j.TargetAudioFile = New MediaFile(Path.Combine(j.ProjectFolder, "audio.mka"), False)
                    j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeAudio(j, j.TargetAudioFile), True, "[Audio] "))
            End Select
        End If

        ' Video tasks are queued after all audio tasks, so audio encoding runs first. The
        ' intermediate's extension follows the tool (x264 gives video.mp4, mencoder and avs2avi
        ' give video.avi).
        If j.OutputContainsVideo Then
            Select Case VideoEncoder.Name
                'video part
                Case "x264" 'x264
                    j.TargetVideoFile = New MediaFile(Path.Combine(j.ProjectFolder, "video.mp4"), False)
                    If IsTwoPass() Then
                        j.TaskList.Add(New Task("x264", X264Options(j, j.TargetVideoFile, 1), True, "[Video][Pass-1/2] "))
                        j.TaskList.Add(New Task("x264", X264Options(j, j.TargetVideoFile, 2), True, "[Video][Pass-2/2] "))
                    Else
                        j.TaskList.Add(New Task("x264", X264Options(j, j.TargetVideoFile, 1), True, "[Video] "))
                    End If
                Case "mencoder" 'MEncoder
                    j.TargetVideoFile = New MediaFile(Path.Combine(j.ProjectFolder, "video.avi"), False)
                    If IsTwoPass() Then
                        j.TaskList.Add(New Task("mencoder", MEncOptions(j, j.TargetVideoFile, 1), True, "[Video][Pass-1/2] "))
                        j.TaskList.Add(New Task("mencoder", MEncOptions(j, j.TargetVideoFile, 2), True, "[Video][Pass-2/2] "))
                    Else
                        j.TaskList.Add(New Task("mencoder", MEncOptions(j, j.TargetVideoFile, 1), True, "[Video] "))
                    End If
                Case "ffmpeg2theora" 'ffmpeg2theora
                    j.TargetVideoFile = New MediaFile(Path.Combine(j.ProjectFolder, "video.ogg"), False)
                    If IsTwoPass() Then
                        j.TaskList.Add(New Task("ffmpeg2theora", FF2TheoraOptions_EncodeVideo(j, j.TargetVideoFile, 1), True, "[Video][Pass-1/2] "))
                        j.TaskList.Add(New Task("ffmpeg2theora", FF2TheoraOptions_EncodeVideo(j, j.TargetVideoFile, 2), True, "[Video][Pass-2/2] "))
                    Else
                        j.TaskList.Add(New Task("ffmpeg2theora", FF2TheoraOptions_EncodeVideo(j, j.TargetVideoFile, 1), True, "[Video] "))
                    End If
                Case "avs2avi"
                    j.TargetVideoFile = New MediaFile(Path.Combine(j.ProjectFolder, "video.avi"), False)
                    j.TaskList.Add(New Task("avs2avi", AVS2AVIOptions(j, j.TargetVideoFile), True, "[Video] "))
                ' ffmpeg's intermediate container follows the final format. The mp4 family ("mp4",
                ' "3gp", "3g2") gets video.mp4 and everything else gets video.mkv. For example,
                ' SelectedFileFormat "avi" yields video.mkv, and FFmpegOptions_Mux then produces
                ' the avi.
                Case Else 'FFmpeg
                    Select Case SelectedFileFormat
                        Case "mp4", "3gp", "3g2"
                            j.TargetVideoFile = New MediaFile(Path.Combine(j.ProjectFolder, "video.mp4"), False)
                        Case Else
                            j.TargetVideoFile = New MediaFile(Path.Combine(j.ProjectFolder, "video.mkv"), False)
                    End Select
                    If IsTwoPass() Then
                        j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeVideo(j, j.TargetVideoFile, 1), True, "[Video][Pass-1/2] "))
                        j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeVideo(j, j.TargetVideoFile, 2), True, "[Video][Pass-2/2] "))
                    Else
                        j.TaskList.Add(New Task("ffmpeg", FFmpegOptions_EncodeVideo(j, j.TargetVideoFile, 1), True, "[Video] "))
                    End If
            End Select
        End If

        'muxing part
        Select Case SelectedFileFormat
            ' The mux is queued last, after every encode task, so it runs once the intermediate
            ' files exist. Matroska targets use mkvmerge, MP4-family targets use MP4Box, and any
            ' other format uses ffmpeg.
            Case "mkv", "mka"
                MKVMergeOpts_Mux(j, False)
            Case "mp4", "m4a", "mp4a", "3gp", "3g2"
                MP4BoxOpts_Mux(j)
            Case Else 'ffmpeg
                FFmpegOptions_Mux(j)
        End Select
    End Sub

    ''' <summary>
    ''' Removes the selected rows of lvFiles by index. Indices are removed from highest to lowest so
    ''' each RemoveAt leaves the pending lower indices pointing at the same items.
    ''' </summary>
    Public Sub removeSelectedFiles()
        Dim lstSelected As New List(Of Integer)
        Dim dr As Integer

        ' The selected indices are copied first because removing items changes SelectedIndices
        ' while it is being read.
        For Each i As Integer In lvFiles.SelectedIndices
            lstSelected.Add(i)
        Next

        'sort first
        lstSelected.Sort()

        'reversed so don't fuck up the items' id
        lstSelected.Reverse()

        ' Example: with rows 1 and 3 selected, removing 3 and then 1 deletes the right rows. Going
        ' in ascending order would remove row 1, then the row that shifted into index 3, which was
        ' originally row 4.
        For Each dr In lstSelected
            lvFiles.Items.RemoveAt(dr)
        Next
    End Sub

    Public Sub removeAllFiles()
        lvFiles.Items.Clear()
    End Sub

    ''' <summary>
    ''' Recursively collects every file under folder into listOfFiles, passing directoryRoot
    ''' unchanged to each FileToAdd. Subfolders are walked before the folder's own files, so files
    ''' in deeper folders are added earlier. A folder that does not exist adds nothing and raises no
    ''' error.
    ''' </summary>
    Public Sub GetFileList(ByRef listOfFiles As List(Of FileToAdd), ByVal folder As String, ByVal directoryRoot As String)
        If My.Computer.FileSystem.DirectoryExists(folder) = True Then
            For Each dr As String In My.Computer.FileSystem.GetDirectories(folder)
                ' Recursion descends depth-first, so the list is filled one subtree at a time.
                GetFileList(listOfFiles, dr, directoryRoot)
            Next
            For Each dr As String In My.Computer.FileSystem.GetFiles(folder)
                listOfFiles.Add(New FileToAdd(dr, directoryRoot, Nothing, Nothing))
            Next
        End If
    End Sub

#End Region

End Class
