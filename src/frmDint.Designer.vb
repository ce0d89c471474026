<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDint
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
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.numDifference = New System.Windows.Forms.NumericUpDown()
        Me.lblNum1 = New System.Windows.Forms.Label()
        Me.numThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.numDifference, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Location = New System.Drawing.Point(158, 103)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 30)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'numDifference
        '
        Me.numDifference.DecimalPlaces = 1
        Me.numDifference.Location = New System.Drawing.Point(271, 3)
        Me.numDifference.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numDifference.Maximum = New Decimal(New Integer() {10, 0, 0, 65536})
        Me.numDifference.Name = "numDifference"
        Me.numDifference.Size = New System.Drawing.Size(80, 23)
        Me.numDifference.TabIndex = 1
        Me.numDifference.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDifference.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblNum1
        '
        Me.lblNum1.AutoSize = True
        Me.lblNum1.Location = New System.Drawing.Point(3, 4)
        Me.lblNum1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblNum1.Name = "lblNum1"
        Me.lblNum1.Size = New System.Drawing.Size(262, 15)
        Me.lblNum1.TabIndex = 0
        Me.lblNum1.Text = "Relative difference between neighbouring pixels:"
        '
        'numThreshold
        '
        Me.numThreshold.DecimalPlaces = 2
        Me.numThreshold.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numThreshold.Location = New System.Drawing.Point(271, 32)
        Me.numThreshold.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numThreshold.Maximum = New Decimal(New Integer() {10, 0, 0, 65536})
        Me.numThreshold.Name = "numThreshold"
        Me.numThreshold.Size = New System.Drawing.Size(80, 23)
        Me.numThreshold.TabIndex = 1
        Me.numThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numThreshold.Value = New Decimal(New Integer() {15, 0, 0, 131072})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 33)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(229, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "What part of the image has to be detected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "as interlaced to drop the f" & _
    "rame:"
        '
        'pForm
        '
        Me.pForm.ColumnCount = 2
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.Controls.Add(Me.numThreshold, 1, 1)
        Me.pForm.Controls.Add(Me.numDifference, 1, 0)
        Me.pForm.Controls.Add(Me.Label1, 0, 1)
        Me.pForm.Controls.Add(Me.lblNum1, 0, 0)
        Me.pForm.Location = New System.Drawing.Point(5, 5)
        Me.pForm.Name = "pForm"
        Me.pForm.RowCount = 2
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pForm.Size = New System.Drawing.Size(408, 82)
        Me.pForm.TabIndex = 3
        '
        'frmDint
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(416, 140)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.pForm)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDint"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "   "
        CType(Me.numDifference, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents numThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numDifference As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNum1 As System.Windows.Forms.Label
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
End Class
