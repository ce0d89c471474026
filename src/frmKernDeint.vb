''' <summary>
''' Turns the threshold and four checkboxes into a kerndeint option fragment, appends it to frmVF's
''' extra-options box and closes the dialog.
''' </summary>
Public Class frmKernDeint
    Public Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub


    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim buffer As String
        buffer = ""
        buffer &= ",kerndeint="
        buffer &= numThreshold.Value.ToString
        ' Each checkbox adds :1 when checked or :0 otherwise, in this fixed order after the
        ' threshold, e.g. ,kerndeint=10:0:1:0:0.
        If chkPaint.Checked = True Then
            buffer &= ":1"
        Else
            buffer &= ":0"
        End If
        If chkSwap.Checked = True Then
            buffer &= ":1"
        Else
            buffer &= ":0"
        End If
        If chkAdditional.Checked = True Then
            buffer &= ":1"
        Else
            buffer &= ":0"
        End If
        If chkTwoWay.Checked = True Then
            buffer &= ":1"
        Else
            buffer &= ":0"
        End If

        ' Appends, never replaces.
        frmVF.txtExtraOptions.AppendText(buffer)
        Me.Close()

    End Sub
End Class
