''' <summary>
''' Runs a playback control window for one media file through the shared player object
''' modMain.MPlay, with a separate display window whose handle receives the video. Play places this
''' window, sizes the display from the first video stream and starts tmrLoad. The first tmrLoad tick
''' starts the player and the file, then hands over to tmrPlayPos, which polls the position into the
''' label and track bar. The track bar counts whole seconds while the player uses milliseconds, and
''' FACTOR converts between them. Closing stops loading, closes the display, quits the player and
''' restores the forms queued with AddToRestoreList.
''' </summary>
Public Class frmPlay
    ''' <summary>
    ''' Milliseconds per track-bar step. Positions are divided by it for the bar and multiplied by
    ''' it for seeks.
    ''' </summary>
    Private Const FACTOR As Integer = 1000
    ''' <summary>
    ''' Running offset that the frame-step buttons pass to SeekRelative. It is reset to zero
    ''' whenever the track bar value changes.
    ''' </summary>
    Private StepMillis As Integer = 0
    Private FileToPlay As modMediaInfo.MediaFile
    Private UnknownDuration As Boolean
    Private m_ExtraOptions As String = ""

    Private DisplayWindow As frmDisplay

    ''' <summary>
    ''' Forms whose WindowState is set back to Normal when this window closes. The list is created
    ''' on the first AddToRestoreList call.
    ''' </summary>
    Private RestoreOnExit As Generic.List(Of Form)
    Public Sub ClearRestoreList()
        If RestoreOnExit IsNot Nothing Then
            RestoreOnExit.Clear()
        End If
    End Sub
    Public Sub AddToRestoreList(ByVal frm As Form)
        If RestoreOnExit Is Nothing Then
            RestoreOnExit = New Collections.Generic.List(Of Form)
        End If
        RestoreOnExit.Add(frm)
    End Sub

    ''' <summary>
    ''' tmrLoad is stopped first so a pending tick cannot start the player after QuitMPlayer has
    ''' run.
    ''' </summary>
    Private Sub frmPlay_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        tmrLoad.Stop()
        If Me.DisplayWindow IsNot Nothing Then
            Me.DisplayWindow.Close()
        End If
        modMain.MPlay.QuitMPlayer()
        If RestoreOnExit IsNot Nothing AndAlso RestoreOnExit.Count > 0 Then
            For Each frm As Form In RestoreOnExit
                frm.WindowState = FormWindowState.Normal
            Next
        End If
    End Sub


    ''' <summary>
    ''' Mirrors MuteOnLoad in the icon. Play sets MuteOnLoad to False, so after Play this shows the
    ''' unmuted icon.
    ''' </summary>
    Public Sub GUI_Init_Mute()
        If modMain.MPlay.MuteOnLoad Then
            tsmiMute.Image = imglMain.Images("pngAudioMuted")
        Else
            tsmiMute.Image = imglMain.Images("pngAudioUnMuted")
        End If
    End Sub
    Public Sub GUI_Init_Pause()
        If modMain.MPlay.PauseOnLoad Then
            tsmiPause.Checked = True
        Else
            tsmiPause.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' FileToPlay must already be set, which Play does before calling this. For example,
    ''' DurationMillis 125400 gives Maximum CInt(125.4) = 125. Value starts at 1, or at 0 when the
    ''' duration rounds to 0.
    ''' </summary>
    Public Sub Initialize()
        tsmiPlay.Image = imglMain.Images("pngPlay")
        tsmiPause.Image = imglMain.Images("pngPause")
        tsmiStop.Image = imglMain.Images("pngStop")
        tsmiFrameStepLeft.Image = imglMain.Images("pngStepBackward")
        tsmiFrameStepRight.Image = imglMain.Images("pngStepForward")
        tsmiMute.Image = imglMain.Images("pngAudioUnMuted")
        tsmiLog.Image = imglMain.Images("pngLog")

        trbPlayPos.Enabled = True
        trbVolume.Enabled = True
        trbPlayPos.Minimum = 0
        trbPlayPos.Maximum = CInt(FileToPlay.General.DurationMillis / FACTOR)
        trbPlayPos.Value = Math.Min(1, trbPlayPos.Maximum)
        trbVolume.Value = modMain.MPlay.VolumeLevelPercent
    End Sub

    ''' <summary>
    ''' The file is only read here, even though it is passed ByRef.
    ''' </summary>
    Public Sub Play(ByRef file As modMediaInfo.MediaFile, Optional ByVal DockBottom As Boolean = True, Optional ByVal ExtraOptions As String = "")
        FileToPlay = file
        m_ExtraOptions = ExtraOptions
        Initialize()
        modMain.MPlay.MuteOnLoad = False
        modMain.MPlay.PauseOnLoad = False

        DisplayWindow = New frmDisplay
        Me.Show()
        Me.BringToFront()

        Dim new_x, new_y As Integer
        If DockBottom Then
            ' Both branches centre the window horizontally. Docking puts its bottom edge
            ' DISTANCE_FROM_BOTTOM pixels above the screen bottom: a 1080-pixel screen with a
            ' 120-pixel form gives y = 1080 - 50 - 120 = 910.
            new_x = CInt(My.Computer.Screen.Bounds.Width / 2) - CInt(Me.Width / 2)
            new_y = My.Computer.Screen.Bounds.Height - Me.DISTANCE_FROM_BOTTOM - Me.Height
        Else
            new_x = CInt(My.Computer.Screen.Bounds.Width / 2) - CInt(Me.Width / 2)
            new_y = CInt(My.Computer.Screen.Bounds.Height / 2) - CInt(Me.Height / 2)
        End If

        With Me
            .Location = New Point(new_x, new_y)
            If file.Video.Count > 0 Then
                ' The video area spans the screen width and everything above this window's top
                ' edge. Audio-only files skip ShowWindow, but tmrLoad_Tick still passes
                ' DisplayWindow's handle to the player.
                Dim r As New Rectangle(0, 0, My.Computer.Screen.Bounds.Width, new_y)
                DisplayWindow.ShowWindow(Me, file.Video(0).Width, file.Video(0).Height, r)
            End If
            ' Playback begins on tmrLoad's tick, after this method returns and both windows have
            ' been shown.
            tmrLoad.Start()
        End With

    End Sub


    Private Sub tmrLoad_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLoad.Tick
        ' The timer is stopped first so loading happens once per Play.
        tmrLoad.Stop()
        GUI_Init_Mute()
        GUI_Init_Pause()
        modMain.MPlay.StartMPlayer(DisplayWindow.Handle.ToString, m_ExtraOptions)
        modMain.MPlay.PlayFile(FileToPlay.FullPath)
        tmrPlayPos.Start()
    End Sub

    Private Sub tmrPlayPos_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPlayPos.Tick
        lblTime.Text = getStringFromMillis(modMain.MPlay.Status_PositionMillis, True)
        ' The clamp keeps Value within range when the position rounds past the duration. For
        ' example, 125700 ms gives CInt(125.7) = 126, which exceeds Maximum 125, so Value is set
        ' to 125.
        If CInt(modMain.MPlay.Status_PositionMillis / FACTOR) < trbPlayPos.Maximum Then
            trbPlayPos.Value = CInt(modMain.MPlay.Status_PositionMillis / FACTOR)
        Else
            trbPlayPos.Value = trbPlayPos.Maximum
        End If
    End Sub

    Private Sub trbPlayPos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trbPlayPos.MouseDown
        ' Polling pauses while dragging, so ticks do not pull the thumb back to the player
        ' position. MouseUp restarts it.
        Me.tmrPlayPos.Stop()
        modMain.MPlay.OSDLevel(3)
    End Sub
    Private Sub trbPlayPos_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trbPlayPos.MouseUp
        Me.tmrPlayPos.Start()
        modMain.MPlay.OSDLevel(0)
    End Sub
    ''' <summary>
    ''' Seeks only to whole seconds: Value 42 gives SeekAbsolute(42000).
    ''' </summary>
    Private Sub trbPlayPos_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trbPlayPos.Scroll
        modMain.MPlay.SeekAbsolute(trbPlayPos.Value * FACTOR)
        lblTime.Text = modCommon.getStringFromMillis(trbPlayPos.Value * FACTOR, True)
        tt.SetToolTip(trbPlayPos, getStringFromMillis(trbPlayPos.Value * FACTOR, False))
    End Sub
    ''' <summary>
    ''' This also fires on every tmrPlayPos update, so step offsets restart from zero once playback
    ''' moves the bar.
    ''' </summary>
    Private Sub trbPlayPos_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles trbPlayPos.ValueChanged
        StepMillis = 0
    End Sub


    Private Sub tsmiPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPlay.Click
        GUI_Init_Mute()
        GUI_Init_Pause()
        trbPlayPos.Enabled = True
        trbVolume.Enabled = True
        ' Re-enables the bars that tsmiStop disabled before replaying.
        modMain.MPlay.RePlayFile()
    End Sub

    Private Sub tsmiPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPause.Click
        MPlay.TogglePause()
    End Sub

    Private Sub tsmiStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiStop.Click
        trbPlayPos.Enabled = False
        trbVolume.Enabled = False
        GUI_Init_Mute()
        GUI_Init_Pause()
        MPlay.StopPlayback()
    End Sub

    Private Sub tsmiFrameStepLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiFrameStepLeft.Click
        ' Without a value change between clicks, the offset grows. Two clicks seek by -200 ms and
        ' then -400 ms.
        StepMillis -= 200
        MPlay.SeekRelative(StepMillis)
    End Sub

    Private Sub tsmiFrameStepRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiFrameStepRight.Click
        StepMillis += 200
        MPlay.SeekRelative(StepMillis)
    End Sub

    ''' <summary>
    ''' The choice is made from the player's IsMuted state, not from the icon, so the icon is
    ''' brought back in line with the player.
    ''' </summary>
    Private Sub tsmiMuteToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiMute.Click
        If MPlay.IsMuted Then
            UnMute()
        Else
            Mute()
        End If
    End Sub

    Private Sub tsmiLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLog.Click
        frmLog.ShowLog(modMain.MPlay.Log)
    End Sub

    Public Sub Mute()
        MPlay.MuteAudio()
        tsmiMute.Image = imglMain.Images("pngAudioMuted")
    End Sub

    Public Sub UnMute()
        MPlay.UnMuteAudio()
        tsmiMute.Image = imglMain.Images("pngAudioUnMuted")
    End Sub

    Public Sub Pause()
        MPlay.Pause()
        tsmiPause.Checked = True
    End Sub

    Public Sub UnPause()
        MPlay.UnPause()
        tsmiPause.Checked = False
    End Sub

    Private Sub trbVolume_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trbVolume.MouseDown
        MPlay.OSDLevel(3)
    End Sub

    Private Sub trbVolume_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trbVolume.MouseUp
        MPlay.OSDLevel(1)
    End Sub

    Private Sub trbVolume_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trbVolume.Scroll
        MPlay.Volume(trbVolume.Value)
        tt.SetToolTip(trbVolume, trbVolume.Value.ToString)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Gap in pixels between the screen bottom and this window when Play docks at the bottom.
    ''' </summary>
    Public DISTANCE_FROM_BOTTOM As Integer = 50

End Class
