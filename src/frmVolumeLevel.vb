''' <summary>
''' Dialog that picks a plain volume level on a trackbar and appends it as a "-vol" option to
''' txtExtraOptions on frmAF before closing. Scrolling only updates the caption; the OK handler
''' reads the trackbar value.
''' </summary>
Public Class frmVolumeLevel

    Public Sub Initialize()

        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    ' ****************************************************************************
    ' ****************************************************************************
    ' Change trackbar
    ' ****************************************************************************
    Private Sub trbVolume_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbVolume.Scroll
        ' Shows the raw integer with no unit or decimal formatting.
        grpGain.Text = "Volume Level (" & trbVolume.Value.ToString() & ")"
    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim ExtraPart As String = ""

        ' The leading space keeps this apart from any text already in the box; for example, 200
        ' appends " -vol 200".
        ExtraPart += " -vol "
        ExtraPart += trbVolume.Value.ToString()

        frmAF.txtExtraOptions.AppendText(ExtraPart)
        Me.Close()
    End Sub

End Class
