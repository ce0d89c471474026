<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatrixEditor
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblFile = New System.Windows.Forms.Label
        Me.cmbFile = New System.Windows.Forms.ComboBox
        Me.cmdNew = New System.Windows.Forms.Button
        Me.cmbMatrix = New System.Windows.Forms.ComboBox
        Me.dgvMatrix = New System.Windows.Forms.DataGridView
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        CType(Me.dgvMatrix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(10, 14)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(60, 20)
        Me.lblFile.Text = "Matrix:"
        '
        'cmbFile
        '
        Me.cmbFile.Location = New System.Drawing.Point(70, 10)
        Me.cmbFile.Name = "cmbFile"
        Me.cmbFile.Size = New System.Drawing.Size(240, 23)
        '
        'cmdNew
        '
        Me.cmdNew.Location = New System.Drawing.Point(316, 8)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(80, 27)
        Me.cmdNew.Text = "New"
        '
        'cmbMatrix
        '
        Me.cmbMatrix.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMatrix.Location = New System.Drawing.Point(70, 42)
        Me.cmbMatrix.Name = "cmbMatrix"
        Me.cmbMatrix.Size = New System.Drawing.Size(240, 23)
        '
        'dgvMatrix
        '
        Me.dgvMatrix.AllowUserToAddRows = False
        Me.dgvMatrix.AllowUserToDeleteRows = False
        Me.dgvMatrix.AllowUserToResizeColumns = False
        Me.dgvMatrix.AllowUserToResizeRows = False
        Me.dgvMatrix.ColumnHeadersVisible = False
        Me.dgvMatrix.ColumnCount = 8
        Me.dgvMatrix.Location = New System.Drawing.Point(10, 74)
        Me.dgvMatrix.Name = "dgvMatrix"
        Me.dgvMatrix.RowHeadersVisible = False
        Me.dgvMatrix.Size = New System.Drawing.Size(386, 210)
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(190, 292)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(100, 30)
        Me.cmdSave.Text = "Save"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(296, 292)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 30)
        Me.cmdClose.Text = "Close"
        '
        'frmMatrixEditor
        '
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(406, 332)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.cmbFile)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmbMatrix)
        Me.Controls.Add(Me.dgvMatrix)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMatrixEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Matrix Editor"
        CType(Me.dgvMatrix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents cmbFile As System.Windows.Forms.ComboBox
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents cmbMatrix As System.Windows.Forms.ComboBox
    Friend WithEvents dgvMatrix As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
