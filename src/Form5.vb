Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    ' Row 1 of DeleteCell is the restore slot: value, row, column. TabUndo holds a deleted or cut
    ' row's 15 cells, then its index (15); TabWytnij a copied or cut row, slot 0 its operation.
    Private DeleteCell(,) As Object
    Public TabUndo() As Object
    Public TabWytnij() As Object

    Public Sub New()
        InitializeComponent()
        ReDim DeleteCell(1, 2)
        ReDim TabUndo(15)
        ReDim TabWytnij(14)
    End Sub

    Sub NumRowAktualizacja()
        On Error GoTo err_

        Dim a As Integer
        For b = 0 To DataGridView1.Rows.Count - 1
            a = b + 1
            DataGridView1.Rows(b).HeaderCell.Value = a.ToString
            ' Only the first row of each operation block shows columns 0-2.
            If b > 0 AndAlso DataGridView1.Rows(b).Cells(0).Value = DataGridView1.Rows(b - 1).Cells(0).Value Then
                DataGridView1.Rows(b).Cells(0).Style.ForeColor = Color.White
                DataGridView1.Rows(b).Cells(1).Style.ForeColor = Color.White
                DataGridView1.Rows(b).Cells(2).Style.ForeColor = Color.White
            Else
                DataGridView1.Rows(b).Cells(0).Style.ForeColor = Color.Black
                DataGridView1.Rows(b).Cells(1).Style.ForeColor = Color.Gray
                DataGridView1.Rows(b).Cells(2).Style.ForeColor = Color.Gray
            End If
        Next
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.NumRowAktualizacja")
    End Sub

    ''' <summary>Keeps the current cell in the restore slot and offers to restore it.</summary>
    Sub ZapamietajKomorke()
        DeleteCell(1, 0) = DataGridView1.CurrentCell.Value
        DeleteCell(1, 1) = DataGridView1.CurrentRow
        DeleteCell(1, 2) = DataGridView1.CurrentCell.ColumnIndex
        PrzywrocDaneKomorki.Enabled = True
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        On Error GoTo err_
        If IsNothing(DataGridView1.CurrentCell) Then Exit Sub
        ' Columns 0-2 hold the operation: Ctrl+V and Delete leave them as they are.
        Dim Kolumna As Integer = DataGridView1.CurrentCell.ColumnIndex

        If e.KeyCode = Keys.V And e.Modifiers = Keys.Control And Kolumna > 2 Then
            ZapamietajKomorke()
            DataGridView1.CurrentCell.Value = Clipboard.GetText
        End If
        If e.KeyCode = Keys.C And e.Modifiers = Keys.Control And DataGridView1.CurrentCell.Value <> "" Then
            Clipboard.SetText(DataGridView1.CurrentCell.Value.ToString)
        End If
        If e.KeyCode = Keys.Delete And Kolumna > 2 Then
            ZapamietajKomorke()
            DataGridView1.CurrentCell.Value = ""
        End If
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.DataGridView1.KeyDown")
    End Sub

    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        ' Editing an empty cell leaves the earlier restore slot in place.
        If DataGridView1.CurrentCell.Value <> "" Then ZapamietajKomorke()
    End Sub

    Private Sub PrzywrocDaneKomorki_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrzywrocDaneKomorki.Click
        On Error GoTo err_
        ' Disabled afterwards, so the same value is not restored twice.
        PrzywrocDaneKomorki.Enabled = False
        DeleteCell(1, 1).Cells(DeleteCell(1, 2)).Value = DeleteCell(1, 0)
        DeleteCell(1, 1).Cells(DeleteCell(1, 2)).Selected = True
        DataGridView1.FirstDisplayedScrollingRowIndex = DeleteCell(1, 1).Index
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.PrzywrocDaneKomorki_Click")
    End Sub

    Private Sub UsuńToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuńToolStripMenuItem.Click
        If IsNothing(DataGridView1.CurrentCell) Then Exit Sub
        ' Columns 0-2 can never be cleared from this menu.
        If DataGridView1.CurrentCell.ColumnIndex < 3 Then Exit Sub
        ZapamietajKomorke()
        DataGridView1.CurrentCell.Value = ""
    End Sub

    ''' <summary>Inserts a row below the current one with its operation (columns 0-2).</summary>
    Public Sub WstawWiersz() Handles ToolStripButton6.Click
        On Error GoTo err_
        If DataGridView1.RowCount = 0 Then Exit Sub
        Dim x As Integer = DataGridView1.CurrentRow.Index
        DataGridView1.Rows.Insert(x + 1, DataGridView1(0, x).Value, DataGridView1(1, x).Value, DataGridView1(2, x).Value)
        NumRowAktualizacja()
        ' Undo entries are dropped after an insert.
        ToolStripButton12.Enabled = False
        Array.Clear(TabUndo, 0, TabUndo.Length)
        DataGridView1.Focus()
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.WstawWiersz")
    End Sub

    ''' <summary>Copies the cells of a row into the array, one value per column.</summary>
    Sub ZapiszWiersz(ByVal Tablica() As Object, ByVal Wiersz As Integer)
        For b = 0 To DataGridView1.Columns.Count - 1
            Tablica(b) = DataGridView1.Rows(Wiersz).Cells(b).Value
        Next
    End Sub

    ''' <summary>
    ''' Inserts a row at the index, filled from the array (a pasted or undone row). Then the row
    ''' can be neither pasted again nor undone.
    ''' </summary>
    Sub OdtworzWiersz(ByVal Tablica() As Object, ByVal Wiersz As Integer)
        DataGridView1.Rows.Insert(Wiersz)
        For b = 0 To DataGridView1.Columns.Count - 1
            DataGridView1.Rows(Wiersz).Cells(b).Value = Tablica(b)
        Next
        NumRowAktualizacja()
        ToolStripButton11.Enabled = False
        ToolStripButton12.Enabled = False
        Array.Clear(TabWytnij, 0, TabWytnij.Length)
        Array.Clear(TabUndo, 0, TabUndo.Length)
    End Sub

    ''' <summary>
    ''' Deletes (Wytnij False) or cuts the current row; Undo can put it back, and a cut row can be
    ''' pasted. The last row of an operation stays: every operation keeps a row in this document.
    ''' </summary>
    Sub UsunWiersz(ByVal Wytnij As Boolean)
        On Error GoTo err_
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        Dim a As Integer = DataGridView1.CurrentRow.Index
        Dim b As Integer = 0

        For c = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1(0, c).Value = DataGridView1(0, a).Value Then b = b + 1
        Next
        If b = 1 Then
            ' Cutting is refused without a message, as in the FMEA.
            If Not Wytnij Then Main.Powiadom(Color.IndianRed, "Nie możesz usunąć jedynego wiersza danej operacji z poziomu tego dokumentu", "You can not delete the only row for this operation. Go to the Process Flow Diagram to delete operation")
            Exit Sub
        End If

        If Wytnij Then
            ZapiszWiersz(TabWytnij, a)
            ToolStripButton11.Enabled = True
        End If
        ZapiszWiersz(TabUndo, a)
        TabUndo(15) = a
        DataGridView1.Rows.RemoveAt(a)
        NumRowAktualizacja()
        ToolStripButton12.Enabled = True
        DataGridView1.Focus()
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.UsunWiersz")
    End Sub

    Sub KopiujWiersz() Handles ToolStripButton4.Click
        On Error GoTo err_
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        ZapiszWiersz(TabWytnij, DataGridView1.CurrentRow.Index)
        ToolStripButton11.Enabled = True
        DataGridView1.Focus()
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.KopiujWiersz")
    End Sub

    ''' <summary>Pastes the copied or cut row below the current one, only inside its own operation's block.</summary>
    Sub WstawWyciety() Handles ToolStripButton11.Click
        On Error GoTo err_
        ' After Array.Clear slot 0 is Nothing, which equals "".
        If TabWytnij(0) = "" Or DataGridView1.RowCount = 0 Then Exit Sub
        Dim a As Integer = DataGridView1.CurrentRow.Index + 1

        If TabWytnij(0) <> DataGridView1(0, a - 1).Value Then
            Main.Powiadom(Color.IndianRed, "Możesz wkleić ten wycięty wiersz tylko do bloku procesu " & TabWytnij(0) & " " & TabWytnij(1), _
                "You can paste this row only to block of operation " & TabWytnij(0) & " " & TabWytnij(1))
            Exit Sub
        End If

        OdtworzWiersz(TabWytnij, a)
        DataGridView1.Focus()
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.WstawWyciety")
    End Sub

    ''' <summary>Puts the deleted or cut row back where it was; a cut row can no longer be pasted.</summary>
    Sub Undo() Handles ToolStripButton12.Click
        On Error GoTo err_
        OdtworzWiersz(TabUndo, TabUndo(15))
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.Undo")
    End Sub

    ''' <summary>Empties columns 3-14 of the current row; columns 0-2 keep it in its block.</summary>
    Sub CzyscWiersz()
        On Error GoTo err_
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        For a = 3 To 14
            DataGridView1(a, DataGridView1.CurrentRow.Index).Value = ""
        Next
        DataGridView1.Focus()
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.CzyscWiersz")
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If Main.Potwierdz("Czy chcesz wyczyścić komórki zaznaczonego wiersza?", "Czyszczenie wiersza", "Would you like to clear selected row?", "Row clearing") Then CzyscWiersz()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If Main.Potwierdz("Czy chcesz usunąć zaznaczony wiersz?", "Usuwanie wiersza", "Would you like to delete selected row?", "Row deleting") Then UsunWiersz(False)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If Main.Potwierdz("Czy chcesz wyciąć zaznaczony wiersz?", "Wycinanie wiersza", "Would you like to cut selected row?", "Row cutting") Then UsunWiersz(True)
    End Sub

End Class
