''' <summary>
''' Appends ",uspp=quality:forceQP" from the two numeric controls to frmVF's extra-options box, then
''' closes.
''' </summary>
Public Class frmUSPP
    Public Sub Initialize()
        ' This dialog has no mode list, so only the culture is set here.
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim sTemp As String = ""
        sTemp &= ",uspp="
        sTemp &= numQuality.Value.ToString
        sTemp &= ":" & numForceQP.Value.ToString
        frmVF.txtExtraOptions.AppendText(sTemp)
        Me.Close()
    End Sub
End Class
