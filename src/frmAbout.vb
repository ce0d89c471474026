''' <summary>
''' Fills the about window's caption, labels and picture from the application's assembly information
''' and resources when Initialize is called.
''' </summary>
Public Class frmAbout

    Public Sub Initialize()
        Me.Text = "About " & My.Application.Info.Title
        lblTitle.Text = My.Application.Info.Title & " v" & My.Application.Info.Version.ToString
        lblDescription.Text = My.Application.Info.Description & vbCrLf & vbCrLf & My.Application.Info.Copyright
        imgAbout.Image = My.Resources.About
    End Sub

End Class
