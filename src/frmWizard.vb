''' <summary>
''' Walks through the three steps of an encode on one page: add the files, pick the output format
''' of the current encoder and the output folder, then start.
''' </summary>
Public Class frmWizard

    ''' <summary>
    ''' Set only by Start. FormClosed starts the encode only when it is True, so closing the window
    ''' any other way starts nothing.
    ''' </summary>
    Private StartRequested As Boolean

    Private Sub frmWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        StartRequested = False
        cmbContainer.Items.Clear()
        ' The container list is a copy of the main form's, with the same item selected.
        For Each item As Object In frmMain.cmbContainer.Items
            cmbContainer.Items.Add(item)
        Next
        cmbContainer.SelectedItem = frmMain.cmbContainer.SelectedItem
        txtOutputFolder.Text = OutputFolder
        ShowFileCount()
    End Sub

    Private Sub ShowFileCount()
        lblFiles.Text = frmMain.lvFiles.Items.Count.ToString & " file(s) in the list"
    End Sub

    Private Sub cmdAddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddFiles.Click
        If frmMain.dlgAddFiles.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim files As New List(Of FileToAdd)
            For Each file As String In frmMain.dlgAddFiles.FileNames
                ' Files are handed on with an empty second value. The count is refreshed even when
                ' the dialog is cancelled.
                files.Add(New FileToAdd(file, ""))
            Next
            frmIndex.AddFiles(files)
        End If
        ShowFileCount()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        frmMain.dlgOutputFolder.SelectedPath = txtOutputFolder.Text
        If frmMain.dlgOutputFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then txtOutputFolder.Text = frmMain.dlgOutputFolder.SelectedPath
    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        ' Container and output folder reach the main form only here. Files added earlier stay in
        ' the list either way.
        If cmbContainer.SelectedItem IsNot Nothing Then frmMain.cmbContainer.SelectedItem = cmbContainer.SelectedItem
        OutputFolder = txtOutputFolder.Text
        StartRequested = True
        Me.Close()
    End Sub

    Private Sub frmWizard_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The encode starts after the form has closed.
        If StartRequested Then frmMain.StartEncode()
    End Sub

End Class
