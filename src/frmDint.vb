' Appends a dint filter entry, built from the difference and threshold values with a leading
' comma, to frmVF's extra-options text, then closes.
Imports System.Threading

Public Class frmDint
    Sub Initialize()
        Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Dim strFilter As String = ""
        strFilter &= ",dint=" & numDifference.Value.ToString
        strFilter &= ":" & numThreshold.Value.ToString
        frmVF.txtExtraOptions.AppendText(strFilter)
        Me.Close()
    End Sub
End Class
