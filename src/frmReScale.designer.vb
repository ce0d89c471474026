<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReScale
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
        Me.components = New System.ComponentModel.Container
        Me.cmdOK = New System.Windows.Forms.Button
        Me.numWidth = New System.Windows.Forms.NumericUpDown
        Me.lblNum1 = New System.Windows.Forms.Label
        Me.numHeight = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblAlgo = New System.Windows.Forms.Label
        Me.cmbSWS = New System.Windows.Forms.ComboBox
        Me.cmdRoundUpWidth = New System.Windows.Forms.Button
        Me.cmdRoundUpHeight = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblFAR = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.numWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Location = New System.Drawing.Point(138, 317)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(120, 33)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'numWidth
        '
        Me.numWidth.Increment = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numWidth.Location = New System.Drawing.Point(158, 3)
        Me.numWidth.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numWidth.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.numWidth.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numWidth.Name = "numWidth"
        Me.numWidth.Size = New System.Drawing.Size(100, 28)
        Me.numWidth.TabIndex = 1
        Me.numWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numWidth.Value = New Decimal(New Integer() {480, 0, 0, 0})
        '
        'lblNum1
        '
        Me.lblNum1.AutoSize = True
        Me.lblNum1.Location = New System.Drawing.Point(3, 5)
        Me.lblNum1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblNum1.Name = "lblNum1"
        Me.lblNum1.Size = New System.Drawing.Size(91, 20)
        Me.lblNum1.TabIndex = 0
        Me.lblNum1.Text = "Frame width"
        '
        'numHeight
        '
        Me.numHeight.Increment = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numHeight.Location = New System.Drawing.Point(158, 42)
        Me.numHeight.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.numHeight.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.numHeight.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numHeight.Name = "numHeight"
        Me.numHeight.Size = New System.Drawing.Size(100, 28)
        Me.numHeight.TabIndex = 1
        Me.numHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numHeight.Value = New Decimal(New Integer() {272, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 44)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Frame height"
        '
        'lblAlgo
        '
        Me.lblAlgo.AutoSize = True
        Me.lblAlgo.Location = New System.Drawing.Point(3, 118)
        Me.lblAlgo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblAlgo.Name = "lblAlgo"
        Me.lblAlgo.Size = New System.Drawing.Size(90, 20)
        Me.lblAlgo.TabIndex = 106
        Me.lblAlgo.Text = "Scaling algo"
        '
        'cmbSWS
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbSWS, 2)
        Me.cmbSWS.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmbSWS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSWS.FormattingEnabled = True
        Me.cmbSWS.Items.AddRange(New Object() {"Fast bilinear", "Bilinear", "Bicubic (good quality)", "Experimental", "Nearest neighbor (bad quality)", "Area", "Luma bicubic / chroma bilinear", "Gauss", "SincR", "Lanczos", "Natural bicubic spline"})
        Me.cmbSWS.Location = New System.Drawing.Point(158, 116)
        Me.cmbSWS.MaxDropDownItems = 20
        Me.cmbSWS.Name = "cmbSWS"
        Me.cmbSWS.Size = New System.Drawing.Size(276, 28)
        Me.cmbSWS.TabIndex = 105
        '
        'cmdRoundUpWidth
        '
        Me.cmdRoundUpWidth.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdRoundUpWidth.Location = New System.Drawing.Point(334, 3)
        Me.cmdRoundUpWidth.Name = "cmdRoundUpWidth"
        Me.cmdRoundUpWidth.Size = New System.Drawing.Size(100, 33)
        Me.cmdRoundUpWidth.TabIndex = 107
        Me.cmdRoundUpWidth.Text = "16x"
        Me.cmdRoundUpWidth.UseVisualStyleBackColor = True
        '
        'cmdRoundUpHeight
        '
        Me.cmdRoundUpHeight.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdRoundUpHeight.Location = New System.Drawing.Point(334, 42)
        Me.cmdRoundUpHeight.Name = "cmdRoundUpHeight"
        Me.cmdRoundUpHeight.Size = New System.Drawing.Size(100, 33)
        Me.cmdRoundUpHeight.TabIndex = 108
        Me.cmdRoundUpHeight.Text = "16x"
        Me.cmdRoundUpHeight.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 173)
        Me.GroupBox1.TabIndex = 109
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Frame size"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 155.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 121.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblNum1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbSWS, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFAR, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAlgo, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.numHeight, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.numWidth, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdRoundUpHeight, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdRoundUpWidth, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 20)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(437, 150)
        Me.TableLayoutPanel1.TabIndex = 111
        '
        'lblFAR
        '
        Me.lblFAR.AutoSize = True
        Me.lblFAR.Location = New System.Drawing.Point(158, 83)
        Me.lblFAR.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblFAR.Name = "lblFAR"
        Me.lblFAR.Size = New System.Drawing.Size(44, 20)
        Me.lblFAR.TabIndex = 113
        Me.lblFAR.Text = "1.777"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 83)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 20)
        Me.Label2.TabIndex = 109
        Me.Label2.Text = "Frame aspect ratio :"
        Me.tt.SetToolTip(Me.Label2, "1.333 = 4/3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1.777 = 16/9")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 185)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(448, 84)
        Me.GroupBox2.TabIndex = 110
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Frame sizes supported by selected video codec"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 20)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "              "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(433, 40)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Width and height must be a multiple of 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Width and height must be a" & _
            " multiple of 16 for best compression" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'tt
        '
        Me.tt.IsBalloon = True
        Me.tt.UseAnimation = False
        Me.tt.UseFading = False
        '
        'frmReScale
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(463, 359)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdOK)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmReScale"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "   "
        CType(Me.numWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents numHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNum1 As System.Windows.Forms.Label
    Friend WithEvents lblAlgo As System.Windows.Forms.Label
    Friend WithEvents cmbSWS As System.Windows.Forms.ComboBox
    Friend WithEvents cmdRoundUpWidth As System.Windows.Forms.Button
    Friend WithEvents cmdRoundUpHeight As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblFAR As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tt As System.Windows.Forms.ToolTip
End Class
