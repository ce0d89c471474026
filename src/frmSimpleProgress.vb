''' <summary>
''' Runs the task list of one job, task after task, with a progress bar; used by the stream saving,
''' rebuild, trim and join tools. A failed task stops the run and leaves the window open with the log.
''' </summary>
Public Class frmSimpleProgress

    ''' <summary>
    ''' Forms that are set back to the Normal window state when this window closes.
    ''' </summary>
    Private RestoreOnExit As List(Of Form)
    Private RunWorker As Worker
    Private RunJob As Job
    Private RunMode As String
    Private TaskIndex As Integer
    ''' <summary>
    ''' Running is true from the start of a task until Finish or closing. Failed is set by any
    ''' unsuccessful task, and Cancelled by the button. Either one ends the run before the next
    ''' task.
    ''' </summary>
    Private CloseWhenDone, Running, Cancelled, Failed As Boolean

    Public Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        txtLog.Font = New Font(FontFamily.GenericMonospace, 8)
    End Sub

    Public Sub ClearRestoreList()
        If RestoreOnExit IsNot Nothing Then RestoreOnExit.Clear()
    End Sub

    Public Sub AddToRestoreList(ByVal frm As Form)
        If RestoreOnExit Is Nothing Then RestoreOnExit = New List(Of Form)
        RestoreOnExit.Add(frm)
    End Sub

    ''' <summary>
    ''' A tool run closes the window by itself once every task has succeeded.
    ''' </summary>
    Public Sub RunTool(ByVal j As Job, ByVal mode As String)
        RunTasks(j, mode, True)
    End Sub

    Public Sub RunTasks(ByVal j As Job, ByVal mode As String, ByVal closeOnSuccess As Boolean)
        ' The Worker is made once and reused for later runs, with its progress timer bound to
        ' ProgressTimer_Tick.
        If RunWorker Is Nothing Then RunWorker = New Worker(AddressOf ProgressTimer_Tick)
        RunJob = j
        RunMode = mode
        CloseWhenDone = closeOnSuccess
        Cancelled = False
        Failed = False
        TaskIndex = 0
        RunWorker.AssignedJob = j
        Select Case mode
            Case "dump_audio" : Me.Text = "Saving audio stream"
            Case "dump_video" : Me.Text = "Saving video stream"
            Case "rebuild" : Me.Text = "Rebuilding file"
            Case "save_clip" : Me.Text = "Saving clip"
            Case "join" : Me.Text = "Joining files"
            Case Else : Me.Text = mode
        End Select
        txtLog.Clear()
        pbProgress.Value = 0
        cmdCancel.Text = "Cancel"
        ' ShowDialog blocks until the window closes. The Shown handler starts the first task.
        Me.ShowDialog()
    End Sub

    Private Sub frmSimpleProgress_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        StartTask()
    End Sub

    Private Sub StartTask()
        ' Each call either starts the task at TaskIndex or ends the run. An empty task list goes
        ' straight to Finish and shows "Done".
        If Cancelled Or Failed Or TaskIndex >= RunJob.TaskList.Count Then
            Finish()
            Return
        End If
        Running = True
        RunWorker.ActiveTask = RunJob.TaskList(TaskIndex)
        lblTask.Text = "[" & (TaskIndex + 1).ToString & "/" & RunJob.TaskList.Count.ToString & "] " & RunWorker.ActiveTask.Description
        lblStatus.Text = ""
        Try
            RunWorker.ExecuteActiveTask(AddressOf Task_Exited)
            ' When the executable is missing, no process starts, so no exit event will ever
            ' arrive. The exception sends the run to the failure path instead.
            If Not RunWorker.ActiveEncoderInstance.IsAvailable Then Throw New IO.FileNotFoundException(RunWorker.ActiveEncoderInstance.ExeName & " is missing!")
        Catch ex As Exception
            RunWorker.ProgressTimer.Stop()
            txtLog.AppendText(ex.Message & vbCrLf)
            Failed = True
            Finish()
        End Try
    End Sub

    Private Sub Task_Exited(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The exit event may come on another thread. BeginInvoke runs TaskDone on the window
        ' thread, where the controls can be touched.
        Me.BeginInvoke(New MethodInvoker(AddressOf TaskDone))
    End Sub

    Private Sub TaskDone()
        ' After FormClosing clears Running, the exit caused by its kill is ignored here.
        If Not Running Then Return
        RunWorker.ProgressTimer.Stop()
        Dim enc As Encoder = DirectCast(RunWorker.ActiveEncoderInstance, Encoder)
        ' Waiting again lets the redirected output reach the log before it is read.
        enc.Proc.WaitForExit()
        Dim t As Task = RunWorker.ActiveTask
        t.Done = True
        t.EncoderLog = enc.Log
        ' A cancelled task counts as failed even when its exit code is 0.
        t.Successful = (enc.Proc.ExitCode = 0) And Not Cancelled
        txtLog.AppendText(PadHeader(enc.Name) & vbCrLf & If(enc.ScriptMode, "", enc.ExeName & " ") & enc.CommandString & vbCrLf & enc.Log & vbCrLf & vbCrLf)
        If Not t.Successful Then Failed = True
        ' The index moves on even after a failure. StartTask then sees Failed and calls Finish.
        TaskIndex += 1
        StartTask()
    End Sub

    Private Sub Finish()
        Running = False
        ' A join leaves TargetFile plus ".temp" behind. It is removed whatever the outcome.
        If RunMode = "join" AndAlso RunJob.TargetFile IsNot Nothing AndAlso My.Computer.FileSystem.FileExists(RunJob.TargetFile.FullPath & ".temp") Then
            My.Computer.FileSystem.DeleteFile(RunJob.TargetFile.FullPath & ".temp")
        End If
        cmdCancel.Text = "Close"
        If Cancelled Then
            lblTask.Text = "Cancelled"
        ElseIf Failed Then
            lblTask.Text = "Failed! See the log below."
        Else
            pbProgress.Value = 100
            lblTask.Text = "Done"
            If RunJob.TargetFile IsNot Nothing Then lblTask.Text &= ": " & RunJob.TargetFile.FullPath
            ' Only a successful run may close by itself. After a failure or cancel the window
            ' stays open, with the button reading Close.
            If CloseWhenDone Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The bar covers all tasks; each task's share follows its percentage or, when the tool
    ''' reports only a position in seconds, that position against the job's duration.
    ''' </summary>
    Private Sub ProgressTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim enc As IEncoder = RunWorker.ActiveEncoderInstance
        ' -1 means the tool reported no usable figure, and the bar keeps its value.
        Dim percent As Double = -1
        If enc.Status_ProgressPercent <> "" Then
            percent = Val(enc.Status_ProgressPercent)
        ElseIf enc.Status_Position <> "" AndAlso RunJob.TotalDuration > 0 Then
            percent = Val(enc.Status_Position) * 100 / RunJob.TotalDuration
        End If
        ' The bar value is the completed tasks plus the share of the current one. With 3 tasks,
        ' TaskIndex 1 and 50 %: (1*100 + 50) / 3 = 50.
        If percent >= 0 Then pbProgress.Value = CInt((TaskIndex * 100 + Math.Min(percent, 100)) / RunJob.TaskList.Count)
        lblStatus.Text = enc.StatusLine
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If Running Then
            Cancelled = True
            ' Killing the process raises its exit event. TaskDone then sees Cancelled and marks
            ' the task failed.
            RunWorker.ActiveEncoderInstance.KillProcessTree()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub frmSimpleProgress_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Running Then
            ' Running is cleared and the exit handler removed before the kill, so no TaskDone runs
            ' on a closing window.
            Running = False
            RunWorker.ProgressTimer.Stop()
            RunWorker.ActiveEncoderInstance.RemoveOnExitHandler()
            RunWorker.ActiveEncoderInstance.KillProcessTree()
        End If
        If RestoreOnExit IsNot Nothing Then
            For Each frm As Form In RestoreOnExit
                ' Windows put aside for the tool get their normal size back.
                frm.WindowState = FormWindowState.Normal
            Next
        End If
    End Sub

End Class
