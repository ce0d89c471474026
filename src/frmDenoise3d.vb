' Builds a 3D denoise filter option from four strength inputs, appends it to frmVF's extra-options
' text and closes. Editing luma spatial, chroma spatial or luma temporal recomputes chroma
' temporal to keep the ratio of the other three.
Imports System.Threading

Public Class frmDenoise3d
    Sub Initialize()
        Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Dim strFilter As String = ""
        If chkHQ.Checked = True Then
            ' The leading comma separates this entry from options already in the text box.
            strFilter &= ",hqdn3d="
        Else
            strFilter &= ",denoise3d="
        End If

        strFilter &= numLumaSpatial.Value.ToString

        strFilter &= ":" & numChromaSpatial.Value.ToString
        strFilter &= ":" & numLumaTemporal.Value.ToString
        strFilter &= ":" & numChromaTemporal.Value.ToString

        frmVF.txtExtraOptions.AppendText(strFilter)
        Me.Close()
    End Sub

    Private Sub numLumaSpatial_ValueChanged(sender As Object, e As EventArgs) Handles numLumaSpatial.ValueChanged
        SetChromaTempStrength()
    End Sub

    Private Sub numChromaSpatial_ValueChanged(sender As Object, e As EventArgs) Handles numChromaSpatial.ValueChanged
        SetChromaTempStrength()
    End Sub
    Private Sub numLumaTemporal_ValueChanged(sender As Object, e As EventArgs) Handles numLumaTemporal.ValueChanged
        SetChromaTempStrength()
    End Sub

    Public Sub SetChromaTempStrength()

        ' A zero luma spatial value would divide by zero, so chroma temporal is left as it is.
        If numLumaSpatial.Value = 0 Then Exit Sub
        ' Example: luma temporal 6, chroma spatial 3 and luma spatial 4 give 6*3/4 = 4.5, capped
        ' at the control's maximum.
        numChromaTemporal.Value = Math.Min(((numLumaTemporal.Value * numChromaSpatial.Value) / numLumaSpatial.Value), numChromaTemporal.Maximum)

    End Sub
End Class
