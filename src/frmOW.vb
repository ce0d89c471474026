''' <summary>
''' Joins three numeric settings into one ow option, appends it to frmVF's extra options and closes
''' the form.
''' </summary>
Public Class frmOW

    Sub Initialize()
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Sub SaveAndClose()
        Dim ResultString As String = ""
        ' The leading comma makes the text join onto whatever the options box already ends with;
        ' for example, depth 3, luma 2 and chroma 4 give ",ow=3:2:4".
        ResultString &= ",ow="
        ResultString &= numDepth.Value.ToString
        ResultString &= ":" & numLuma.Value.ToString
        ResultString &= ":" & numChroma.Value.ToString

        frmVF.txtExtraOptions.AppendText(ResultString)
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        SaveAndClose()
    End Sub

End Class
