''' <summary>
''' Builds ",spp=quality:forceQP:mode" from the dialog's controls, appends it to frmVF's
''' extra-options box and closes. Initialize should run first, so numbers format under CULTURE_EN_US
''' and the mode starts at index 0.
''' </summary>
Public Class frmSPP
    Public Sub Initialize()
        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        cmbMode.SelectedIndex = 0
    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim sTemp As String = ""
        ' The leading comma separates this entry from whatever text the box already holds.
        sTemp &= ",spp="
        sTemp &= numQuality.Value.ToString
        sTemp &= ":" & numForceQP.Value.ToString
        If chkUseBFrameQP.Checked Then
            ' Checking the B-frame box adds 4 to the mode, so Soft Thresholding (index 1) becomes
            ' 5.
            sTemp &= ":" & (cmbMode.SelectedIndex + 4).ToString
        Else
            sTemp &= ":" & cmbMode.SelectedIndex.ToString
        End If
        ' AppendText adds to the end of the box without replacing its existing text.
        frmVF.txtExtraOptions.AppendText(sTemp)
        Me.Close()
    End Sub
End Class
