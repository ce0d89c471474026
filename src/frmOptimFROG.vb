''' <summary>
''' Holds the OptimFROG mode and puts the combo text unchanged into the ofr option string. Loading
''' records the controls in an XML document through getSettings, and Cancel restores them through
''' setSettings.
''' </summary>
Public Class frmOptimFROG

    Private CancelBackup As New Xml.XmlDocument

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    ''' <summary>
    ''' Options for ofr.exe, e.g. " --mode normal".
    ''' </summary>
    Public Function OptimFROGOptions() As String
        Return " --mode " & cmbMode.Text
    End Function

    Private Sub frmOptimFROG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CancelBackup.RemoveAll()
        CancelBackup.AppendChild(CancelBackup.CreateElement("Profile"))
        getSettings(Me, CancelBackup, CancelBackup.DocumentElement)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        setSettings(Me, CancelBackup, CancelBackup.DocumentElement)
    End Sub

End Class
