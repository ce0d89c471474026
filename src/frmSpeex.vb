''' <summary>
''' Holds the speexenc settings. SpeexOptions turns the band, quality and VBR controls into a
''' command-line fragment. On Load all control values are copied into an XML document, so that
''' Cancel can write them back with setSettings.
''' </summary>
Public Class frmSpeex

    Private CancelBackup As New Xml.XmlDocument

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    ''' <summary>
    ''' Options for speexenc.exe, e.g. " -w --quality 8 --vbr". With "auto" the encoder picks the
    ''' band from the sampling rate.
    ''' </summary>
    Public Function SpeexOptions() As String
        Dim s As String = ""
        Select Case cmbBand.Text
            ' Any other band text, such as auto, adds no band switch.
            Case "narrowband" : s &= " -n"
            Case "wideband" : s &= " -w"
            Case "ultra-wideband" : s &= " -u"
        End Select
        ' Format "0" with CULTURE_EN_US gives a whole number, such as "8", whatever the thread's
        ' culture.
        s &= " --quality " & numQuality.Value.ToString("0", CULTURE_EN_US)
        If chkVBR.Checked Then s &= " --vbr"
        Return s
    End Function

    Private Sub frmSpeex_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The snapshot is rebuilt from an empty document on each Load, under a fresh Profile root.
        CancelBackup.RemoveAll()
        CancelBackup.AppendChild(CancelBackup.CreateElement("Profile"))
        getSettings(Me, CancelBackup, CancelBackup.DocumentElement)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        setSettings(Me, CancelBackup, CancelBackup.DocumentElement)
    End Sub

End Class
