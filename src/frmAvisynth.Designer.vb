<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAvisynth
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
        Me.lvFilters = New System.Windows.Forms.ListView
        Me.txtScript = New System.Windows.Forms.TextBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lvFilters
        '
        Me.lvFilters.Location = New System.Drawing.Point(12, 12)
        Me.lvFilters.Size = New System.Drawing.Size(200, 220)
        Me.lvFilters.CheckBoxes = True
        Me.lvFilters.HideSelection = False
        Me.lvFilters.MultiSelect = False
        Me.lvFilters.View = System.Windows.Forms.View.List
        Me.lvFilters.Name = "lvFilters"
        '
        'txtScript
        '
        Me.txtScript.Location = New System.Drawing.Point(220, 12)
        Me.txtScript.Size = New System.Drawing.Size(330, 220)
        Me.txtScript.Multiline = True
        Me.txtScript.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtScript.WordWrap = False
        Me.txtScript.AcceptsReturn = True
        Me.txtScript.Enabled = False
        Me.txtScript.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.txtScript.Name = "txtScript"
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(12, 240)
        Me.cmdAdd.Size = New System.Drawing.Size(95, 25)
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.UseVisualStyleBackColor = True
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(117, 240)
        Me.cmdRemove.Size = New System.Drawing.Size(95, 25)
        Me.cmdRemove.Text = "Remove"
        Me.cmdRemove.UseVisualStyleBackColor = True
        Me.cmdRemove.Name = "cmdRemove"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(370, 240)
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.Name = "cmdOK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(465, 240)
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Name = "cmdCancel"
        '
        'frmAvisynth
        '
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(562, 277)
        Me.Controls.Add(Me.lvFilters)
        Me.Controls.Add(Me.txtScript)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmAvisynth"
        Me.Text = "Avisynth Filters"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lvFilters As System.Windows.Forms.ListView
    Friend WithEvents txtScript As System.Windows.Forms.TextBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
