Imports System.Collections.Generic
Imports FFCoder.modClasses
Imports FFCoder.modMediaInfo
Imports System.Windows.Forms
Imports System.IO

Public Class Job
    'Central Data Objects
    Public SourceFile As MediaFile
    Public TargetFile As MediaFile
    Public RootFolder As String
    Public ParentListViewRef As ListViewItem
    Public JobName, OutputPathSuffix As String

    Public TargetAudioFile As MediaFile
    Public TargetVideoFile As MediaFile
    'Is it avs script or wav
    Public IsAVS, IsWAV As Boolean

    'Data for AVS Support
    Public UseAVS As Boolean
    Public AVSFile_Source As MediaFile
    Public AVSFile_Output As MediaFile

    'Job Identifiers And Assignments
    Public UID As String = ""

    Public ThumbImageKey As String

    'Optional Data
    Public SubtitleFiles As New List(Of String)
    Public SelectedSubFile As String
    Public SelectedSubStream As modMediaInfo.MediaInfo_Stream_Text
    Public SubtitleFileSRT As String

    Public AudioFiles As New List(Of MediaFile)
    Public SelectedAudioFile As MediaFile
    Public SelectedAudioStream As modMediaInfo.MediaInfo_Stream_Audio
    Public SelectedVideoStream As modMediaInfo.MediaInfo_Stream_Video
    Public Tags As _Tag
    Public Crop As _Crop
    Public selectedRegions As List(Of modClasses.TimeSegment)
    Public StartPoint, EndPoint As Long
    Public PartialEncoding, Rescale As Boolean
    Public VideoWidth, VideoHeight As Integer


    Public OutputContainsAudio, OutputContainsVideo, OutputContainsSubtitles As Boolean

    Public ForcedInputFPS As Double

    Public DoNotTranscode As Boolean

    'The job could have more than one stage
    'ie. intermediate file saving for audio normalizing
    'or avs piping for analysis etc
    Public TaskList As List(Of modClasses.Task)
    'Is the job assigned to an offline server
    Public Assigned As Boolean
    'Tells if job is done
    Public Done As Boolean
    'Should file be moved to a specific folder(only used when job is done)
    Public MoveToFolder As String
    'When the overall job consists of different runs like 2/3 pass etc, store the logfiles here
    'to be removed when the project is removed
    Public PassLogFiles As List(Of String)
    Public JobLog As String = ""
    'To determine where to store temp files etc.
    Public JobStatus As String = ""
    'Same as TempPath but retained in case later changed
    Public ProjectFolder As String
    'Used to keep a reference while assigning the job in MultiDistributed Processing
    Public Index As Integer
    Public TotalDuration As Integer = 0
    Public FrameCount As Integer = 0
    Public EncodingProgress As Integer
    Public StatusText As String
    Public Sub New()
        Me.InitJobID()
    End Sub
    ''' <summary>
    ''' The folder is created before the source is read. SourceFile is therefore still Nothing
    ''' inside CreateProjectFolder, and the folder is named by UID alone.
    ''' </summary>
    Public Sub New(ByVal theFile As String)
        Me.InitJobID()
        Me.InitSource(theFile)
    End Sub
    Public Sub InitJobID()
        UID = modMain.GenerateUID
        CreateProjectFolder()
    End Sub
    Public Sub InitJobID(ByVal jobID As String)
        Me.UID = jobID
        CreateProjectFolder()
    End Sub

    'Project needs a source file to begin the process
    Public Sub InitSource(ByVal theFile As String)

        ' Every collection below is replaced, so subtitles, audio files, tasks, pass logs and
        ' regions from an earlier source are discarded.
        SourceFile = New MediaFile(theFile, True)

        ' The big downer, need to initialize everything else here
        SubtitleFiles = New List(Of String)
        AudioFiles = New List(Of MediaFile)
        TaskList = New List(Of modClasses.Task)
        PassLogFiles = New List(Of String)
        selectedRegions = New List(Of modClasses.TimeSegment)
        'Scan for existing/probable srt file
        'there could be more than one could be found           
        Dim subexts() As String = {".srt"}
        Dim SubFile As String = ""
        ' Without media info the defaults below are skipped, and crop, stream selections, IsAVS
        ' and IsWAV keep their previous values.
        If SourceFile.InfoAvailable Then
            'scan for srt files
            For Each ext As String In subexts
                ' Only a file beside the source with the same title is considered, e.g.
                ' "movie.mkv" finds "movie.srt".
                SubFile = Path.Combine(SourceFile.ParentFolder, SourceFile.Title & ext)
                If My.Computer.FileSystem.FileExists(SubFile) Then
                    SubtitleFiles.Add(SubFile)
                    If ext = ".srt" Then Me.SubtitleFileSRT = SubFile
                End If
            Next
            'assign default values
            Crop.Left = 0
            Crop.Right = 0
            Crop.Top = 0
            Crop.Bottom = 0
            Me.PartialEncoding = False
            Me.StartPoint = 0
            ' StartPoint and EndPoint are in milliseconds and default to the whole file.
            Me.EndPoint = SourceFile.General.DurationMillis
            Me.ForcedInputFPS = 0
            ' Milliseconds to whole seconds. The Double result is rounded when assigned to
            ' Integer, with ties going to even, so 90500 gives 90 and 91500 gives 92.
            Me.TotalDuration = SourceFile.General.DurationMillis / 1000
            If SourceFile.Audio.Count > 0 Then
                SelectedAudioStream = SourceFile.Audio(0)
                SelectedAudioFile = Nothing
            End If
            'There is only one video stream and no more
            If SourceFile.Video.Count > 0 Then
                SelectedVideoStream = SourceFile.Video(0)
            End If
            ' An embedded text stream takes priority over an external file. Only one of
            ' SelectedSubStream and SelectedSubFile is set here, and neither changes when no
            ' subtitle exists.
            If SourceFile.Text.Count > 0 Then
                SelectedSubStream = SourceFile.Text(0)
                SelectedSubFile = Nothing
            ElseIf SubtitleFiles.Count > 0 Then
                SelectedSubStream = Nothing
                SelectedSubFile = SubtitleFiles(0)
            End If

            If SourceFile.Extension = ".avs" Then : IsAVS = True : Else : IsAVS = False : End If
            If SourceFile.Extension = ".wav" Then : IsWAV = True : Else : IsWAV = False : End If
            OutputPathSuffix = ""
        End If

    End Sub
    ''' <summary>
    ''' Requires InitSource first, since a job made with New() has no SourceFile.
    ''' </summary>
    Public Overrides Function ToString() As String

        Return Me.SourceFile.Name

    End Function


#Region "Handle Temp Path for Each Task"
    Public Sub CreateProjectFolder()
        ' Failures are only shown in a message box. ProjectFolder may then name a directory that
        ' was never created.
        Try
            If Me.SourceFile Is Nothing Then
                ProjectFolder = Path.Combine(TempFolder, UID)
            Else
                ProjectFolder = Path.Combine(TempFolder, SourceFile.Name & " (" & UID & ")")
            End If

            ' An existing folder named by UID alone wins over the name built from the source file,
            ' so a job keeps the folder it started with.
            Dim oldProjectFolder As String = (Path.Combine(TempFolder, UID))
            If My.Computer.FileSystem.DirectoryExists(oldProjectFolder) Then
                ProjectFolder = oldProjectFolder
                Exit Sub
            End If

            If Not My.Computer.FileSystem.DirectoryExists(ProjectFolder) Then My.Computer.FileSystem.CreateDirectory(ProjectFolder)

        Catch ex As Exception : MsgBox(ex.Message)
        End Try
    End Sub

    'called when the parent project is deleted
    Public Sub DeleteProjectFolder()
        Try
            If My.Computer.FileSystem.DirectoryExists(ProjectFolder) Then My.Computer.FileSystem.DeleteDirectory(ProjectFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)

        Catch ex As Exception : MsgBox(ex.Message)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' With UseAVS set, AVSFile_Output must be assigned before this is read.
    ''' </summary>
    Public ReadOnly Property InputFile() As MediaFile
        Get
            If Me.UseAVS Then
                Return Me.AVSFile_Output
            Else : Return Me.SourceFile
            End If
        End Get
    End Property
End Class

Public Structure _Crop
    Public Left As Integer
    Public Right As Integer
    Public Top As Integer
    Public Bottom As Integer
    ''' <summary>
    ''' Only positive margins count, so all zeros or negative values report no crop.
    ''' </summary>
    Public ReadOnly Property Enabled() As Boolean
        Get
            If Left > 0 Or Right > 0 Or Top > 0 Or Bottom > 0 Then Return True Else Return False
        End Get
    End Property
End Structure
