' Handles Form4's toolbar and context-menu actions on the FMEA grid: searching, toggling row
' height, clearing a cell, and moving cell text to and from the defined entry lists. The entry
' lists are tag/text rows in Form7's DataGridView1, where column 0 holds a tag such as "Feffect"
' or "Fcause" and column 1 holds the text. Grid columns 4, 5, 8, 10 and 11 each map to one tag.
' Showing a list fills Main.ListBox1, while adding to a list appends a row to Form7's grid and
' passes that grid to Form9.SaveGridDataInFile. Editing or clearing a cell first records its
' value, row and column in DeleteCell.
Imports Microsoft.Office.Interop
Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Context-menu item that shows the defined list for the current column;
    ''' ContextMenuStrip1_Opening enables it only for the five list columns.
    ''' </summary>
    Friend WithEvents ListaWpisow As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Context-menu item that stores the current cell's text in the matching defined list; it is
    ''' enabled and disabled together with ListaWpisow.
    ''' </summary>
    Friend WithEvents DodajDoListyWpisówToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    '********************************************************************************************************************************************
    '********************************************************************************************************************************************

    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        ' With an empty search text or an empty grid the handler returns before ZnajdzFMEAnext is
        ' called, so no search runs against nothing.
        If TextBox1.Text = "" Or DatagridView1.Rows.Count = 0 Then Exit Sub
        ZnajdzFMEAnext(TextBox1.Text)
    End Sub
    '********************************************************************************************************************************************
    '********************************************************************************************************************************************

    Private Sub ToolStripButton14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click
        ' Toggles between fitting each row's height to all its cells and fixed heights; any mode
        ' other than AllCells, not only None, switches to AllCells.
        If DatagridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells Then
            DatagridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None 'nie dopasuj wysokości wiersza do zawartości
        Else
            DatagridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells 'dopasuj wysokość wiersza do zawartości
        End If
        ' Repaints the grid so the new row heights appear at once.
        DatagridView1.Refresh()
    End Sub
    '********************************************************************************************************************************************
    Private Sub ListaWpisow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaWpisow.Click
        ' Any runtime error jumps to Error1 and goes to Main.ErrLog. This includes the case where
        ' the Form7 lookup below returns Nothing because that form is not open.
        On Error GoTo Error1

        Dim Kolumna As Short
        Dim Form7 As Form7 = Application.OpenForms("Form7")

        ' Without a current cell there is no column from which to pick a list.
        If IsNothing(DatagridView1.CurrentCell) Then Exit Sub

        Kolumna = DatagridView1.CurrentCell.ColumnIndex 'zapis kolumny z DatagridView1

        ' Only the five list columns do anything; for any other column the handler leaves Main's
        ' panel exactly as it was.
        If Kolumna = 4 Or Kolumna = 5 Or Kolumna = 8 Or Kolumna = 10 Or Kolumna = 11 Then
            ' CheckBox12 on Form7 selects English captions when checked and Polish ones otherwise,
            ' the same switch used for every message in this file.
            If Form7.CheckBox12.Checked = False Then
                If Kolumna = 4 Then Main.ToolStripLabel5.Text = "Definiowana lista (Skutek)"
                If Kolumna = 5 Then Main.ToolStripLabel5.Text = "Definiowana lista (Skutek Klient)"
                If Kolumna = 8 Then Main.ToolStripLabel5.Text = "Definiowana lista (Przyczyna)"
                If Kolumna = 10 Then Main.ToolStripLabel5.Text = "Definiowana lista (Zapobieganie)"
                If Kolumna = 11 Then Main.ToolStripLabel5.Text = "Definiowana lista (Wykrywanie)"
            Else
                If Kolumna = 4 Then Main.ToolStripLabel5.Text = "Defined list (Effects)"
                If Kolumna = 5 Then Main.ToolStripLabel5.Text = "Defined list (Customer Effects)"
                If Kolumna = 8 Then Main.ToolStripLabel5.Text = "Defined list (Causes)"
                If Kolumna = 10 Then Main.ToolStripLabel5.Text = "Defined list (Prevention)"
                If Kolumna = 11 Then Main.ToolStripLabel5.Text = "Defined list (Control)"
            End If

            ' The list is cleared before filling so it shows only the chosen category. The list,
            ' its button and its caption then take the place of TreeView1.
            Main.ListBox1.Items.Clear()
            Main.ListBox1.Visible = True
            Main.ToolStripButton12.Visible = True
            Main.ToolStripLabel5.Visible = True
            Main.TreeView1.Visible = False

            ' A row's column-1 text is added only when its column-0 tag matches the column. For
            ' example, column 8 takes only rows tagged "Fcause". Items keep Form7's row order, and
            ' no duplicates are removed here.
            For r = 0 To Form7.DataGridView1.Rows.Count - 1
                If Form7.DataGridView1.Rows(r).Cells(0).Value = "Feffect" And Kolumna = 4 Then Main.ListBox1.Items.Add(Form7.DataGridView1.Rows(r).Cells(1).Value) 'Pobór danych z tabeli FMEA
                If Form7.DataGridView1.Rows(r).Cells(0).Value = "FeffectC" And Kolumna = 5 Then Main.ListBox1.Items.Add(Form7.DataGridView1.Rows(r).Cells(1).Value) 'Pobór danych z tabeli FMEA
                If Form7.DataGridView1.Rows(r).Cells(0).Value = "Fcause" And Kolumna = 8 Then Main.ListBox1.Items.Add(Form7.DataGridView1.Rows(r).Cells(1).Value) 'Pobór danych z tabeli FMEA
                If Form7.DataGridView1.Rows(r).Cells(0).Value = "Fprevention" And Kolumna = 10 Then Main.ListBox1.Items.Add(Form7.DataGridView1.Rows(r).Cells(1).Value) 'Pobór danych z tabeli FMEA
                If Form7.DataGridView1.Rows(r).Cells(0).Value = "Fcontrol" And Kolumna = 11 Then Main.ListBox1.Items.Add(Form7.DataGridView1.Rows(r).Cells(1).Value) 'Pobór danych z tabeli FMEA
            Next r
        End If

        ' Leaving here keeps the normal path from falling into the error handler.
        Exit Sub
