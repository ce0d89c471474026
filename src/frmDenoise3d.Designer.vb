<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDenoise3d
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
        Me.numLumaSpatial = New System.Windows.Forms.NumericUpDown()
        Me.lblNum1 = New System.Windows.Forms.Label()
        Me.numChromaSpatial = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
        Me.chkHQ = New System.Windows.Forms.CheckBox()
        Me.numChromaTemporal = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numLumaTemporal = New System.Windows.Forms.NumericUpDown()
        CType(Me.numLumaSpatial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numChromaSpatial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pForm.SuspendLayout()
        CType(Me.numChromaTemporal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLumaTemporal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(95, 158)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 30)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'numLumaSpatial
        '
        Me.numLumaSpatial.DecimalPlaces = 1
        Me.numLumaSpatial.Location = New System.Drawing.Point(149, 3)
        Me.numLumaSpatial.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numLumaSpatial.Name = "numLumaSpatial"
        Me.numLumaSpatial.Size = New System.Drawing.Size(80, 21)
        Me.numLumaSpatial.TabIndex = 1
        Me.numLumaSpatial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numLumaSpatial.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'lblNum1
        '
        Me.lblNum1.AutoSize = True
        Me.lblNum1.Location = New System.Drawing.Point(3, 4)
        Me.lblNum1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.lblNum1.Name = "lblNum1"
        Me.lblNum1.Size = New System.Drawing.Size(116, 13)
        Me.lblNum1.TabIndex = 0
        Me.lblNum1.Text = "Luma Spatial Strength:"
        '
        'numChromaSpatial
        '
        Me.numChromaSpatial.DecimalPlaces = 1
        Me.numChromaSpatial.Location = New System.Drawing.Point(149, 30)
        Me.numChromaSpatial.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numChromaSpatial.Name = "numChromaSpatial"
        Me.numChromaSpatial.Size = New System.Drawing.Size(80, 21)
        Me.numChromaSpatial.TabIndex = 1
        Me.numChromaSpatial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numChromaSpatial.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 31)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Chroma Spatial Strength:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 58)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Luma Temporal Strength:"
        '
        'pForm
        '
        Me.pForm.ColumnCount = 2
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.Controls.Add(Me.chkHQ, 0, 4)
        Me.pForm.Controls.Add(Me.numChromaTemporal, 1, 3)
        Me.pForm.Controls.Add(Me.Label3, 0, 3)
        Me.pForm.Controls.Add(Me.numLumaTemporal, 1, 2)
        Me.pForm.Controls.Add(Me.Label2, 0, 2)
        Me.pForm.Controls.Add(Me.numChromaSpatial, 1, 1)
        Me.pForm.Controls.Add(Me.numLumaSpatial, 1, 0)
        Me.pForm.Controls.Add(Me.Label1, 0, 1)
        Me.pForm.Controls.Add(Me.lblNum1, 0, 0)
        Me.pForm.Location = New System.Drawing.Point(1, 3)
        Me.pForm.Name = "pForm"
        Me.pForm.RowCount = 5
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pForm.Size = New System.Drawing.Size(277, 149)
        Me.pForm.TabIndex = 3
        '
        'chkHQ
        '
        Me.chkHQ.AutoSize = True
        Me.pForm.SetColumnSpan(Me.chkHQ, 2)
        Me.chkHQ.Location = New System.Drawing.Point(3, 113)
        Me.chkHQ.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkHQ.Name = "chkHQ"
        Me.chkHQ.Size = New System.Drawing.Size(178, 17)
        Me.chkHQ.TabIndex = 4
        Me.chkHQ.Text = "High quality processing (slower)"
        Me.chkHQ.UseVisualStyleBackColor = True
        '
        'numChromaTemporal
        '
        Me.numChromaTemporal.DecimalPlaces = 1
        Me.numChromaTemporal.Location = New System.Drawing.Point(149, 84)
        Me.numChromaTemporal.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numChromaTemporal.Name = "numChromaTemporal"
        Me.numChromaTemporal.Size = New System.Drawing.Size(80, 21)
        Me.numChromaTemporal.TabIndex = 5
        Me.numChromaTemporal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numChromaTemporal.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 85)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Chroma Temporal Strength:"
        '
        'numLumaTemporal
        '
        Me.numLumaTemporal.DecimalPlaces = 1
        Me.numLumaTemporal.Location = New System.Drawing.Point(149, 57)
        Me.numLumaTemporal.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numLumaTemporal.Name = "numLumaTemporal"
        Me.numLumaTemporal.Size = New System.Drawing.Size(80, 21)
        Me.numLumaTemporal.TabIndex = 3
        Me.numLumaTemporal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numLumaTemporal.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'frmDenoise3d
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(282, 196)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.pForm)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDenoise3d"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "   "
        CType(Me.numLumaSpatial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numChromaSpatial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        CType(Me.numChromaTemporal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLumaTemporal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents numChromaSpatial As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numLumaSpatial As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNum1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents numChromaTemporal As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numLumaTemporal As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkHQ As System.Windows.Forms.CheckBox
End Class
