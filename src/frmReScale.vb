Public Class frmReScale
    Sub Initialize()
        ' Changes culture for the entire calling thread, not only this form.
        Threading.Thread.CurrentThread.CurrentCulture = modMain.CULTURE_EN_US
    End Sub

    ''' <summary>
    ''' Rounds the width or height up to a multiple of 16, at most the largest one the box allows.
    ''' </summary>
    Private Sub cmdRoundUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRoundUpWidth.Click, cmdRoundUpHeight.Click
        Dim num As NumericUpDown = If(sender Is cmdRoundUpWidth, numWidth, numHeight)
        num.Value = Math.Min(Math.Ceiling(num.Value / 16), Math.Floor(num.Maximum / 16)) * 16
    End Sub

    Private Sub numSize_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numWidth.ValueChanged, numHeight.ValueChanged
        If numHeight.Value > 0 Then lblFAR.Text = (numWidth.Value / numHeight.Value).ToString("0.000")
    End Sub
End Class
