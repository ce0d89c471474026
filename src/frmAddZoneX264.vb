''' <summary>
''' Appends one x264 zone, "start,end,q=quantizer" or "start,end,b=bitrate factor", to the zone
''' list of frmLibx264; zones are separated by "/".
''' </summary>
Public Class frmAddZoneX264

    Public Sub Initialize()
        ' Checking quantizer mode here also triggers SetValueRange through its handler when the
        ' state changes; the explicit call covers the case where it was already checked.
        optQuantizer.Checked = True
        SetValueRange()
    End Sub

    Public ReadOnly Property Zone() As String
        Get
            ' Frame numbers come first, e.g. "100,500".
            Dim s As String = numStart.Value.ToString & "," & numEnd.Value.ToString
            If optQuantizer.Checked Then
                ' The quantizer is a whole number, e.g. "100,500,q=20".
                Return s & ",q=" & CInt(numValue.Value).ToString
            Else
                ' Two decimals with the CULTURE_EN_US culture, e.g. "100,500,b=0.80".
                Return s & ",b=" & numValue.Value.ToString("0.00", CULTURE_EN_US)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Runs for both option buttons, since checking one unchecks optQuantizer. Each switch resets
    ''' the value to that mode's default.
    ''' </summary>
    Private Sub SetValueRange() Handles optQuantizer.CheckedChanged
        If optQuantizer.Checked Then
            numValue.DecimalPlaces = 0 : numValue.Increment = 1
            numValue.Minimum = 0 : numValue.Maximum = 51 : numValue.Value = 20
        Else
            numValue.DecimalPlaces = 2 : numValue.Increment = 0.1D
            numValue.Minimum = 0.01D : numValue.Maximum = 100 : numValue.Value = 1
        End If
    End Sub

    Private Sub numStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numStart.ValueChanged
        ' Keeps the end frame no earlier than the start frame.
        If numEnd.Value < numStart.Value Then numEnd.Value = numStart.Value
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If numEnd.Value < numStart.Value Then numEnd.Value = numStart.Value
        ' A "/" goes in only between zones, e.g. "0,100,q=20/200,300,b=1.50".
        If frmLibx264.txtZones.Text.Trim <> "" Then frmLibx264.txtZones.AppendText("/")
        frmLibx264.txtZones.AppendText(Zone)
    End Sub

End Class