Error1:
        ' The error is logged under this handler's name, and no message is shown in
        ' Main.Komunikat.
        Main.ErrLog(Err.Description, "Form4.ListaWpisowClick")
    End Sub
    '********************************************************************************************************************************************
    '********************************************************************************************************************************************

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' With no rows, both items keep whatever Enabled state the previous opening left them in.
        If DatagridView1.RowCount = 0 Then Exit Sub
        ' Every column differs from at least four of the five list columns, so this block of five
        ' checks always disables both items. Even column 4 fails the test against 5.
        If Not DatagridView1.CurrentCell.ColumnIndex = 4 Then ListaWpisow.Enabled = False : DodajDoListyWpisówToolStripMenuItem.Enabled = False
        If Not DatagridView1.CurrentCell.ColumnIndex = 5 Then ListaWpisow.Enabled = False : DodajDoListyWpisówToolStripMenuItem.Enabled = False
        If Not DatagridView1.CurrentCell.ColumnIndex = 8 Then ListaWpisow.Enabled = False : DodajDoListyWpisówToolStripMenuItem.Enabled = False
        If Not DatagridView1.CurrentCell.ColumnIndex = 10 Then ListaWpisow.Enabled = False : DodajDoListyWpisówToolStripMenuItem.Enabled = False
        If Not DatagridView1.CurrentCell.ColumnIndex = 11 Then ListaWpisow.Enabled = False : DodajDoListyWpisówToolStripMenuItem.Enabled = False

        ' This block re-enables both items when the column is 4, 5, 8, 10 or 11. The
        ' disable-then-enable order leaves them on only for list columns; putting this block first
        ' would leave them always off.
        If DatagridView1.CurrentCell.ColumnIndex = 4 Then ListaWpisow.Enabled = True : DodajDoListyWpisówToolStripMenuItem.Enabled = True
        If DatagridView1.CurrentCell.ColumnIndex = 5 Then ListaWpisow.Enabled = True : DodajDoListyWpisówToolStripMenuItem.Enabled = True
        If DatagridView1.CurrentCell.ColumnIndex = 8 Then ListaWpisow.Enabled = True : DodajDoListyWpisówToolStripMenuItem.Enabled = True
        If DatagridView1.CurrentCell.ColumnIndex = 10 Then ListaWpisow.Enabled = True : DodajDoListyWpisówToolStripMenuItem.Enabled = True
        If DatagridView1.CurrentCell.ColumnIndex = 11 Then ListaWpisow.Enabled = True : DodajDoListyWpisówToolStripMenuItem.Enabled = True
    End Sub
    '********************************************************************************************************************************************
    '********************************************************************************************************************************************

    Private Sub DatagridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DatagridView1.CellBeginEdit
        ' Nothing compares equal to "" in this late-bound test, so empty and null cells leave the
        ' earlier DeleteCell snapshot untouched.
        If DatagridView1.CurrentCell.Value <> "" Then
            ' Slot 0 keeps the old value, slot 1 the current row and slot 2 the column index, the
            ' same layout that UsuńToolStripMenuItem_Click writes.
            DeleteCell(1, 0) = DatagridView1.CurrentCell.Value
            DeleteCell(1, 1) = DatagridView1.CurrentRow
            DeleteCell(1, 2) = DatagridView1.CurrentCell.ColumnIndex
            ' PrzywrocDaneKomorki is enabled only once a snapshot has been stored.
            PrzywrocDaneKomorki.Enabled = True
        End If
    End Sub
    '********************************************************************************************************************************************
    '********************************************************************************************************************************************

    Private Sub UsuńToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuńToolStripMenuItem.Click
        ' An empty grid has no current cell to clear.
        If DatagridView1.RowCount = 0 Then Exit Sub
        ' Columns 0 to 2 can never be cleared; any other column, list column or not, can.
        If DatagridView1.CurrentCell.ColumnIndex = 0 Or DatagridView1.CurrentCell.ColumnIndex = 1 Or DatagridView1.CurrentCell.ColumnIndex = 2 Then 'aby sie nie dało usunąć trzech pierwszych kolumny tylko wybrane
            Exit Sub
        Else
            ' The snapshot is taken before clearing, even when the cell is already empty, so
            ' DeleteCell holds the value the cell had just before this clear.
            DeleteCell(1, 0) = DatagridView1.CurrentCell.Value
            DeleteCell(1, 1) = DatagridView1.CurrentRow
            DeleteCell(1, 2) = DatagridView1.CurrentCell.ColumnIndex
            PrzywrocDaneKomorki.Enabled = True
            DatagridView1.CurrentCell.Value = "" 'Czyszczenie zaznaczonej komórki
        End If
    End Sub
    '********************************************************************************************************************************************
    '********************************************************************************************************************************************

    Private Sub DodajDoListyWpisówToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DodajDoListyWpisówToolStripMenuItem.Click
        ' Errors here, including a Form7 lookup that returns Nothing, are routed to Main.ErrLog.
        On Error GoTo Error1
        Dim Zap As Boolean
        Dim Form7 As Form7 = Application.OpenForms("Form7") 'pobranie z pamięci OpenForms formy Form7

        ' Empty cells, and Nothing, which compares equal to "", are refused with a red message.
        ' Timer1 is started alongside every message of either colour.
        If DatagridView1.CurrentCell.Value = "" Then
            Main.Komunikat.BackColor = Color.IndianRed
            Main.Timer1.Enabled = True
            If Form7.CheckBox12.Checked = False Then
                Main.Komunikat.Text = UCase("Nie możesz dodać pustej komórki do Listy Wpisów")
            Else
                Main.Komunikat.Text = UCase("You can not add empty cell to the list")
            End If
            Exit Sub
        End If

        'Definiowana lista (Skutek) (Effects)
        Zap = False
        ' Zap is reset before each column block. Because the cell has a single column index, at
        ' most one block runs, and columns outside the five end the handler with no message.
        If DatagridView1.CurrentCell.ColumnIndex = 4 Then
            For row = 0 To Form7.DataGridView1.Rows.Count - 1
                ' The duplicate test joins tag and text on both sides. For example, column 4 with
                ' text "Noise" builds "FeffectNoise", which matches a Form7 row ("Feffect",
                ' "Noise"). The loop scans every row and does not stop at the first match.
                If "Feffect" & DatagridView1.CurrentCell.Value = Form7.DataGridView1.Rows(row).Cells(0).Value & Form7.DataGridView1.Rows(row).Cells(1).Value Then Zap = True
            Next row
            If Zap = False Then
                ' The new entry goes to the end of Form7's grid. The whole grid is then handed to
                ' Form9.SaveGridDataInFile with Settings\Elements.txt under the application's
                ' startup path.
                Form7.DataGridView1.Rows.Add("Feffect", DatagridView1.CurrentCell.Value)
                Form9.SaveGridDataInFile(Form7.DataGridView1, Application.StartupPath & "\Settings\Elements.txt")

                ' A green message reports the addition; the language again follows CheckBox12.
                Main.Komunikat.BackColor = Color.Green
                Main.Timer1.Enabled = True
                If Form7.CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Dodano zapis do Listy Wpisów")
                Else
                    Main.Komunikat.Text = UCase("Record was added to the list")
                End If
            Else
                ' For a duplicate, nothing is added or saved, and a red message explains why.
                Main.Komunikat.BackColor = Color.IndianRed
                Main.Timer1.Enabled = True
                If Form7.CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Zaznaczony tekst znajduje się już na Liście Wpisów")
                Else
                    Main.Komunikat.Text = UCase("Selected text exist on the list")
                End If
            End If
        End If

        'Definiowana lista (Skutek Klient) (Customer Effects)
        Zap = False
        ' Same steps as the column 4 block, using the tag "FeffectC" for both the duplicate key
        ' and the new row.
        If DatagridView1.CurrentCell.ColumnIndex = 5 Then
            For row = 0 To Form7.DataGridView1.Rows.Count - 1
                If "FeffectC" & DatagridView1.CurrentCell.Value = Form7.DataGridView1.Rows(row).Cells(0).Value & Form7.DataGridView1.Rows(row).Cells(1).Value Then Zap = True
            Next row
            If Zap = False Then
                Form7.DataGridView1.Rows.Add("FeffectC", DatagridView1.CurrentCell.Value)
                Form9.SaveGridDataInFile(Form7.DataGridView1, Application.StartupPath & "\Settings\Elements.txt")

                Main.Komunikat.BackColor = Color.Green
                Main.Timer1.Enabled = True
                If Form7.CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Dodano zapis do Listy Wpisów")
                Else
                    Main.Komunikat.Text = UCase("Record was added to the list")
                End If
            Else
                Main.Komunikat.BackColor = Color.IndianRed
                Main.Timer1.Enabled = True
                If Form7.CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Zaznaczony tekst znajduje się już na Liście Wpisów")
                Else
                    Main.Komunikat.Text = UCase("Selected text exist on the list")
                End If
            End If
        End If
        'Definiowana lista (Przyczyna) (Causes)
        Zap = False
        ' Same steps, using the tag "Fcause"; the text reaches the list that ListaWpisow_Click
        ' shows for column 8.
        If DatagridView1.CurrentCell.ColumnIndex = 8 Then
            For row = 0 To Form7.DataGridView1.Rows.Count - 1
                If "Fcause" & DatagridView1.CurrentCell.Value = Form7.DataGridView1.Rows(row).Cells(0).Value & Form7.DataGridView1.Rows(row).Cells(1).Value Then Zap = True
            Next row
            If Zap = False Then
                Form7.DataGridView1.Rows.Add("Fcause", DatagridView1.CurrentCell.Value)
                Form9.SaveGridDataInFile(Form7.DataGridView1, Application.StartupPath & "\Settings\Elements.txt")

                Main.Komunikat.BackColor = Color.Green
                Main.Timer1.Enabled = True
                If Form7.CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Dodano zapis do Listy Wpisów")
                Else
                    Main.Komunikat.Text = UCase("Record was added to the list")
                End If
            Else
                Main.Komunikat.BackColor = Color.IndianRed
                Main.Timer1.Enabled = True
                If Form7.CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Zaznaczony tekst znajduje się już na Liście Wpisów")
                Else
                    Main.Komunikat.Text = UCase("Selected text exist on the list")
                End If
            End If
        End If
        'Definiowana lista (Zapobieganie) (Prevention)
        Zap = False
        ' Same steps, using the tag "Fprevention", which matches the list shown for column 10.
        If DatagridView1.CurrentCell.ColumnIndex = 10 Then
            For row = 0 To Form7.DataGridView1.Rows.Count - 1
                If "Fprevention" & DatagridView1.CurrentCell.Value = Form7.DataGridView1.Rows(row).Cells(0).Value & Form7.DataGridView1.Rows(row).Cells(1).Value Then Zap = True
            Next row
            If Zap = False Then
                Form7.DataGridView1.Rows.Add("Fprevention", DatagridView1.CurrentCell.Value)
                Form9.SaveGridDataInFile(Form7.DataGridView1, Application.StartupPath & "\Settings\Elements.txt")

                Main.Komunikat.BackColor = Color.Green
                Main.Timer1.Enabled = True
                If Form7.CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Dodano zapis do Listy Wpisów")
                Else
                    Main.Komunikat.Text = UCase("Record was added to the list")
                End If
            Else
                Main.Komunikat.BackColor = Color.IndianRed
                Main.Timer1.Enabled = True
                If Form7.CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Zaznaczony tekst znajduje się już na Liście Wpisów")
                Else
                    Main.Komunikat.Text = UCase("Selected text exist on the list")
                End If
            End If
        End If
        'Definiowana lista (Wykrywanie) (Control)
        Zap = False
        ' Same steps, using the tag "Fcontrol", which matches the list shown for column 11.
        If DatagridView1.CurrentCell.ColumnIndex = 11 Then
            For row = 0 To Form7.DataGridView1.Rows.Count - 1
                If "Fcontrol" & DatagridView1.CurrentCell.Value = Form7.DataGridView1.Rows(row).Cells(0).Value & Form7.DataGridView1.Rows(row).Cells(1).Value Then Zap = True
            Next row
            If Zap = False Then
                Form7.DataGridView1.Rows.Add("Fcontrol", DatagridView1.CurrentCell.Value)
                Form9.SaveGridDataInFile(Form7.DataGridView1, Application.StartupPath & "\Settings\Elements.txt")

                Main.Komunikat.BackColor = Color.Green
                Main.Timer1.Enabled = True
                If Form7.CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Dodano zapis do Listy Wpisów")
                Else
                    Main.Komunikat.Text = UCase("Record was added to the list")
                End If
            Else
                Main.Komunikat.BackColor = Color.IndianRed
                Main.Timer1.Enabled = True
                If Form7.CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Zaznaczony tekst znajduje się już na Liście Wpisów")
                Else
                    Main.Komunikat.Text = UCase("Selected text exist on the list")
                End If
            End If
        End If
        ' Leaving here keeps the success path out of the error handler below.
        Exit Sub
Error1:
        ' The error is logged under this handler's name, and no message appears in Main.Komunikat.
        Main.ErrLog(Err.Description, "Form4.DodajDoListyWpisówToolStripMenuItem_Click")
    End Sub
    '********************************************************************************************************************************************
    '********************************************************************************************************************************************
End Class
