Imports FFCoder
Imports System.Xml

Public Class VideoCodecDialogsTests

    ''' <summary>
    ''' Shortcut to the project's default form instances; these are the instances whose settings the
    ''' main form's option builders pick up in the asserts below.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.FFCoder.My.MyProject.MyForms
        Get
            Return Global.FFCoder.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Resets the main form to defaults and selects ffmpeg, the AVI container and the given codec,
    ''' with target size off so bitrates come from the dialogs and not a computed placeholder. It
    ''' then builds a job on the vcodec.avi clip whose target is output in the ffcoder-tests temp
    ''' folder.
    ''' </summary>
    Private Shared Function NewJob(ByVal codec As String, ByVal output As String) As Job
        Program.Start()
        Program.Main.LoadSafeDefaults()
        Program.Main.SelectEncoder("ffmpeg")
        Program.Main.select_FileFormat("avi")
        Program.Main.select_VideoCodec(codec)
        Program.Main.TargetSizeEnabled = False
        Dim j As New Job(Program.Clip("vcodec.avi"))
        j.TargetFile = New MediaFile(Path.Combine(Path.GetTempPath(), "ffcoder-tests", output), False)
        Return j
    End Function

    ''' <summary>Runs the Debian ffmpeg with the video options and returns codec and frame count.</summary>
    Private Shared Function Encode(ByVal j As Job, ByVal ParamArray videoOptions() As String) As String
        ' Each entry is one ffmpeg run, so passing both pass strings runs pass 1 and then pass 2
        ' on the same target, and every run must exit with code 0; with no entries nothing is
        ' encoded and only the existing target is probed.
        For Each args As String In videoOptions
            ' Option strings begin with a space, so appending them straight after -f avi keeps the
            ' arguments apart; -an drops audio, so the probe below reports only the video stream.
            Dim p = Process.Start(New ProcessStartInfo("ffmpeg", "-v error -y -i """ & j.SourceFile.FullPath & """ -f avi" & args & " -an """ & j.TargetFile.FullPath & """") With {.UseShellExecute = False, .WorkingDirectory = Path.GetTempPath()})
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        Next
        ' -count_frames makes ffprobe decode every frame, and the csv output gives one line per
        ' stream as codec name then frame count, e.g. h264,75.
        Dim pr = Process.Start(New ProcessStartInfo("ffprobe", "-v error -count_frames -show_entries stream=codec_name,nb_read_frames -of csv=p=0 """ & j.TargetFile.FullPath & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Trim removes the trailing line break so the result can be compared exactly.
        Dim s As String = pr.StandardOutput.ReadToEnd.Trim
        pr.WaitForExit()
        Return s
    End Function

    <Fact>
    Public Sub X264SettingsGoIntoTheFFmpegCommandAndEncode()
        Dim j As Job = NewJob("libx264", "x264-out.avi")
        Forms.frmLibx264.EncodingMode = "crf"
        Forms.frmLibx264.numQuantizer.Value = 30
        Forms.frmLibx264.MEMethod = "umh"
        Dim s As String = Program.Main.FFmpegOptions_Video(j, 1)
        Assert.StartsWith(" -vcodec libx264 -crf 30 -profile:v high -x264-params ""threads=", s)
        Assert.Contains(":me=umh:", s)
        ' 75 frames is the count every full encode of this clip is expected to report, so the
        ' whole clip was encoded.
        Assert.Equal("h264,75", Encode(j, s))
    End Sub

    <Fact>
    Public Sub XvidTwoPassWritesBothPassesAndTheirLog()
        Dim j As Job = NewJob("libxvid", "xvid-out.avi")
        Forms.frmLibxvid.EncodingMode = "2pass"
        Forms.frmLibxvid.numBitrate.Value = 300
        ' Selecting 2pass in the xvid dialog is enough for the main form to treat the job as
        ' two-pass.
        Assert.True(Program.Main.IsTwoPass())
        Dim pass1 As String = Program.Main.FFmpegOptions_Video(j, 1)
        Dim pass2 As String = Program.Main.FFmpegOptions_Video(j, 2)
        Assert.StartsWith(" -vcodec libxvid -b:v 300k -threads ", pass1)
        ' The pass log is named after the target path; ffmpeg appends -0.log for the first stream,
        ' and that file must appear in the job's PassLogFiles.
        Assert.Contains(" -pass 1 -passlogfile """ & j.TargetFile.FullPath & """", pass1)
        Assert.Contains(" -pass 2 ", pass2)
        Assert.StartsWith("mpeg4,", Encode(j, pass1, pass2))
        Assert.Contains(j.TargetFile.FullPath & "-0.log", j.PassLogFiles)
    End Sub

    <Fact>
    Public Sub LavcQuantizerModeEncodesAndLeavesOutWhatTheCodecLacks()
        Dim j As Job = NewJob("mpeg4", "lavc-out.avi")
        With Forms.frmLibavcVideo
            .EncodingMode = "quantizer"
            .numQuantizer.Value = 5
            .chkBFrames.Checked = True
            .numBFrameMax.Value = 2
            .chkQPEL.Checked = True
            Dim s As String = Program.Main.FFmpegOptions_Video(j, 1)
            Assert.StartsWith(" -vcodec mpeg4 -qscale:v 5 ", s)
            Assert.Contains(" -bf 2 ", s)
            Assert.Contains("+qpel", s)
            Assert.Equal("mpeg4,75", Encode(j, s))

            ' flv lacks B-frames and quarter-pel, so with the same dialog settings the options for
            ' it must omit -bf and qpel.
            Program.Main.select_VideoCodec("flv")
            s = Program.Main.FFmpegOptions_Video(j, 1)
            Assert.DoesNotContain(" -bf ", s)
            Assert.DoesNotContain("qpel", s)
        End With
    End Sub

    <Fact>
    Public Sub MEncoderOptionsCarryTheSameSettings()
        Dim j As Job = NewJob("mpeg4", "menc.avi")
        Forms.frmLibx264.EncodingMode = "2pass"
        Forms.frmLibx264.numBitrate.Value = 500
        ' The pass number is passed in and shows up as pass=2 in the x264encopts string.
        Assert.StartsWith(" -x264encopts bitrate=500:profile=high:pass=2:threads=", Forms.frmLibx264.MEncOptions(2))
        Forms.frmLibavcVideo.EncodingMode = "bitrate"
        Forms.frmLibavcVideo.numBitrate.Value = 700
        Assert.StartsWith(":vbitrate=700:vstrict=", Forms.frmLibavcVideo.MEncOptions(Nothing, 1))
        Program.Main.SelectEncoder("mencoder")
        Program.Main.select_VideoCodec("mpeg4")
        ' The mencoder command for pass 1 is written to a .cmd file next to the target and run
        ' through cmd; Encode is then called with no options, so it only probes what mencoder
        ' wrote.
        IO.File.WriteAllText(j.TargetFile.FullPath & ".cmd", Program.Main.MEncOptions(j, j.TargetFile, 1))
        Process.Start(New ProcessStartInfo("cmd", "/c """ & j.TargetFile.FullPath & ".cmd""") With {.UseShellExecute = False}).WaitForExit()
        Assert.StartsWith("mpeg4,", Encode(j))
    End Sub

    <Fact>
    Public Sub BaselineProfileSwitchesOffWhatItForbids()
        NewJob("libx264", "baseline.avi")
        With Forms.frmLibx264
            ' Switching to the baseline profile must clear CABAC and disable B-frames in the
            ' dialog, and the generated x264 parameters must show both as 0.
            .Profile = "baseline"
            Assert.False(.chkCABAC.Checked)
            Assert.False(.chkBFrames.Enabled)
            Assert.Contains(":cabac=0:", .FFmpegOptions(1))
            Assert.Contains(":bframes=0:", .FFmpegOptions(1))
        End With
    End Sub

    <Fact>
    Public Sub PresetElementsLoadBackAndCancelDropsAChange()
        NewJob("libx264", "preset.avi")
        Dim doc As New XmlDocument
        ' Non-default values are set in three dialogs, saved to XML elements, wiped by
        ' LoadSafeDefaults and loaded back; the Profile check in between proves the reset actually
        ' happened.
        Forms.frmLibx264.BFrameAdaptive = "Optimal"
        Forms.frmLibxvid.Profile = "asp2"
        Forms.frmLibavcVideo.Aspect = "16/9"
        Dim x264 As XmlElement = Forms.frmLibx264.GetPreset_XMLElement_FFCoder(doc)
        Dim xvid As XmlElement = Forms.frmLibxvid.GetPreset_XMLElement_FFCoder(doc)
        Dim lavc As XmlElement = Forms.frmLibavcVideo.GetPreset_XMLElement(doc)
        Program.Main.LoadSafeDefaults()
        Assert.Equal("unrestricted", Forms.frmLibxvid.Profile)
        Assert.True(Forms.frmLibx264.LoadPreset_XMLElement_FFCoder(x264))
        Assert.True(Forms.frmLibxvid.LoadPreset_XMLElement_FFCoder(xvid))
        Assert.True(Forms.frmLibavcVideo.LoadPreset_XMLElement(lavc))
        Assert.Equal("Optimal", Forms.frmLibx264.BFrameAdaptive)
        Assert.Equal("asp2", Forms.frmLibxvid.Profile)
        Assert.Equal("16/9", Forms.frmLibavcVideo.Aspect)

        Dim frm = Forms.frmLibavcVideo
        ' Cancel runs first, then OK; in each round the Load handler changes the bitrate and
        ' clicks the button, and ShowDialog blocks until that click closes the dialog.
        For Each button As Button In {frm.cmdCancel, frm.cmdOK}
            ' BeginInvoke defers the change until the dialog's message loop runs, so the value is
            ' set after Load has finished and the click closes a dialog that is really shown.
            Dim change As EventHandler = Sub(sender, e) frm.BeginInvoke(New MethodInvoker(Sub()
                                                                                           frm.numBitrate.Value = 999
                                                                                           button.PerformClick()
                                                                                       End Sub))
            AddHandler frm.Load, change
            frm.ShowDialog()
            ' Removing the handler keeps the next ShowDialog from also running this round's change
            ' and click.
            RemoveHandler frm.Load, change
            ' Only OK keeps 999; after Cancel the bitrate must be back to the value the dialog
            ' opened with.
            Assert.Equal(button Is frm.cmdOK, frm.numBitrate.Value = 999)
        Next
    End Sub

    <Fact>
    Public Sub MeGUIImportTakesTheKeyframeIntervalAsMaximumAndTheMinimumGOPSize()
        NewJob("libx264", "megui.avi")
        Dim file As String = Path.Combine(Path.GetTempPath(), "ffcoder-tests", "megui-import.xml")
        ' A minimal x264 profile with a keyframe interval of 120 and a minimum GOP size of 12.
        IO.File.WriteAllText(file, "<GenericProfileOfx264Settings><Name>x</Name><Settings><KeyframeInterval>120</KeyframeInterval><MinGOPSize>12</MinGOPSize></Settings></GenericProfileOfx264Settings>")
        Try
            Assert.True(Forms.frmLibx264.ImportPreset_XMLFile_MeGUI(file))
            ' KeyframeInterval becomes keyint and MinGOPSize becomes min-keyint, written in that
            ' order: min-keyint first, then keyint.
            Assert.Contains(":min-keyint=12:keyint=120:", Forms.frmLibx264.FFmpegOptions(1))
        Finally
            ' The file named after the imported preset is deleted from the libx264 presets folder
            ' even when the assertions fail.
            IO.File.Delete(Path.Combine(modMain.folder_presets_codec_libx264, "megui-import.xml"))
        End Try
    End Sub

    <Fact>
    Public Sub ImportFromTheX264AndXvidDialogsShowsItsReport()
        NewJob("libx264", "megui.avi")
        Dim file As String = Path.Combine(Path.GetTempPath(), "ffcoder-tests", "megui-report.xml")
        Dim report As String = Nothing
        ' The file dialog opens the file named below; the report window is read and closed.
        Dim answer As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler answer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms
                                        If f Is Forms.frmStatusLog AndAlso f.Visible Then
                                            report = Forms.frmStatusLog.txtLog.Text : f.Close() : Exit For
                                        ElseIf f.Modal AndAlso f IsNot Forms.frmStatusLog Then
                                            f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick() : Exit For
                                        End If
                                    Next
                                End Sub
        Try
            ' Each tuple pairs a dialog's import file picker, the menu item that starts the
            ' import, and the codec name used in the profile's root element.
            For Each dialog In {Tuple.Create(Forms.frmLibx264.dlgPresetImport, Forms.frmLibx264.miImport, "x264"), Tuple.Create(Forms.frmLibxvid.dlgPresetImport, Forms.frmLibxvid.miImport, "xvid")}
                Dim root As String = "GenericProfileOf" & dialog.Item3 & "Settings"
                ' A well-formed profile with empty settings must import successfully, while a file
                ' with an unrelated root must report failure.
                For Each content As String In {"<" & root & "><Name>x</Name><Settings></Settings></" & root & ">", "<nothing/>"}
                    IO.File.WriteAllText(file, content)
                    ' report is cleared so a message left over from the previous round cannot
                    ' satisfy the assert.
                    report = Nothing
                    ' The file name is set in advance, so clicking Open in the picker selects the
                    ' test file.
                    dialog.Item1.FileName = file
                    dialog.Item2.PerformClick()
                    Assert.Contains(If(content = "<nothing/>", "Import failed!", "Imported successfully"), report)
                Next
            Next
        Finally
            ' Disposing the timer stops it from clicking buttons in forms opened by later tests.
            answer.Dispose()
            IO.File.Delete(Path.Combine(modMain.folder_presets_codec_libx264, "megui-report.xml"))
            IO.File.Delete(Path.Combine(modMain.folder_presets_codec_libxvid, "megui-report.xml"))
        End Try
    End Sub

End Class
