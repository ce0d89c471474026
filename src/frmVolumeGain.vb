''' <summary>
''' Dialog that picks an audio gain in decibels on a trackbar, with optional soft clipping, then
''' appends the matching filter text to txtExtraOptions on frmAF and closes. Scrolling only
''' refreshes the caption; the OK handler reads the trackbar itself.
''' </summary>
Public Class frmVolumeGain


    Public Sub Initialize()

        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    ' ****************************************************************************
    ' ****************************************************************************
    ' Change trackbar
    ' ****************************************************************************
    Private Sub trbVolume_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbVolume.Scroll
        ' The "n" format adds decimals to the whole-number value, so 6 shows as "6.00" under an
        ' en-US culture.
        grpGain.Text = "Audio Gain (" & trbVolume.Value.ToString("n") & " dB)"
    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim ExtraPart As String = ""
        ExtraPart += ",volume="
        ExtraPart += trbVolume.Value.ToString()
        ' The leading comma joins this onto an existing option list; for example, 6 with soft clip
        ' checked appends ",volume=6:sc".
        If chkSoftClip.Checked Then ExtraPart += ":sc"


        frmAF.txtExtraOptions.AppendText(ExtraPart)
        Me.Close()
    End Sub


End Class
