Imports FFCoder.modMediaInfo

Public Class frmInfo

    Public Sub Initialize()
        For Each txt As TextBox In New TextBox() {txtSummary, txtMediaInfo, txtFFmpeg, txtMPlayer}
            txt.Font = New Font(FontFamily.GenericMonospace, 9)
        Next
    End Sub

    ''' <summary>
    ''' Shows the merged properties and the MediaInfo, FFmpeg and MPlayer output of the file. The
    ''' FFmpeg and MPlayer probes run here when the file was read without them.
    ''' </summary>
    Public Sub ShowInfo(ByVal file As MediaFile)
        Me.Cursor = Cursors.WaitCursor
        If Not file.FFmpegInfo_Available AndAlso FFmpegEncoder.IsAvailable Then file.FFmpeg_GetInfo()
        If Not file.MPlayerInfo_Available AndAlso MPlay.IsAvailable Then file.MPlayer_GetInfo()
        Me.Cursor = Cursors.Default

        Me.Text = "Properties - " & file.Name
        txtSummary.Text = file.Description & vbCrLf & vbCrLf & file.Info_Text
        txtMediaInfo.Text = file.MediaInfo_Text
        txtFFmpeg.Text = file.FFmpegInfo_Text
        txtMPlayer.Text = file.MPlayerInfo_Text
        tcInfo.SelectedIndex = 0
        Me.ShowDialog()
    End Sub

End Class
