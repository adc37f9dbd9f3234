''' <summary>
''' Copies grid rows to the clipboard as text behind a prefix that names the grid, one row a line
''' and one tab between cells, and pastes them back as new rows of a grid with the same columns.
''' </summary>
Public Class ClipboardHelper

    Public Shared Sub CopyFromGrid(ByVal grid As DataGridView, ByVal prefix As String)
        Dim rows As New List(Of DataGridViewRow)
        For Each row As DataGridViewRow In grid.SelectedRows
            If Not row.IsNewRow Then rows.Add(row)
        Next
        If rows.Count = 0 Then Exit Sub
        rows.Sort(Function(a, b) a.Index.CompareTo(b.Index))

        Dim text As New System.Text.StringBuilder(prefix)
        For Each row As DataGridViewRow In rows
            Dim cells As New List(Of String)
            For Each cell As DataGridViewCell In row.Cells
                cells.Add(CStr(cell.Value))
            Next
            text.AppendLine()
            text.Append(String.Join(vbTab, cells.ToArray()))
        Next
        Clipboard.SetText(text.ToString())
    End Sub

    Public Shared Sub PasteToGrid(ByVal grid As DataGridView, ByVal prefix As String)
        If Not EnablePasteContextMenu(prefix) Then Exit Sub
        Dim lines() As String = Clipboard.GetText().Substring(prefix.Length).Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        For Each line As String In lines
            Dim values() As String = line.Split(CChar(vbTab))
            Dim row As DataGridViewRow = grid.Rows(grid.Rows.Add())
            For i As Integer = 0 To Math.Min(values.Length, grid.ColumnCount) - 1
                If values(i) <> "" Then row.Cells(i).Value = values(i)
            Next
        Next
    End Sub

    Public Shared Function EnablePasteContextMenu(ByVal prefix As String) As Boolean
        Return Clipboard.ContainsText() AndAlso Clipboard.GetText().StartsWith(prefix)
    End Function

End Class
