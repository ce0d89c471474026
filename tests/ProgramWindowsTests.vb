Imports FFCoder

Public Class ProgramWindowsTests

    Private Shared ReadOnly Property Forms As Global.FFCoder.My.MyProject.MyForms
        Get
            Return Global.FFCoder.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' The folder is deleted and made again, so every run starts with no files from an earlier one.
    ''' </summary>
    Private Shared Function TestFolder(ByVal name As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ffcoder-tests", name)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    <Fact>
    Public Sub PreferencesSurviveARestart()
        Program.Start()
        ' The user's configuration file is kept in memory and written back in Finally, so the test
        ' leaves it as it found it.
        Dim saved As String = If(System.IO.File.Exists(modMain.file_config_xml), System.IO.File.ReadAllText(modMain.file_config_xml), Nothing)
        Try
            Dim temp As String = Path.Combine(TestFolder("options"), "temp")
            Forms.frmOptions.txtTempFolder.Text = temp
            Forms.frmOptions.chkShowAllCodecs.Checked = True
            Forms.frmOptions.lvWatchFolders.Items.Add("/srv/watch")
            Forms.frmOptions.SaveConfigFile()
            ' Setting a My.Forms default instance to Nothing disposes it, and the next access
            ' creates a new form. The values below can therefore only come from the saved file, as
            ' after a restart.
            Forms.frmOptions = Nothing

            Forms.frmOptions.LoadConfigFile()
            Assert.Equal(temp, modMain.TempFolder)
            Assert.True(Directory.Exists(temp))
            Assert.True(Forms.frmOptions.ShowAllCodecs)
            Assert.Equal("/srv/watch", Forms.frmOptions.lvWatchFolders.Items(0).Text)
        Finally
            If saved Is Nothing Then System.IO.File.Delete(modMain.file_config_xml) Else System.IO.File.WriteAllText(modMain.file_config_xml, saved)
            Forms.frmOptions = Nothing
            ' A fresh options form reloads the restored file, so later tests run with the user's
            ' settings again.
            Forms.frmOptions.LoadConfigFile()
        End Try
    End Sub

    <Fact>
    Public Sub AutomaticThreadCountLetsX264ChooseAndGivesXvidOneThreadPerProcessor()
        Program.Start()
        Forms.frmOptions.numThreadsX264.Value = 0
        Forms.frmOptions.numThreadsXvid.Value = 0
        ' A count of 0 means automatic. x264 is passed 0 so it picks its own count, while Xvid is
        ' given one thread per processor. Any other value is passed through as it is.
        Assert.Equal(0, Forms.frmOptions.GetThreadCount_X264())
        Assert.Equal(Environment.ProcessorCount, Forms.frmOptions.GetThreadCount_Xvid())
        Forms.frmOptions.numThreadsXvid.Value = 3
        Assert.Equal(3, Forms.frmOptions.GetThreadCount_Xvid())
        Forms.frmOptions.numThreadsXvid.Value = 0
    End Sub

    <Fact>
    Public Sub AddedFilesBecomeJobsAndKeepTheirSubfolder()
        Program.Start()
        Dim root As String = TestFolder("index")
        Directory.CreateDirectory(Path.Combine(root, "Season1"))
        Dim clip As String = Path.Combine(root, "Season1", "a.avi")
        System.IO.File.Copy(Program.Clip("index.avi"), clip)
        Program.Main.lvFiles.Items.Clear()

        ' The root given with each file is what the job's output subfolder is measured from.
        Forms.frmIndex.AddFiles(New List(Of FileToAdd) From {New FileToAdd(clip, root)})

        Assert.Equal(1, Program.Main.lvFiles.Items.Count)
        Dim j As Job = DirectCast(Program.Main.lvFiles.Items(0).Tag, Job)
        Assert.Equal(clip, j.SourceFile.FullPath)
        Assert.Equal("a", j.JobName)
        ' The subfolder below the root, with a leading separator, is kept so the output can be
        ' placed in the same subfolder. The job name is the file name without its extension.
        Assert.Equal(Path.DirectorySeparatorChar & "Season1", j.OutputPathSuffix)
        Assert.Same(Program.Main.lvFiles.Items(0), j.ParentListViewRef)
        Program.Main.lvFiles.Items.Clear()
    End Sub

    ''' <summary>
    ''' The job's generated tasks are replaced by the given ones. The timer closes the progress
    ''' window after closeAfterMillis, so a run that never finishes still ends the test. It is
    ''' stopped once RunTool returns, so it cannot close a later window.
    ''' </summary>
    Private Shared Function RunTool(ByVal closeAfterMillis As Integer, ByVal ParamArray tasks As Task()) As Job
        Program.Start()
        Dim j As New Job(Program.Clip("tool.avi"))
        j.TaskList.Clear()
        j.TaskList.AddRange(tasks)
        Dim limit As New Timer With {.Interval = closeAfterMillis}
        AddHandler limit.Tick, Sub() Forms.frmSimpleProgress.Close()
        limit.Start()
        Forms.frmSimpleProgress.RunTool(j, "rebuild")
        limit.Stop()
        Return j
    End Function

    <Fact>
    Public Sub ToolRunsEveryTaskOfTheJob()
        Dim target As String = Path.Combine(TestFolder("tool"), "out.mkv")
        ' The second task reads the first task's output, so it can only succeed if the tasks run
        ' in order and the first one finished.
        Dim j As Job = RunTool(60000, New Task("ffmpeg", "-i """ & Program.Clip("tool.avi") & """ -c copy -y """ & target & """", False, ""),
                               New Task("ffmpeg", "-i """ & target & """ -c copy -y """ & target & ".mp4""", False, ""))
        Assert.True(j.TaskList.TrueForAll(Function(t) t.Done AndAlso t.Successful))
        Assert.True(System.IO.File.Exists(target & ".mp4"))
    End Sub

    <Fact>
    Public Sub AFailedTaskStopsTheToolRun()
        ' The first task fails on a missing input. The short limit closes the window if the run
        ' stays open after the failure.
        Dim j As Job = RunTool(3000, New Task("ffmpeg", "-i /nonexistent.avi -y /tmp/x.mkv", False, ""),
                               New Task("ffmpeg", "-version", False, ""))
        Assert.True(j.TaskList(0).Done)
        Assert.False(j.TaskList(0).Successful)
        ' After the failure, the second task is never started, so it is not even marked done.
        Assert.False(j.TaskList(1).Done)
    End Sub

    <Fact>
    Public Sub ZonesAreAppendedToTheCodecDialogs()
        Program.Start()
        Forms.frmLibxvid.txtZones.Text = ""
        Forms.frmAddZoneXVID.Show()
        Forms.frmAddZoneXVID.numFrame.Value = 100
        Forms.frmAddZoneXVID.optQuantizer.Checked = True
        Forms.frmAddZoneXVID.numValue.Value = 20
        Forms.frmAddZoneXVID.cmdOK.PerformClick()
        Forms.frmAddZoneXVID.optWeight.Checked = True
        Forms.frmAddZoneXVID.numValue.Value = 0.5D
        Forms.frmAddZoneXVID.cmdOK.PerformClick()
        Forms.frmAddZoneXVID.Close()
        ' Zones are joined with "/" in the order they were added. A quantizer is written with one
        ' decimal (20 becomes 20.0) and a weight with two (0.5 becomes 0.50).
        Assert.Equal("100,q,20.0/100,w,0.50", Forms.frmLibxvid.Zones)

        Forms.frmLibx264.txtZones.Text = ""
        Forms.frmAddZoneX264.Show()
        Forms.frmAddZoneX264.numStart.Value = 10
        ' The end frame is below the start, and the expected "10,10" shows the end is raised to
        ' the start. The bitrate factor is written with two decimals.
        Forms.frmAddZoneX264.numEnd.Value = 5
        Forms.frmAddZoneX264.optBitrate.Checked = True
        Forms.frmAddZoneX264.numValue.Value = 1.5D
        Forms.frmAddZoneX264.cmdOK.PerformClick()
        Forms.frmAddZoneX264.Close()
        Assert.Equal("10,10,b=1.50", Forms.frmLibx264.txtZones.Text)
        ' The shared codec dialogs are emptied so the added zones do not reach later encodes.
        Forms.frmLibx264.txtZones.Text = ""
        Forms.frmLibxvid.txtZones.Text = ""
    End Sub

    <Fact>
    Public Sub MatrixFileIsReadBackAndMissingListsAreFlat()
        Program.Start()
        Dim file As String = Path.Combine(TestFolder("matrix"), "m.cfg")
        Forms.frmMatrixEditor.NewMatrix()
        Forms.frmMatrixEditor.cmbMatrix.SelectedItem = "INTER8X8_LUMA"
        ' A matrix is stored row by row, so row 7, column 7 is entry 7*8+7 = 63, the last of the
        ' 64.
        Forms.frmMatrixEditor.dgvMatrix.Rows(7).Cells(7).Value = "40"
        Forms.frmMatrixEditor.SaveMatrixFile(file)
        ' Prefixing the INTRA4X4_LUMA line with "# " leaves the file without that list when it is
        ' loaded.
        System.IO.File.WriteAllText(file, System.IO.File.ReadAllText(file).Replace("INTRA4X4_LUMA", "# INTRA4X4_LUMA"))

        Forms.frmMatrixEditor.LoadMatrixFile(file)
        Assert.Equal(40, Forms.frmMatrixEditor.Matrices("INTER8X8_LUMA")(63))
        ' The entry next to the edited one keeps the flat value 16 that a new matrix starts with.
        ' The list missing from the file comes back all 16.
        Assert.Equal(16, Forms.frmMatrixEditor.Matrices("INTER8X8_LUMA")(62))
        Assert.True(Forms.frmMatrixEditor.Matrices("INTRA4X4_LUMA").All(Function(v) v = 16))
    End Sub

End Class
