''' <summary>
''' Turns the dialog's three numbers and checkbox into an fspp option fragment appended to frmVF's
''' extra-options box.
''' </summary>
Public Class frmFSPP
    Public Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub


    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim buffer As String
        buffer = ""
        ' Leading comma joins onto text already in the box; fields follow colon-separated, e.g.
        ' ,fspp=4:0:0:1.
        buffer &= ",fspp="
        buffer &= numQuality.Value.ToString
        buffer &= ":" & numForceQP.Value.ToString
        buffer &= ":" & numFilterStrength.Value.ToString
        If chkUseBFrameQP.Checked = True Then
            buffer &= ":1"
        Else
            buffer &= ":0"
        End If
        frmVF.txtExtraOptions.AppendText(buffer)
        Me.Close()

    End Sub

End Class
