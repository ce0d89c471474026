''' <summary>
''' Appends one Xvid zone, "frame,w,weight" or "frame,q,quantizer", to the zone list of
''' frmLibxvid; zones are separated by "/".
''' </summary>
Public Class frmAddZoneXVID

    Public Sub Initialize()
        optWeight.Checked = True
        SetValueRange()
    End Sub

    Public ReadOnly Property Zone() As String
        Get
            If optWeight.Checked Then
                ' Weight with two decimals, e.g. "250,w,1.00".
                Return numFrame.Value.ToString & ",w," & numValue.Value.ToString("0.00", CULTURE_EN_US)
            Else
                ' Quantizer with one decimal, e.g. "250,q,4.0".
                Return numFrame.Value.ToString & ",q," & numValue.Value.ToString("0.0", CULTURE_EN_US)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Weight ranges over 0.01–2 with default 1, quantizer over 2–31 with default 4. Each mode
    ''' switch resets the value.
    ''' </summary>
    Private Sub SetValueRange() Handles optWeight.CheckedChanged
        If optWeight.Checked Then
            numValue.DecimalPlaces = 2 : numValue.Increment = 0.1D
            numValue.Minimum = 0.01D : numValue.Maximum = 2 : numValue.Value = 1
        Else
            numValue.DecimalPlaces = 1 : numValue.Increment = 1
            numValue.Minimum = 2 : numValue.Maximum = 31 : numValue.Value = 4
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Separates zones with "/" only when the list is not empty.
        If frmLibxvid.txtZones.Text.Trim <> "" Then frmLibxvid.txtZones.AppendText("/")
        frmLibxvid.txtZones.AppendText(Zone)
    End Sub

End Class
