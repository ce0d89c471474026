<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVFW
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
        Me.lblPasses = New System.Windows.Forms.Label()
        Me.cmbPasses = New System.Windows.Forms.ComboBox()
        Me.cmdConfigure = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.pForm = New System.Windows.Forms.TableLayoutPanel()
        Me.pForm.SuspendLayout()
        Me.pButtons.SuspendLayout()
        Me.SuspendLayout()
        Me.lblPasses.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPasses.AutoSize = True
        Me.lblPasses.Name = "lblPasses"
        Me.lblPasses.Text = "Passes:"
        Me.cmbPasses.Name = "cmbPasses"
        Me.cmbPasses.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPasses.Size = New System.Drawing.Size(180, 23)
        Me.cmbPasses.Items.AddRange(New Object() {"1 pass", "2 passes"})
        Me.cmdConfigure.Name = "cmdConfigure"
        Me.cmdConfigure.AutoSize = True
        Me.cmdConfigure.Text = "Configure codec..."
        Me.cmdConfigure.UseVisualStyleBackColor = True
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 28)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 28)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.pButtons.AutoSize = True
        Me.pButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pButtons.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.pButtons.Controls.Add(Me.cmdCancel)
        Me.pButtons.Controls.Add(Me.cmdOK)
        Me.pButtons.Name = "pButtons"
        Me.pForm.SetColumnSpan(Me.pButtons, 2)
        Me.pForm.AutoSize = True
        Me.pForm.ColumnCount = 2
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pForm.Controls.Add(Me.lblPasses, 0, 0)
        Me.pForm.Controls.Add(Me.cmbPasses, 1, 0)
        Me.pForm.Controls.Add(Me.cmdConfigure, 1, 1)
        Me.pForm.Controls.Add(Me.pButtons, 0, 2)
        Me.pForm.RowCount = 3
        Me.pForm.Location = New System.Drawing.Point(8, 8)
        Me.pForm.Name = "pForm"
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.pForm)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVFW"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "VFW codec (avs2avi)"
        Me.cmbPasses.SelectedIndex = 0
        Me.pButtons.ResumeLayout(False)
        Me.pButtons.PerformLayout()
        Me.pForm.ResumeLayout(False)
        Me.pForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblPasses As System.Windows.Forms.Label
    Friend WithEvents cmbPasses As System.Windows.Forms.ComboBox
    Friend WithEvents cmdConfigure As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pForm As System.Windows.Forms.TableLayoutPanel
End Class
