' Row-level editing commands for the FMEA grid on Form4: delete, cut, copy, paste, clear,
' single-step undo, text search, row numbering and highlighting of cells 13 and 20 against a
' threshold. Rows are grouped into operation blocks by their column 0 value. Delete and cut refuse
' to remove the last row of a block, and paste only accepts a row into the block it came from.
' TabWytnij holds one copied or cut row, and TabUndo holds one removed row plus its position;
' paste and undo both empty both buffers. Messages and prompts switch between Polish and English
' on Form7.CheckBox12, read from the open Form7, and the worker routines send runtime errors to
' Main.ErrLog under their own names.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel.XlBordersIndex
Imports Microsoft.Office.Interop.Excel.XlLineStyle
Imports Microsoft.Office.Interop.Excel.XlColorIndex

Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clipboard for one row: element b holds column b's value. Cut and copy fill it, paste reads
    ''' it, and paste and Undo empty it. Element 0 is the operation key that paste checks against
    ''' the target row.
    ''' </summary>
    Public TabWytnij() As Object

    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBox1 As System.Windows.Forms.ToolStripTextBox
    ''' <summary>
    ''' The three picture boxes are shown one at a time by ToolStripButton9, 8 and 7, and each is
    ''' hidden by clicking it.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Pastes the buffered row directly below the current row, but only when the current row has
    ''' the same column 0 value as the buffered row, i.e. lies in the same operation block.
    ''' </summary>
    Sub WstawWycietyFMEA()
        On Error GoTo err_

        Dim a As Object
        Dim Form7 As Form7
        Form7 = Application.OpenForms("Form7")

        ' A cleared buffer has Nothing in element 0, which the late-bound comparison treats as
        ' equal to "", so paste does nothing until a row has been cut or copied.
        If TabWytnij(0) = "" Then Exit Sub
        If DatagridView1.RowCount = 0 Then Exit Sub

        ' a is the insertion index just below the current row; current row 4 gives a = 5, and the
        ' block check reads row a - 1, the current row itself.
        a = DatagridView1.CurrentRow.Index + 1

        If TabWytnij(0) <> DatagridView1.Rows(a - 1).Cells(0).Value Then
            If Form7.CheckBox12.Checked = False Then
                Main.Komunikat.Text = "Możesz wkleić ten wycięty wiersz tylko do bloku procesu " & TabWytnij(0) & " " & TabWytnij(1)
            Else
                Main.Komunikat.Text = "You can paste this row only to block of operation " & TabWytnij(0) & " " & TabWytnij(1)
            End If

            ' Timer1 is started together with the message, and nothing is inserted.
            Main.Timer1.Enabled = True
            Exit Sub
        End If

        DatagridView1.Rows.Insert(a)

        ' Inserting below the current row leaves CurrentRow in place, so this gives the same index
        ' again and the loop fills the new row.
        a = DatagridView1.CurrentRow.Index + 1

        For b = 0 To DatagridView1.Columns.Count - 1
            DatagridView1.Rows(a).Cells(b).Value = TabWytnij(b)
        Next

        ToolStripButton11.Enabled = False
        ToolStripButton12.Enabled = False

        ' Both buffers are emptied and both buttons disabled, so a buffered row can be pasted only
        ' once and an earlier cut can no longer be undone.
        Array.Clear(TabWytnij, 0, TabWytnij.Length)
        Array.Clear(TabUndo, 0, TabUndo.Length)

        DatagridView1.Focus()
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form4.WstawWycietyFmea")
    End Sub

    ''' <summary>
    ''' Deletes the current row after saving it to TabUndo for Undo; if it is the only row of its
    ''' operation block it is kept and a red message is shown instead.
    ''' </summary>
    Sub UsunWierszFMEA()
        On Error GoTo err_

        Dim a As Integer
        Dim b As Integer
        Dim e As String
        Dim Form7 As Form7
        Form7 = Application.OpenForms("Form7")

        If DatagridView1.Rows.Count = 0 Then Exit Sub
        'Jezeli Datagrid jest pusty to ....

        a = DatagridView1.CurrentRow.Index

        '    'Sprwawdzamy czy nie ma dwóch takich samych wierszy 
        e = DatagridView1.Rows(a).Cells(0).Value

        ' Counts the rows sharing the current row's column 0 value, the current row included, so b
        ' = 1 means it is the last row of its block.
        For c = 0 To DatagridView1.Rows.Count - 1
            If DatagridView1.Rows(c).Cells(0).Value = e Then
                b = b + 1
            End If
        Next

        If b = 1 Then 'Jezeli jest tylko jeden taki wiersz to przerwij usuwanie
            Main.Komunikat.BackColor = Color.IndianRed
            Main.Timer1.Enabled = True
            If Form7.CheckBox12.Checked = False Then
                Main.Komunikat.Text = UCase("Nie możesz usunąć jedynego wiersza danej operacji z poziomu tego dokumentu")
            Else
                Main.Komunikat.Text = UCase("You can not delete the only row for this operation. Go to the Process Flow Diagram to delete operation")
            End If
            Exit Sub
        End If

        If a = -1 Then
        Else
            ' TabUndo layout: elements 0 to Columns.Count - 1 hold the row's values, element 23
            ' its index, element 24 the code "uw" for delete (cut writes "ww"), element 25 the
            ' column 0 text colour.
            Array.Clear(TabUndo, 0, TabUndo.Length) 'Czyścimy tabicę informującą o ilosci wciętych wierszach
            TabUndo(23) = a
            TabUndo(24) = "uw"
            TabUndo(25) = DatagridView1.Rows(a).Cells(0).Style.ForeColor

            ' b is reused as the column counter once the block count above has been checked.
            For b = 0 To DatagridView1.Columns.Count - 1
                TabUndo(b) = DatagridView1.Rows(a).Cells(b).Value
            Next

            DatagridView1.Rows.Remove(DatagridView1.CurrentRow)

        End If

        ' Undo is enabled only after a removal; the single-row refusal returns before reaching
        ' this.
        ToolStripButton12.Enabled = True

        DatagridView1.Focus()

        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form4.UsunWierszFmea")
    End Sub

    ''' <summary>
    ''' Cuts the current row: copies it into TabWytnij for paste and into TabUndo for Undo, then
    ''' removes it. As with delete, the last row of a block is not removed, but here the refusal is
    ''' silent.
    ''' </summary>
    Sub WytnijWierszFMEA()
        On Error GoTo err_

        Dim a As Integer
        Dim b As Integer
        Dim e As String

        If DatagridView1.Rows.Count = 0 Then Exit Sub 'Jezeli datagrid jest pusty to ..

        a = DatagridView1.CurrentRow.Index

        'Sprwawdzamy czy nie ma dwóch takich samych wierszy 
        e = DatagridView1.Rows(a).Cells(0).Value

        For c = 0 To DatagridView1.Rows.Count - 1

            If DatagridView1.Rows(c).Cells(0).Value = e Then
                b = b + 1
            End If
        Next

        ' Only row of its block: returns without a message and with both buffers untouched.
        If b = 1 Then Exit Sub

        If a = -1 Then
        Else
            Array.Clear(TabWytnij, 0, TabWytnij.Length) 'Czyścimy tabicę z wierszami wyciętymi

            For b = 0 To DatagridView1.Columns.Count - 1
                TabWytnij(b) = DatagridView1.Rows(a).Cells(b).Value
            Next
            ' The same values also go into TabUndo with code "ww" and the original index, so Undo
            ' can restore the row at its old position instead of pasting it.
            Array.Clear(TabUndo, 0, TabUndo.Length) 'Czyścimy tabicę informującą o ilosci wciętych wierszach

            TabUndo(23) = a
            TabUndo(24) = "ww"

            For b = 0 To DatagridView1.Columns.Count - 1
                TabUndo(b) = DatagridView1.Rows(a).Cells(b).Value
            Next

            DatagridView1.Rows.Remove(DatagridView1.CurrentRow)
            ' Paste and undo are both enabled; whichever runs first clears both buffers and
            ' disables both buttons.
            ToolStripButton11.Enabled = True
            ToolStripButton12.Enabled = True
        End If

        DatagridView1.Focus()

        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form4.WytnijWierszFmea")
    End Sub

    ''' <summary>
    ''' Copies the current row into TabWytnij without removing it and enables paste. There is no
    ''' block check here; paste accepts the row only inside its own block, so the copy ends up as a
    ''' duplicate row within that block.
    ''' </summary>
    Sub KopiujWierszFmea()
        On Error GoTo err_
        Dim a As Integer

        If DatagridView1.Rows.Count = 0 Then Exit Sub
        'Jezeli Datagrid jest pusty to ....

        a = DatagridView1.CurrentRow.Index

        If a = -1 Then
        Else
            Array.Clear(TabWytnij, 0, TabWytnij.Length) 'Czyścimy tabicę z wierszami kopiowanymi

            For b = 0 To DatagridView1.Columns.Count - 1
                TabWytnij(b) = DatagridView1.Rows(a).Cells(b).Value
            Next

            ToolStripButton11.Enabled = True
        End If

        DatagridView1.Focus()

        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form4.KopiujWierszFmea")
    End Sub

    ''' <summary>
    ''' Empties columns 3 to 21 of the current row and keeps columns 0 to 2. It also resets cells 13
    ''' and 20 to black on white, undoing any red highlight from RPNaktualizacja.
    ''' </summary>
    Sub CzyscWierszFMEA()
        On Error GoTo err_

        Dim a As Integer

        If DatagridView1.Rows.Count = 0 Then Exit Sub  'Jezeli datagrid jest pusty to ..

        For a = 3 To 21
            DatagridView1(a, DatagridView1.CurrentRow.Index).Value = ""
        Next

        DatagridView1.CurrentRow.Cells(13).Style.BackColor = Color.White
        DatagridView1.CurrentRow.Cells(13).Style.ForeColor = Color.Black
        DatagridView1.CurrentRow.Cells(20).Style.BackColor = Color.White
        DatagridView1.CurrentRow.Cells(20).Style.ForeColor = Color.Black

        DatagridView1.Focus()
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form4.CzyscWierszFmea")
    End Sub

    ''' <summary>
    ''' Case-insensitive substring search, row by row from the top-left cell; the first cell whose
    ''' text contains Tekst becomes the current cell. TextBox1 calls it on each change, so typing
    ''' jumps to the first match of the text typed so far.
    ''' </summary>
    Sub ZnajdzFMEA(ByVal Tekst As String)
        On Error GoTo err_

        Dim a As String
        For x = 0 To DatagridView1.Rows.Count - 1
            For y = 0 To DatagridView1.Columns.Count - 1
                a = DatagridView1.Rows(x).Cells(y).Value
                ' Empty cells are skipped before ToString is called on their value.
                If DatagridView1.Rows(x).Cells(y).Value <> Nothing Then
                    a = DatagridView1.Rows(x).Cells(y).Value.ToString.ToLower
                    ' InStr returns the 1-based match position or 0, so any nonzero value counts
                    ' as a hit; "leak test" contains "test" at 6.
                    If InStr(a, Tekst.ToLower) Then
                        DatagridView1.CurrentCell = DatagridView1.Rows(x).Cells(y)
                        Exit Sub
                    End If
                End If
            Next
        Next
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form4.ZnajdzFmea")
    End Sub

    ''' <summary>
    ''' Continues searching after the current cell: in the current row only the columns to its
    ''' right, in later rows every column. It does not wrap to the top, so with no further match the
    ''' current cell stays where it is.
    ''' </summary>
    Sub ZnajdzFMEAnext(ByVal Tekst As String)
        On Error GoTo err_

        Dim a As String
        Dim CurrentCol As Integer = DatagridView1.CurrentCell.ColumnIndex
        Dim CurrentRow As Integer = DatagridView1.CurrentCell.RowIndex

        If Tekst = "" Then Exit Sub

        For x = CurrentRow To DatagridView1.Rows.Count - 1
            For y = 0 To DatagridView1.Columns.Count - 1
                a = DatagridView1.Rows(x).Cells(y).Value
                If DatagridView1.Rows(x).Cells(y).Value <> Nothing Then
                    a = DatagridView1.Rows(x).Cells(y).Value.ToString.ToLower
                    If x = CurrentRow Then
                        ' And is bitwise here. A true y > CurrentCol converts to -1, so a match
                        ' position such as 5 And -1 stays 5 and counts as a hit, while a false
                        ' test gives 0 and the cell is skipped.
                        If InStr(a, Tekst.ToLower) And y > CurrentCol Then
                            DatagridView1.CurrentCell = DatagridView1.Rows(x).Cells(y)
                            Exit Sub
                        End If
                    Else
                        If InStr(a, Tekst.ToLower) Then
                            DatagridView1.CurrentCell = DatagridView1.Rows(x).Cells(y)
                            Exit Sub
                        End If
                    End If
                End If
            Next
        Next
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form4.ZnajdzFmeaNext")
    End Sub

    ''' <summary>
    ''' Delete and cut enable this button; paste and Undo disable it.
    ''' </summary>
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        Undo()
    End Sub

    ''' <summary>
    ''' Reinserts the row saved in TabUndo at its old index, puts elements 0 onward back into their
    ''' columns, then renumbers. The colour saved in element 25 is not reapplied; NumRowAktualizacja
    ''' sets the column 0 colour from the block layout.
    ''' </summary>
    Sub Undo()
        On Error GoTo err_

        Dim a As Integer = TabUndo(23)

        DatagridView1.Rows.Insert(a)

        For e = 0 To DatagridView1.Columns.Count - 1
            DatagridView1.Rows(a).Cells(e).Value = TabUndo(e)
        Next

        ' Renumbering is needed because the insert shifts every later row down by one.
        NumRowAktualizacja()

        ToolStripButton11.Enabled = False
        ToolStripButton12.Enabled = False

        ' Clearing TabWytnij as well means a row that was cut and then restored by Undo can no
        ' longer be pasted.
        Array.Clear(TabWytnij, 0, TabWytnij.Length)
        Array.Clear(TabUndo, 0, TabUndo.Length)

        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form4.Undo")
    End Sub

    ''' <summary>
    ''' Renumbers row headers from 1. Cells 13 and 20 whose value is at least the threshold in
    ''' Form7.TextBox3 get white text on red, the others black on white; empty cells keep their
    ''' current style.
    ''' </summary>
    Sub RPNaktualizacja()
        On Error GoTo err_

        Dim a As Integer
        Dim Form7 As Form7 = Application.OpenForms("Form7")

        For b = 0 To DatagridView1.Rows.Count - 1
            a = b + 1
            DatagridView1.Rows(b).HeaderCell.Value = a.ToString

            If DatagridView1(13, b).Value <> Nothing Then 'Jezeli komórka nie jest pusta to ....
                ' Val reads the leading number of the threshold text; with "100", a value of 120
                ' turns red and 99 stays white.
                If DatagridView1(13, b).Value >= Val(Form7.TextBox3.Text) Then
                    DatagridView1(13, b).Style.BackColor = Color.Red
                    DatagridView1(13, b).Style.ForeColor = Color.White
                Else
                    DatagridView1(13, b).Style.BackColor = Color.White
                    DatagridView1(13, b).Style.ForeColor = Color.Black
                End If
            End If

            If DatagridView1(20, b).Value <> Nothing Then 'Jezeli komórka nie jest pusta to ....
                If DatagridView1(20, b).Value >= Val(Form7.TextBox3.Text) Then
                    DatagridView1(20, b).Style.BackColor = Color.Red
                    DatagridView1(20, b).Style.ForeColor = Color.White
                Else
                    DatagridView1(20, b).Style.BackColor = Color.White
                    DatagridView1(20, b).Style.ForeColor = Color.Black
                End If
            End If
        Next
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form4.RPNaktualizacja")
    End Sub

    ''' <summary>
    ''' Renumbers row headers from 1 and styles columns 0 to 2 by operation block. A block's first
    ''' row gets black text in column 0 and gray in columns 1 and 2; each following row with the
    ''' same column 0 value gets white text in all three. Column 0 values 10, 10, 20 give black,
    ''' white, black.
    ''' </summary>
    Sub NumRowAktualizacja()
        On Error GoTo err_

        Dim a As Integer
        For b = 0 To DatagridView1.Rows.Count - 1
            a = b + 1
            DatagridView1.Rows(b).HeaderCell.Value = a.ToString
            If b = 0 Then
                DatagridView1.Rows(b).Cells(0).Style.ForeColor = Color.Black
                DatagridView1.Rows(b).Cells(1).Style.ForeColor = Color.Gray
                DatagridView1.Rows(b).Cells(2).Style.ForeColor = Color.Gray
            Else
                ' Only the row directly above is compared, so the grouping depends on a block's
                ' rows being adjacent.
                If DatagridView1.Rows(b).Cells(0).Value = DatagridView1.Rows(b - 1).Cells(0).Value Then
                    DatagridView1.Rows(b).Cells(0).Style.ForeColor = Color.White
                    DatagridView1.Rows(b).Cells(1).Style.ForeColor = Color.White
                    DatagridView1.Rows(b).Cells(2).Style.ForeColor = Color.White
                Else
                    DatagridView1.Rows(b).Cells(0).Style.ForeColor = Color.Black
                    DatagridView1.Rows(b).Cells(1).Style.ForeColor = Color.Gray
                    DatagridView1.Rows(b).Cells(2).Style.ForeColor = Color.Gray
                End If
            End If
        Next
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form4.NumRowAktualizacja")
    End Sub

    '    'KOMENDY GŁÓWNE
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim Wynik As String

        Dim Form7 As Form7
        Form7 = Application.OpenForms("Form7")

        ' The prompt language follows Form7.CheckBox12, like the status messages; Cancel leaves
        ' the row unchanged.
        If Form7.CheckBox12.Checked = False Then
            Wynik = MessageBox.Show("Czy chcesz wyczyścić komórki zaznaczonego wiersza?", "Czyszczenie wiersza", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        Else
            Wynik = MessageBox.Show("Would you like to clear selected row?", "Row clearing", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        End If

        If Wynik = DialogResult.Cancel Then Exit Sub

        CzyscWierszFMEA()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' NumRowAktualizacja runs after the insert so headers and block colours follow the new row
        ' order.
        WstawWiersz()
        NumRowAktualizacja()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Dim Wynik As String

        Dim Form7 As Form7
        Form7 = Application.OpenForms("Form7")

        If Form7.CheckBox12.Checked = False Then
            Wynik = MessageBox.Show("Czy chcesz usunąć zaznaczony wiersz?", "Usuwanie wiersza", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        Else
            Wynik = MessageBox.Show("Would you like to delete selected row?", "Row deleting", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        End If

        If Wynik = DialogResult.Cancel Then Exit Sub

        ' Renumbering runs even when UsunWierszFMEA refused the delete; in that case it only
        ' restyles the same rows.
        UsunWierszFMEA()
        NumRowAktualizacja()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' Copy changes nothing in the grid and asks for no confirmation.
        KopiujWierszFmea() 'Wywołuje podprogram jego nauzwa mówi co dokładnie robi
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim Wynik As String

        Dim Form7 As Form7
        Form7 = Application.OpenForms("Form7")

        If Form7.CheckBox12.Checked = False Then
            Wynik = MessageBox.Show("Czy chcesz wyciąć zaznaczony wiersz?", "Wycinanie wiersza", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        Else
            Wynik = MessageBox.Show("Would you like to cut selected row?", "Row cutting", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        End If

        If Wynik = DialogResult.Cancel Then Exit Sub

        WytnijWierszFMEA()
        NumRowAktualizacja()
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        WstawWycietyFMEA()
        ' Renumbering gives the pasted row its number and its block styling.
        NumRowAktualizacja()
    End Sub

    Private Sub ToolStripTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text = "" Then Exit Sub  'Jeżeli textbox nie zawiera żadnej wartości to nie szukaj lub jezeli nie znajdzujesz nic wyjdz z podprogramu wyszukiwania, nie wywołuej go
        ZnajdzFMEA(TextBox1.Text) 'Wywołaj podprogram wyszukiwania jeżeli nie ma wartości w polu textblock
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        PictureBox2.Visible = False
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        PictureBox3.Visible = False
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        PictureBox1.Visible = False
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        ' Buttons 9, 8 and 7 each toggle their own picture box, and showing one hides the other
        ' two.
        If PictureBox1.Visible = False Then
            PictureBox1.Visible = True
            PictureBox2.Visible = False
            PictureBox3.Visible = False
        Else
            PictureBox1.Visible = False
        End If
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If PictureBox2.Visible = False Then
            PictureBox2.Visible = True
            PictureBox1.Visible = False
            PictureBox3.Visible = False
        Else
            PictureBox2.Visible = False
        End If
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        If PictureBox3.Visible = False Then
            PictureBox3.Visible = True
            PictureBox1.Visible = False
            PictureBox2.Visible = False
        Else
            PictureBox3.Visible = False
        End If
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        Dim Wynik
        Dim Form7 As Form7
        Form7 = Application.OpenForms("Form7")

        If Form7.CheckBox12.Checked = False Then
            Wynik = MessageBox.Show("Czy chcesz eksportować dokument do programu Excel ?", "EKSPORT DOKUMENTU", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        Else
            Wynik = MessageBox.Show("Would you like to export document to Excel ?", "Document Export", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        End If

        If Wynik = DialogResult.Cancel Then Exit Sub

        ' Export starts only after OK, and TextBox1 gets the focus afterwards.
        ExportXlsPdf("")
        TextBox1.Focus()
    End Sub

End Class
