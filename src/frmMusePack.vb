''' <summary>
''' Holds the MusePack settings and turns the quality value into an mpcenc option with one decimal
''' and a dot. On load, getSettings records the form's controls in an XML document, and Cancel hands
''' it to setSettings, undoing edits made since the form opened.
''' </summary>
Public Class frmMusePack

    Private CancelBackup As New Xml.XmlDocument

    Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    ''' <summary>
    ''' Options for mpcenc.exe, e.g. " --quality 5.0".
    ''' </summary>
    Public Function MusePackOptions() As String
        Return " --quality " & numQuality.Value.ToString("0.0", CULTURE_EN_US)
    End Function

    Private Sub frmMusePack_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CancelBackup.RemoveAll()
        CancelBackup.AppendChild(CancelBackup.CreateElement("Profile"))
        getSettings(Me, CancelBackup, CancelBackup.DocumentElement)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        setSettings(Me, CancelBackup, CancelBackup.DocumentElement)
    End Sub

End Class
