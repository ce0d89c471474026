Imports System.ComponentModel
Imports System.Reflection
Imports FFCoder

Public Class MainWindowTests

    Private Shared Sub Raise(ByVal target As Object, ByVal onEvent As String, ByVal args As EventArgs)
        Dim m As MethodInfo = target.GetType().GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {args.GetType()}, Nothing)
        m.Invoke(target, New Object() {args})
    End Sub

    <Fact>
    Public Sub EncoderMenuItemLimitsTheCombosToThatEncoder()
        Program.Start()
        Dim main As frmMain = Program.Main
        Try
            main.miEncoderLAME.PerformClick()

            Assert.True(main.miEncoderLAME.Checked)
            Assert.False(main.miEncoderAutomatic.Checked)
            Assert.Equal({"mp3"}, main.cmbContainer.Items.Cast(Of FileFormat).Select(Function(f) f.FormatName).ToArray())
            Assert.Equal("libmp3lame", DirectCast(main.cmbAudioCodec.SelectedItem, Codec).CodecName)
            Assert.Equal("disable", DirectCast(main.cmbVideoCodec.SelectedItem, Codec).CodecName)
            Assert.False(main.pVideo.Enabled)
        Finally
            main.miEncoderAutomatic.PerformClick()
        End Try
        Assert.True(main.pVideo.Enabled)
    End Sub

    <Fact>
    Public Sub FileContextMenuOffersFileActionsOnlyForASelectedFile()
        Program.Start()
        Dim main As frmMain = Program.Main
        Dim saved As Job = main.SelectedJob
        Try
            main.SelectedJob = New Job(Program.Clip("menu.avi"))
            Raise(main.cmsFile, "OnOpening", New CancelEventArgs())
            Assert.True(main.miCrop.Available)
            Assert.True(main.miDuration.Available)
            Assert.True(main.miInputFramerate.Available)
            Assert.True(main.miProperties.Available)
            Assert.True(main.miRepair.Enabled)
            Assert.True(main.miAudioTrack.Available)
            Assert.True(main.miSubtitleTrack.Available)
            Assert.False(main.cmsFile.Items("miAddFile").Available)

            main.SelectedJob = Nothing
            Raise(main.cmsFile, "OnOpening", New CancelEventArgs())
            Assert.True(main.cmsFile.Items("miAddFile").Available)
            Assert.True(main.cmsFile.Items("miRemoveAll").Available)
            Assert.False(main.miCrop.Available)
            Assert.False(main.miAddAVS.Available)
        Finally
            main.SelectedJob = saved
        End Try
    End Sub

    <Fact>
    Public Sub FilesDroppedOnTheListAreAddedAndOtherDataIsRefused()
        Program.Start()
        Dim main As frmMain = Program.Main
        main.lvFiles.Items.Clear()
        Dim data As New DataObject(DataFormats.FileDrop, New String() {Program.Clip("drop.avi")})

        Dim enter As New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Raise(main.lvFiles, "OnDragEnter", enter)
        Assert.Equal(DragDropEffects.Copy, enter.Effect)
        Dim text As New DragEventArgs(New DataObject(DataFormats.Text, "x"), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Raise(main.lvFiles, "OnDragEnter", text)
        Assert.Equal(DragDropEffects.None, text.Effect)

        Raise(main.lvFiles, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal(1, main.lvFiles.Items.Count)
        Assert.Equal(Program.Clip("drop.avi"), DirectCast(main.lvFiles.Items(0).Tag, Job).SourceFile.q)
        main.lvFiles.Items.Clear()
    End Sub
End Class
