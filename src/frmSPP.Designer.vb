<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSPP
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
        Me.cmbMode = New System.Windows.Forms.ComboBox()
        Me.chkUseBFrameQP = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.numQuality = New System.Windows.Forms.NumericUpDown()
        Me.lblNum1 = New System.Windows.Forms.Label()
        Me.numForceQP = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.numQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numForceQP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbMode
        '
        Me.cmbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMode.FormattingEnabled = True
        Me.cmbMode.Items.AddRange(New Object() {"Hard Thresholding", "Soft Thresholding"})
        Me.cmbMode.Location = New System.Drawing.Point(67, 61)
        Me.cmbMode.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.cmbMode.Name = "cmbMode"
        Me.cmbMode.Size = New System.Drawing.Size(169, 23)
        Me.cmbMode.TabIndex = 1
        '
        'chkUseBFrameQP
        '
        Me.chkUseBFrameQP.AutoSize = True
        Me.pForm.SetColumnSpan(Me.chkUseBFrameQP, 2)
        Me.chkUseBFrameQP.Location = New System.Drawing.Point(5, 97)
        Me.chkUseBFrameQP.Margin = New System.Windows.Forms.Padding(5, 10, 3, 3)
        Me.chkUseBFrameQP.Name = "chkUseBFrameQP"
        Me.chkUseBFrameQP.Size = New System.Drawing.Size(168, 19)
        Me.chkUseBFrameQP.TabIndex = 0
        Me.chkUseBFrameQP.Text = "Use QP from B-frames also"
        Me.chkUseBFrameQP.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Location = New System.Drawing.Point(86, 136)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(92, 29)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'numQuality
        '
        Me.numQuality.Location = New System.Drawing.Point(67, 3)
        Me.numQuality.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numQuality.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numQuality.Name = "numQuality"
        Me.numQuality.Size = New System.Drawing.Size(80, 23)
        Me.numQuality.TabIndex = 1
        Me.numQuality.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numQuality.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblNum1
        '
        Me.lblNum1.AutoSize = True
        Me.lblNum1.Location = New System.Drawing.Point(3, 4)
        Me.lblNum1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblNum1.Name = "lblNum1"
        Me.lblNum1.Size = New System.Drawing.Size(48, 15)
        Me.lblNum1.TabIndex = 0
        Me.lblNum1.Text = "Quality:"
        '
        'numForceQP
        '
        Me.numForceQP.Location = New System.Drawing.Point(67, 32)
        Me.numForceQP.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numForceQP.Maximum = New Decimal(New Integer() {51, 0, 0, 0})
        Me.numForceQP.Name = "numForceQP"
        Me.numForceQP.Size = New System.Drawing.Size(80, 23)
        Me.numForceQP.TabIndex = 1
        Me.numForceQP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 33)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Force QP:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 62)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Mode:"
        '
        'pForm
        '
        Me.pForm.ColumnCount = 2
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.Controls.Add(Me.chkUseBFrameQP, 0, 3)
        Me.pForm.Controls.Add(Me.cmbMode, 1, 2)
        Me.pForm.Controls.Add(Me.Label2, 0, 2)
        Me.pForm.Controls.Add(Me.numForceQP, 1, 1)
        Me.pForm.Controls.Add(Me.numQuality, 1, 0)
        Me.pForm.Controls.Add(Me.Label1, 0, 1)
        Me.pForm.Controls.Add(Me.lblNum1, 0, 0)
        Me.pForm.Location = New System.Drawing.Point(5, 5)
        Me.pForm.Name = "pForm"
        Me.pForm.RowCount = 4
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.Size = New System.Drawing.Size(269, 125)
        Me.pForm.TabIndex = 3
        '
        'frmSPP
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(267, 175)
        Me.Controls.Add(Me.pForm)
        Me.Controls.Add(Me.cmdOK)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSPP"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "   "
        CType(Me.numQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numForceQP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbMode As System.Windows.Forms.ComboBox
    Friend WithEvents chkUseBFrameQP As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents numForceQP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNum1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
End Class
