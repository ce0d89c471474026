''' <summary>
''' Offers pixel formats that suit the current video encoder and appends the chosen one to frmVF's
''' extra options. On load, the list is filled for ffmpeg or mencoder with a default selected, and
''' OK writes the choice in that encoder's syntax before closing.
''' </summary>
Public Class frmPixFormat

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Private Sub frmPixFormat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim VideoCodecName As String = VideoEncoder.Name

        ' For any other encoder name, the list is left as it is.
        If VideoCodecName = "ffmpeg" Then
            cmbPixelFormat.Items.Clear()
            For Each p As String In FFmpegPixelFormats
                cmbPixelFormat.Items.Add(p)
            Next
            cmbPixelFormat.SelectedItem = "yuv420p"
        ElseIf VideoCodecName = "mencoder" Then
            cmbPixelFormat.Items.Clear()
            For Each p As String In MEncoderPixelFormats
                cmbPixelFormat.Items.Add(p)
            Next
            cmbPixelFormat.SelectedItem = "yv12"
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim ResultString As String = ""

        ' For example, mencoder with yv12 gives ",format=yv12" and ffmpeg with yuv420p gives "
        ' -pix_fmt yuv420p"; any other encoder appends an empty string.
        Select Case VideoEncoder.Name
            Case "ffmpeg"
                ResultString &= " -pix_fmt " & cmbPixelFormat.Text
            Case "mencoder"
                ResultString &= ",format=" & cmbPixelFormat.Text
        End Select

        frmVF.txtExtraOptions.AppendText(ResultString)
        Me.Close()
    End Sub

End Class
