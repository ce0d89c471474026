''' <summary>
''' Lists the external tools the program found (or misses) below its folder, with their paths
''' and download links. FFmpeg and MPlayer are needed for reading files.
''' </summary>
Public Class frmExternalTools

    ''' <summary>
    ''' The list is rebuilt on every load, so it shows the tools' state at that moment.
    ''' </summary>
    Private Sub frmExternalTools_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lvTools.Items.Clear()
        Dim missingCritical As Boolean = False
        ' Each entry is late-bound and must expose FullName, Name, IsAvailable, ExePath,
        ' DownloadLink and Description. Entries that are Nothing are skipped.
        For Each tool As Object In New Object() {FFmpegEncoder, MPlay, MEnc, FF2TheoraEnc, X264Enc, XvidEnc, LameEnc, FaacEnc, NeroAACEnc, OggEncoder, Avs2AviEnc, WavPackEnc, MKVMergeEnc, MP4BoxEnc, FLACEnc, MPCEnc, APEEnc, SpeexEnc, TTAEnc, ShortenEnc, OFREnc, Avs2YuvEnc, WaviEnc, FFIndexTool, DGIndexTool, NirCMDTool, MPUI}
            If tool Is Nothing Then Continue For
            ' An empty FullName falls back to Name.
            Dim item As ListViewItem = lvTools.Items.Add(If(CStr(tool.FullName) <> "", CStr(tool.FullName), CStr(tool.Name)))
            If tool.IsAvailable Then
                item.SubItems.Add("OK")
                item.SubItems.Add(CStr(tool.ExePath))
            Else
                item.SubItems.Add("Missing")
                item.SubItems.Add(CStr(tool.DownloadLink))
                item.ForeColor = Color.Red
                ' Only a missing FFmpeg or MPlayer triggers the warning prefix.
                If tool Is FFmpegEncoder Or tool Is MPlay Then missingCritical = True
            End If
            item.ToolTipText = CStr(tool.Description)
            ' The link is kept in Tag for the double-click handler.
            item.Tag = CStr(tool.DownloadLink)
        Next
        lblInfo.Text = "The tools are searched in " & folder_app & " and its subfolders."
        If missingCritical Then lblInfo.Text = "FFmpeg and MPlayer are required! " & lblInfo.Text
    End Sub

    Private Sub lvTools_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTools.DoubleClick
        ' Opens the link through the system's default handler, and only when exactly one item with
        ' a non-empty link is selected.
        If lvTools.SelectedItems.Count = 1 AndAlso CStr(lvTools.SelectedItems(0).Tag) <> "" Then Process.Start(CStr(lvTools.SelectedItems(0).Tag))
    End Sub

End Class
