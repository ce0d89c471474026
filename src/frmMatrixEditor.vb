Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Edits custom quantisation matrices for x264 (--cqmfile) and keeps them as .cfg files in
''' folder_matrices. A file holds six lists, each written as its name followed by "=" and the
''' coefficients (1-255) row by row; a list missing from a file reads as flat (all 16).
''' </summary>
Public Class frmMatrixEditor

    ''' <summary>
    ''' Fixed order of the six lists; it sets the order of the combo box entries, the order of
    ''' reading and the order written to a file. Names containing "8X8" hold 64 values, the others
    ''' 16.
    ''' </summary>
    Public ReadOnly MatrixNames() As String = {"INTRA4X4_LUMA", "INTRA4X4_CHROMA", "INTER4X4_LUMA", "INTER4X4_CHROMA", "INTRA8X8_LUMA", "INTER8X8_LUMA"}
    ''' <summary>
    ''' Each list is a flat array in row-major order, with index = row * size + col; for example,
    ''' row 2, column 3 of an 8x8 list is index 19.
    ''' </summary>
    Public Matrices As New Dictionary(Of String, Integer())
    ''' <summary>
    ''' Name of the list the grid currently shows. While it is "", StoreGrid does nothing, so the
    ''' grid cannot overwrite any list.
    ''' </summary>
    Private ShownMatrix As String = ""

    Public Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
        dgvMatrix.Rows.Clear()
        ' Eight rows are made once, enough for the largest list; smaller lists hide rows and
        ' columns instead of removing them.
        dgvMatrix.Rows.Add(8)
        For Each col As DataGridViewColumn In dgvMatrix.Columns
            col.Width = 45
        Next
        cmbMatrix.Items.Clear()
        cmbMatrix.Items.AddRange(MatrixNames)
        NewMatrix()
    End Sub

    ''' <summary>
    ''' Only the presence of "8X8" decides the size; any other name, even an unknown one, gives 4.
    ''' </summary>
    Private Shared Function MatrixSize(ByVal name As String) As Integer
        If name.Contains("8X8") Then Return 8 Else Return 4
    End Function

    Public Sub NewMatrix()
        Matrices.Clear()
        For Each name As String In MatrixNames
            ' The ^ operator yields a Double that is converted for Repeat: size 4 gives 16 values
            ' and size 8 gives 64, all 16 (flat).
            Matrices.Add(name, Enumerable.Repeat(16, MatrixSize(name) ^ 2).ToArray)
        Next
        ' Clearing this first stops the combo handler's StoreGrid from copying the old grid over
        ' the fresh flat lists.
        ShownMatrix = ""
        cmbMatrix.SelectedIndex = -1
        ' Going through -1 makes SelectedIndexChanged fire even when index 0 was already selected.
        ' The -1 pass returns early in the handler, and the 0 pass fills the grid.
        cmbMatrix.SelectedIndex = 0
    End Sub

    Public Sub LoadMatrixFile(ByVal file As String)
        ' Starting flat means a list absent from the file, or given too few values, keeps 16 in
        ' the remaining cells.
        NewMatrix()
        ' Drops everything from "#" to the end of each line, so comment text cannot supply names
        ' or numbers.
        Dim text As String = Regex.Replace(My.Computer.FileSystem.ReadAllText(file), "#[^\n]*", "")
        For Each name As String In MatrixNames
            ' Accepts an optional U or V after the name and captures digits, commas and whitespace
            ' up to the first other character, normally the next name. Only the first match
            ' counts, so if both a U and a V form appear, the earlier one is read.
            Dim m As Match = Regex.Match(text, name & "[UV]?\s*=([\s\d,]*)")
            If m.Success Then
                Dim values As MatchCollection = Regex.Matches(m.Groups(1).Value, "\d+")
                ' The bound is the smaller count, so surplus numbers are ignored; for example, 20
                ' numbers for a 4x4 list fill the 16 cells and drop 4.
                For i As Integer = 0 To Math.Min(values.Count, Matrices(name).Length) - 1
                    ' Clamped to 1-255, so 0 becomes 1 and 300 becomes 255.
                    Matrices(name)(i) = Math.Max(1, Math.Min(255, CInt(values(i).Value)))
                Next
            End If
        Next
        ' After NewMatrix, ShownMatrix names the first list while the grid still shows flat 16s.
        ' Without this reset, StoreGrid would write those 16s over the values just loaded.
        ShownMatrix = ""
        cmbMatrix.SelectedIndex = -1
        cmbMatrix.SelectedIndex = 0
    End Sub

    Public Sub SaveMatrixFile(ByVal file As String)
        ' Copies edits still sitting in the grid into their list first; otherwise changes made
        ' since the last switch would not be saved.
        StoreGrid()
        Dim sb As New StringBuilder
        sb.AppendLine("# Custom quantisation matrix (x264 --cqmfile)")
        For Each name As String In MatrixNames
            Dim size As Integer = MatrixSize(name)
            sb.AppendLine(name & " =")
            For row As Integer = 0 To size - 1
                ' Rows are comma-joined, and every row but the last gets a trailing comma so the
                ' whole list reads as one sequence; row 0 of a flat 4x4 list is "16,16,16,16,".
                sb.AppendLine(String.Join(",", Matrices(name).Skip(row * size).Take(size).Select(Function(v) v.ToString).ToArray) & If(row < size - 1, ",", ""))
            Next
            sb.AppendLine()
        Next
        ' False overwrites any existing file. ASCII covers everything written: names, digits,
        ' commas and the header comment.
        My.Computer.FileSystem.WriteAllText(file, sb.ToString, False, Encoding.ASCII)
    End Sub

    ''' <summary>
    ''' Puts the values of the grid back into the list it shows; cells that are not 1-255 keep the
    ''' list's value.
    ''' </summary>
    Private Sub StoreGrid()
        ' Happens during the reset in NewMatrix and LoadMatrixFile, when the grid must not be
        ' kept.
        If ShownMatrix = "" Then Exit Sub
        Dim size As Integer = MatrixSize(ShownMatrix)
        Dim v As Integer
        For row As Integer = 0 To size - 1
            For col As Integer = 0 To size - 1
                ' CStr handles both the Integers the combo handler puts into cells and the strings
                ' a user types, and empty or non-numeric cells fail TryParse.
                If Integer.TryParse(CStr(dgvMatrix.Rows(row).Cells(col).Value), v) AndAlso v >= 1 AndAlso v <= 255 Then Matrices(ShownMatrix)(row * size + col) = v
            Next
        Next
    End Sub

    Private Sub cmbMatrix_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMatrix.SelectedIndexChanged
        ' Ends the -1 step of the reset pair without touching the grid or ShownMatrix.
        If cmbMatrix.SelectedIndex < 0 Then Exit Sub
        ' Must run before ShownMatrix changes, so the grid is saved under the name of the list it
        ' was showing.
        StoreGrid()
        ShownMatrix = cmbMatrix.SelectedItem.ToString
        Dim size As Integer = MatrixSize(ShownMatrix)
        ' Cells beyond the size are hidden, not cleared. Old values stay in them, but StoreGrid
        ' reads only the visible size x size block.
        For i As Integer = 0 To 7
            dgvMatrix.Columns(i).Visible = i < size
            dgvMatrix.Rows(i).Visible = i < size
        Next
        For row As Integer = 0 To size - 1
            For col As Integer = 0 To size - 1
                dgvMatrix.Rows(row).Cells(col).Value = Matrices(ShownMatrix)(row * size + col)
            Next
        Next
    End Sub

    Private Sub frmMatrixEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cmbFile.Items.Clear()
        If My.Computer.FileSystem.DirectoryExists(folder_matrices) Then
            ' Lists top-level .cfg files by bare name; the selection handler adds ".cfg" back to
            ' rebuild the path.
            For Each f As String In My.Computer.FileSystem.GetFiles(folder_matrices, FileIO.SearchOption.SearchTopLevelOnly, "*.cfg")
                cmbFile.Items.Add(Path.GetFileNameWithoutExtension(f))
            Next
        End If
    End Sub

    Private Sub cmbFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFile.SelectedIndexChanged
        ' Selecting a name replaces all six lists with that file's contents and discards unsaved
        ' grid edits.
        If cmbFile.SelectedIndex >= 0 Then LoadMatrixFile(Path.Combine(folder_matrices, cmbFile.SelectedItem.ToString & ".cfg"))
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        ' Empties the name so that saving the new matrix needs a name to be typed.
        cmbFile.Text = ""
        NewMatrix()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim name As String = cmbFile.Text.Trim
        ' Invalid file-name characters include the directory separator, so an accepted name always
        ' puts the file directly in folder_matrices.
        If name = "" OrElse name.IndexOfAny(Path.GetInvalidFileNameChars) >= 0 Then
            MsgBox("Please enter a valid name for the matrix.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        createDirectory(folder_matrices)
        SaveMatrixFile(Path.Combine(folder_matrices, name & ".cfg"))
        ' A new name is added once; saving over an existing name leaves the list as it is.
        If Not cmbFile.Items.Contains(name) Then cmbFile.Items.Add(name)
        MsgBox("Saved to " & Path.Combine(folder_matrices, name & ".cfg"), MsgBoxStyle.Information)
    End Sub

End Class
