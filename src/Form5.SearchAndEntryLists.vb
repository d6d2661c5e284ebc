Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects the first visible cell that contains the text, ignoring case, after the given
    ''' cell: on its row the columns to the right, then the rows below from column 0. Nothing found
    ''' leaves the selection where it is.
    ''' </summary>
    Sub Znajdz(ByVal Szukany As String, ByVal Wiersz As Integer, ByVal Kolumna As Integer)
        On Error GoTo err_
        For x = Wiersz To DataGridView1.Rows.Count - 1
            For y = 0 To DataGridView1.Columns.Count - 1
                If (x > Wiersz Or y > Kolumna) And DataGridView1.Columns(y).Visible Then
                    If InStr(DataGridView1(y, x).Value & "", Szukany, CompareMethod.Text) > 0 Then
                        DataGridView1.CurrentCell = DataGridView1(y, x)
                        Exit Sub
                    End If
                End If
            Next
        Next
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.Znajdz")
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Every change of the text searches again from the top.
        If TextBox1.Text = "" Then Exit Sub
        Znajdz(TextBox1.Text, 0, -1)
    End Sub

    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        If TextBox1.Text = "" Or IsNothing(DataGridView1.CurrentCell) Then Exit Sub
        Znajdz(TextBox1.Text, DataGridView1.CurrentCell.RowIndex, DataGridView1.CurrentCell.ColumnIndex)
    End Sub

    Private Sub ToolStripButton14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click
        ' Toggles between rows sized to their content and rows of fixed height.
        If DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells Then
            DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        Else
            DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        End If
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' The key of the entry list of a column (8 evaluation, 10 frequency, 11 method, 12
    ''' documentation, 13 reaction plan), "" for a column without one; Nazwa gets the list's
    ''' caption that Main.ListBox1_DoubleClick reads back.
    ''' </summary>
    Function KluczListy(ByVal Kolumna As Integer, Optional ByRef Nazwa As String = "") As String
        Dim Klucze() As String = {"Cevaluation", "", "Cfrequency", "Cmethod", "Cdocumentation", "Creaction"}
        Dim PL() As String = {"Ocena", "", "Częstotliwość", "Metoda", "Dokumentacja", "Plan reakcji"}
        Dim EN() As String = {"Evaluation", "", "Frequency", "Method", "Documentation", "Reaction plan"}
        If Kolumna < 8 Or Kolumna > 13 Then Return ""
        Nazwa = Main.Tekst("Definiowana lista (" & PL(Kolumna - 8) & ")", "Defined list (" & EN(Kolumna - 8) & ")")
        Return Klucze(Kolumna - 8)
    End Function

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If IsNothing(DataGridView1.CurrentCell) Then Exit Sub
        ' Only the list columns offer the entry list.
        ListaWpisow.Enabled = KluczListy(DataGridView1.CurrentCell.ColumnIndex) <> ""
        DodajDoListyWpisówToolStripMenuItem.Enabled = ListaWpisow.Enabled
    End Sub

    ''' <summary>Shows in Main.ListBox1 the entries that Form7 keeps for the current column.</summary>
    Private Sub ListaWpisow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaWpisow.Click
        On Error GoTo err_
        Dim Nazwa As String = ""
        If IsNothing(DataGridView1.CurrentCell) Then Exit Sub
        Dim Klucz As String = KluczListy(DataGridView1.CurrentCell.ColumnIndex, Nazwa)
        If Klucz = "" Then Exit Sub

        Main.PokazListe(Nazwa, Klucz)
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.ListaWpisow_Click")
    End Sub

    ''' <summary>Adds the current cell's text to its column's entry list and saves the lists.</summary>
    Private Sub DodajDoListyWpisówToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DodajDoListyWpisówToolStripMenuItem.Click
        On Error GoTo err_
        Dim Form7 As Form7 = Application.OpenForms("Form7")
        Dim Wpis As Object = DataGridView1.CurrentCell.Value
        Dim Klucz As String = KluczListy(DataGridView1.CurrentCell.ColumnIndex)

        If Wpis = "" Then
            Main.Powiadom(Color.IndianRed, "Nie możesz dodać pustej komórki do Listy Wpisów", "You can not add empty cell to the list")
            Exit Sub
        End If
        If Klucz = "" Then Exit Sub

        For r = 0 To Form7.DataGridView1.Rows.Count - 1
            If Form7.DataGridView1.Rows(r).Cells(0).Value = Klucz And Form7.DataGridView1.Rows(r).Cells(1).Value = Wpis Then
                Main.Powiadom(Color.IndianRed, "Zaznaczony tekst znajduje się już na Liście Wpisów", "Selected text exist on the list")
                Exit Sub
            End If
        Next

        Form7.DataGridView1.Rows.Add(Klucz, Wpis)
        ' The whole list is written after every add, so the entry is kept for the next session.
        Form9.SaveGridDataInFile(Form7.DataGridView1, Application.StartupPath & "\Settings\Elements.txt")
        Main.Powiadom(Color.Green, "Dodano zapis do Listy Wpisów", "Record was added to the list")
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.DodajDoListyWpisówToolStripMenuItem_Click")
    End Sub

End Class
