''' <summary>
''' Holds the APE compression level for mac.exe, derived from the compression combo's index. Cancel
''' restores the control values captured into an XML document on Load, via getSettings and
''' setSettings.
''' </summary>
Public Class frmAPE

    Private CancelBackup As New Xml.XmlDocument

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    ''' <summary>
    ''' Options for mac.exe, after source and target: " -c1000" (fast) to " -c5000" (insane).
    ''' </summary>
    Public Function APEOptions() As String
        ' Index 0 gives " -c1000" and index 4 " -c5000". With no selection (-1) the result is "
        ' -c0".
        Return " -c" & ((cmbCompression.SelectedIndex + 1) * 1000).ToString
    End Function

    Private Sub frmAPE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clears the previous capture so the document holds a single "Profile" root.
        CancelBackup.RemoveAll()
        CancelBackup.AppendChild(CancelBackup.CreateElement("Profile"))
        getSettings(Me, CancelBackup, CancelBackup.DocumentElement)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        setSettings(Me, CancelBackup, CancelBackup.DocumentElement)
    End Sub

End Class
