<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNR
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdOK = New System.Windows.Forms.Button
        Me.numStrength = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.pForm = New System.Windows.Forms.TableLayoutPanel
        CType(Me.numStrength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Location = New System.Drawing.Point(36, 58)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 30)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'numStrength
        '
        Me.numStrength.Location = New System.Drawing.Point(64, 3)
        Me.numStrength.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numStrength.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numStrength.Name = "numStrength"
        Me.numStrength.Size = New System.Drawing.Size(80, 23)
        Me.numStrength.TabIndex = 1
        Me.numStrength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numStrength.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Strength:"
        '
        'pForm
        '
        Me.pForm.ColumnCount = 2
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pForm.Controls.Add(Me.numStrength, 1, 1)
        Me.pForm.Controls.Add(Me.Label1, 0, 1)
        Me.pForm.Location = New System.Drawing.Point(5, 5)
        Me.pForm.Name = "pForm"
        Me.pForm.RowCount = 5
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pForm.Size = New System.Drawing.Size(173, 36)
        Me.pForm.TabIndex = 3
        '
        'frmNR
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(172, 96)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.pForm)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmNR"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "   "
        CType(Me.numStrength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents numStrength As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
End Class
