''' <summary>
''' Shows a display window centred in a given screen area and lets its zoom menu resize it as a
''' percentage of the display size passed to ShowWindow. ShowWindow must run before SetZoom or the
''' zoom menu, since it records that size; until then both size fields are zero. After ShowWindow, a
''' user close hides the window rather than closing it.
''' </summary>
Public Class frmDisplay

    Private AnchorForm As Form
    Private OriginalWidth As Integer
    Private OriginalHeight As Integer

    Public Sub Initialize()

        Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US

    End Sub

    Public Sub ShowWindow(ByVal AnchorWindow As Form, ByVal DisplayWidth As Integer, ByVal DisplayHeight As Integer, ByVal AvailableArea As Rectangle)

        AnchorForm = AnchorWindow
        Me.Show()
        Me.BringToFront()

        OriginalWidth = DisplayWidth
        OriginalHeight = DisplayHeight

        Dim Width As Integer
        Dim Height As Integer

        Dim ScaleLevel As Integer = 100

        ' If either dimension is larger than the area, the window opens at half size: a 1920x1080
        ' display in a 1600x900 area opens at 960x540.
        If AvailableArea.Width < DisplayWidth Or AvailableArea.Height < DisplayHeight Then
            ScaleLevel = 50
        End If

        Width = OriginalWidth * ScaleLevel / 100
        Height = OriginalHeight * ScaleLevel / 100

        Dim X As Integer = AvailableArea.X + (CInt(AvailableArea.Width / 2) - CInt(Width / 2))
        Dim Y As Integer = AvailableArea.Y + (CInt(AvailableArea.Height / 2) - CInt(Height / 2))

        ' Removing before adding keeps a single handler on each item when ShowWindow runs again.
        For Each MenuItem As ToolStripMenuItem In miZoom.DropDownItems
            RemoveHandler MenuItem.Click, AddressOf miZoomItem_Click
            AddHandler MenuItem.Click, AddressOf miZoomItem_Click
        Next

        Me.Location = New Point(X, Y)
        Me.ClientSize = New Size(Width, Height)

    End Sub

    Public Sub SetZoom(ByVal Zoom As Integer)
        Me.ClientSize = New Size(OriginalWidth * Zoom / 100, OriginalHeight * Zoom / 100)
    End Sub

    Private Sub miZoomItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        Try
            ' Each item's Tag holds its zoom percent; a Tag that cannot convert to Integer leaves
            ' the size unchanged.
            SetZoom(CInt(MenuItem.Tag))
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmDisplay_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Once ShowWindow has set an anchor, a user close only hides the window.
        If AnchorForm IsNot Nothing AndAlso e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
