' Builds a post-processing filter option string from this form's controls and appends it to the
' extra-options text box on frmVF. The Load handler selects the Default preset and the first
' deinterlacer. The CheckedChanged handlers enable each dependent input only while its checkbox or
' the custom option is on. cmdOK_Click either takes one preset name or joins "/"-prefixed
' subfilters, drops the first slash, and wraps the result in the syntax for the current
' VideoEncoder.Name.
Imports System.Threading
''' <summary>
''' The form that generates post processing video filters.
''' </summary>
Public Class frmPP
    ''' <summary>
    ''' Initializes the frmPP.
    ''' </summary>
    Public Sub Initialize()
        ' Sets the current thread's culture, which governs how the Decimal values are written by
        ' ToString later in cmdOK_Click.
        Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Private Sub frmPostProcessing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        optDefault.Checked = True
        ' Gives the combo a valid index, so a deinterlacer is always chosen if custom
        ' deinterlacing is ticked.
        cmbDeinterlace.SelectedIndex = 0
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim ppstring As String = ""
        ' The presets are mutually exclusive, so the custom subfilters below are only read when
        ' none of the three presets is checked.
        If optDefault.Checked Then
            ppstring = ppstring + "default"
        ElseIf optFast.Checked Then
            ppstring = ppstring + "fast"
        ElseIf optHQ.Checked Then
            ppstring = ppstring + "ac"
        Else
            ' Each subfilter adds a leading "/"; for example, accurate horizontal deblocking with
            ' difference 2 and flatness 3 adds "/hadeblock:2:3".
            If chkHdeblock.Checked Then
                If chkHAdeblock.Checked Then
                    ppstring = ppstring + "/hadeblock:" + numHDifference.Value.ToString + _
                        ":" + numHFlatness.Value.ToString
                Else
                    ppstring = ppstring + "/hdeblock:" + numHDifference.Value.ToString + _
                        ":" + numHFlatness.Value.ToString
                End If
            End If
            If chkVdeblock.Checked Then
                If chkVAdeblock.Checked Then
                    ppstring = ppstring + "/vadeblock:" + numVDifference.Value.ToString + _
                        ":" + numVFlatness.Value.ToString
                Else
                    ppstring = ppstring + "/vdeblock:" + numVDifference.Value.ToString + _
                        ":" + numVFlatness.Value.ToString
                End If
            End If
            If chkDeInterlace.Checked Then
                ' Indexes must follow the combo's item order; an index outside 0 to 5 adds
                ' nothing.
                Select Case cmbDeinterlace.SelectedIndex
                    Case 0
                        ppstring = ppstring + "/mediandeint"
                    Case 1
                        ppstring = ppstring + "/linblenddeint"
                    Case 2
                        ppstring = ppstring + "/linipoldeint"
                    Case 3
                        ppstring = ppstring + "/cubicipoldeint"
                    Case 4
                        ppstring = ppstring + "/lowpass5"
                    Case 5
                        ppstring = ppstring + "/ffmpegdeint"
                End Select
            End If
            If chkTempNR.Checked Then
                ppstring = ppstring + "/tmpnoise:" + numThreshold1.Value.ToString + _
                ":" + numThreshold2.Value.ToString + ":" + numThreshold3.Value.ToString
            End If
            If chkDering.Checked Then
                ppstring = ppstring + "/dering"
            End If
            If chkAutolevels.Checked Then
                ppstring = ppstring + "/autolevels"
            End If
        End If

        ' Strips the separator from the first subfilter, so "/dering/autolevels" becomes
        ' "dering/autolevels". Preset names have no slash, and an empty custom string is skipped.
        If ppstring.Trim <> "" AndAlso ppstring.Substring(0, 1) = "/" Then
            ppstring = ppstring.Remove(0, 1)
        End If

        ' When the string is empty, mencoder gets ",pp" alone and ffmpeg2theora gets " --pp". Any
        ' other encoder name gets the string with no prefix.
        Select Case VideoEncoder.Name
            Case "mencoder"
                If ppstring.Trim <> "" Then
                    ppstring = ",pp=" + ppstring
                Else
                    ppstring = ",pp"
                End If
            Case "ffmpeg2theora"
                If ppstring.Trim <> "" Then
                    ppstring = " --pp " + ppstring
                Else
                    ppstring = " --pp"
                End If
        End Select

        ' Appends rather than replaces, so each OK adds another filter after the options already
        ' in the box.
        frmVF.txtExtraOptions.AppendText(ppstring)

        Me.Close()
    End Sub

    Private Sub chkHdeblock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHdeblock.CheckedChanged
        chkHAdeblock.Enabled = chkHdeblock.Checked
        numHDifference.Enabled = chkHdeblock.Checked
        numHFlatness.Enabled = chkHdeblock.Checked
    End Sub

    Private Sub chkVdeblock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVdeblock.CheckedChanged
        chkVAdeblock.Enabled = chkVdeblock.Checked
        numVDifference.Enabled = chkVdeblock.Checked
        numVFlatness.Enabled = chkVdeblock.Checked
    End Sub

    Private Sub optCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCustom.CheckedChanged
        ' Disabling the group only greys out its controls; their checked state remains but is
        ' ignored because the custom branch is not reached.
        grpSubfilters.Enabled = optCustom.Checked
    End Sub

    Private Sub chkTempNR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTempNR.CheckedChanged
        numThreshold1.Enabled = chkTempNR.Checked
        numThreshold2.Enabled = chkTempNR.Checked
        numThreshold3.Enabled = chkTempNR.Checked
    End Sub

    Private Sub chkDeInterlace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeInterlace.CheckedChanged
        cmbDeinterlace.Enabled = chkDeInterlace.Checked
    End Sub
End Class
