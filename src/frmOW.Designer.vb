<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOW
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
        Me.numDepth = New System.Windows.Forms.NumericUpDown
        Me.lblNum1 = New System.Windows.Forms.Label
        Me.numLuma = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.pForm = New System.Windows.Forms.TableLayoutPanel
        Me.numChroma = New System.Windows.Forms.NumericUpDown
        CType(Me.numDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLuma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pForm.SuspendLayout()
        CType(Me.numChroma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Location = New System.Drawing.Point(57, 110)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 30)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'numDepth
        '
        Me.numDepth.Location = New System.Drawing.Point(110, 3)
        Me.numDepth.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numDepth.Name = "numDepth"
        Me.numDepth.Size = New System.Drawing.Size(80, 23)
        Me.numDepth.TabIndex = 1
        Me.numDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDepth.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'lblNum1
        '
        Me.lblNum1.AutoSize = True
        Me.lblNum1.Location = New System.Drawing.Point(3, 4)
        Me.lblNum1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblNum1.Name = "lblNum1"
        Me.lblNum1.Size = New System.Drawing.Size(42, 15)
        Me.lblNum1.TabIndex = 0
        Me.lblNum1.Text = "Depth:"
        '
        'numLuma
        '
        Me.numLuma.DecimalPlaces = 1
        Me.numLuma.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numLuma.Location = New System.Drawing.Point(110, 32)
        Me.numLuma.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numLuma.Name = "numLuma"
        Me.numLuma.Size = New System.Drawing.Size(80, 23)
        Me.numLuma.TabIndex = 1
        Me.numLuma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numLuma.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 33)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Luma Strength:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 62)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Chroma Strength:"
        '
        'pForm
        '
        Me.pForm.ColumnCount = 2
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pForm.Controls.Add(Me.numChroma, 1, 2)
        Me.pForm.Controls.Add(Me.Label2, 0, 2)
        Me.pForm.Controls.Add(Me.numLuma, 1, 1)
        Me.pForm.Controls.Add(Me.numDepth, 1, 0)
        Me.pForm.Controls.Add(Me.Label1, 0, 1)
        Me.pForm.Controls.Add(Me.lblNum1, 0, 0)
        Me.pForm.Location = New System.Drawing.Point(5, 5)
        Me.pForm.Name = "pForm"
        Me.pForm.RowCount = 3
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pForm.Size = New System.Drawing.Size(270, 97)
        Me.pForm.TabIndex = 3
        '
        'numChroma
        '
        Me.numChroma.DecimalPlaces = 1
        Me.numChroma.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numChroma.Location = New System.Drawing.Point(110, 61)
        Me.numChroma.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numChroma.Name = "numChroma"
        Me.numChroma.Size = New System.Drawing.Size(80, 23)
        Me.numChroma.TabIndex = 3
        Me.numChroma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numChroma.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'frmOW
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(214, 149)
        Me.Controls.Add(Me.pForm)
        Me.Controls.Add(Me.cmdOK)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmOW"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "   "
        CType(Me.numDepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLuma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        CType(Me.numChroma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents numLuma As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numDepth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNum1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents numChroma As System.Windows.Forms.NumericUpDown
End Class
