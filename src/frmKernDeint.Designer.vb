<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKernDeint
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
        Me.numThreshold = New System.Windows.Forms.NumericUpDown()
        Me.lblNum1 = New System.Windows.Forms.Label()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
        Me.chkPaint = New System.Windows.Forms.CheckBox()
        Me.chkSwap = New System.Windows.Forms.CheckBox()
        Me.chkAdditional = New System.Windows.Forms.CheckBox()
        Me.chkTwoWay = New System.Windows.Forms.CheckBox()
        CType(Me.numThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Location = New System.Drawing.Point(99, 143)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 33)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'numThreshold
        '
        Me.numThreshold.Location = New System.Drawing.Point(72, 3)
        Me.numThreshold.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numThreshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numThreshold.Name = "numThreshold"
        Me.numThreshold.Size = New System.Drawing.Size(80, 23)
        Me.numThreshold.TabIndex = 1
        Me.numThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numThreshold.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblNum1
        '
        Me.lblNum1.AutoSize = True
        Me.lblNum1.Location = New System.Drawing.Point(3, 4)
        Me.lblNum1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblNum1.Name = "lblNum1"
        Me.lblNum1.Size = New System.Drawing.Size(63, 15)
        Me.lblNum1.TabIndex = 0
        Me.lblNum1.Text = "Threshold:"
        '
        'pForm
        '
        Me.pForm.ColumnCount = 2
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.Controls.Add(Me.numThreshold, 1, 0)
        Me.pForm.Controls.Add(Me.lblNum1, 0, 0)
        Me.pForm.Controls.Add(Me.chkPaint, 0, 1)
        Me.pForm.Controls.Add(Me.chkSwap, 0, 2)
        Me.pForm.Controls.Add(Me.chkAdditional, 0, 3)
        Me.pForm.Controls.Add(Me.chkTwoWay, 0, 4)
        Me.pForm.Location = New System.Drawing.Point(3, 3)
        Me.pForm.Name = "pForm"
        Me.pForm.RowCount = 5
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.Size = New System.Drawing.Size(294, 134)
        Me.pForm.TabIndex = 3
        '
        'chkPaint
        '
        Me.chkPaint.AutoSize = True
        Me.pForm.SetColumnSpan(Me.chkPaint, 2)
        Me.chkPaint.Location = New System.Drawing.Point(8, 37)
        Me.chkPaint.Margin = New System.Windows.Forms.Padding(8, 8, 3, 3)
        Me.chkPaint.Name = "chkPaint"
        Me.chkPaint.Size = New System.Drawing.Size(226, 19)
        Me.chkPaint.TabIndex = 6
        Me.chkPaint.Text = "Paint pixels exceeding threshold white"
        Me.chkPaint.UseVisualStyleBackColor = True
        '
        'chkSwap
        '
        Me.chkSwap.AutoSize = True
        Me.pForm.SetColumnSpan(Me.chkSwap, 2)
        Me.chkSwap.Location = New System.Drawing.Point(8, 59)
        Me.chkSwap.Margin = New System.Windows.Forms.Padding(8, 0, 3, 3)
        Me.chkSwap.Name = "chkSwap"
        Me.chkSwap.Size = New System.Drawing.Size(85, 19)
        Me.chkSwap.TabIndex = 7
        Me.chkSwap.Text = "Swap fields"
        Me.chkSwap.UseVisualStyleBackColor = True
        '
        'chkAdditional
        '
        Me.chkAdditional.AutoSize = True
        Me.pForm.SetColumnSpan(Me.chkAdditional, 2)
        Me.chkAdditional.Location = New System.Drawing.Point(8, 81)
        Me.chkAdditional.Margin = New System.Windows.Forms.Padding(8, 0, 3, 3)
        Me.chkAdditional.Name = "chkAdditional"
        Me.chkAdditional.Size = New System.Drawing.Size(143, 19)
        Me.chkAdditional.TabIndex = 8
        Me.chkAdditional.Text = "Additional sharpening"
        Me.chkAdditional.UseVisualStyleBackColor = True
        '
        'chkTwoWay
        '
        Me.chkTwoWay.AutoSize = True
        Me.pForm.SetColumnSpan(Me.chkTwoWay, 2)
        Me.chkTwoWay.Location = New System.Drawing.Point(8, 103)
        Me.chkTwoWay.Margin = New System.Windows.Forms.Padding(8, 0, 3, 3)
        Me.chkTwoWay.Name = "chkTwoWay"
        Me.chkTwoWay.Size = New System.Drawing.Size(135, 19)
        Me.chkTwoWay.TabIndex = 9
        Me.chkTwoWay.Text = "Two way sharpening"
        Me.chkTwoWay.UseVisualStyleBackColor = True
        '
        'frmKernDeint
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(298, 185)
        Me.Controls.Add(Me.pForm)
        Me.Controls.Add(Me.cmdOK)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmKernDeint"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "   "
        CType(Me.numThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents numThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNum1 As System.Windows.Forms.Label
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkPaint As System.Windows.Forms.CheckBox
    Friend WithEvents chkSwap As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdditional As System.Windows.Forms.CheckBox
    Friend WithEvents chkTwoWay As System.Windows.Forms.CheckBox
End Class
