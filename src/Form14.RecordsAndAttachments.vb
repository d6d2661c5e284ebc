Imports System.IO
Imports Microsoft.Office.Interop

Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    ' Folders of the attachment categories, in the order of TreeView1's nodes; node 6 is "All attachments".
    Private ReadOnly Kategorie() As String = {"Instructions", "Qualification reports", "MSA reports", "Calibration reports", "Quality Alerts", "Annual Revalidation"}

    ''' <summary>
    ''' Attachments folder of the open project: &lt;root&gt;\Attachments\&lt;number&gt;, the root chosen by Form7.CheckBox3.
    ''' </summary>
    Function KatalogZalacznikow() As String
        Dim f6 As Form6 = Application.OpenForms("Form6")
        Return Main.Korzen() & "\Attachments\" & f6.TextBox1.Text
    End Function

    ''' <summary>
    ''' Number of the shown operation: Label2 holds "&lt;number&gt; &lt;name&gt;".
    ''' </summary>
    Function NumerOperacji() As String
        Return Split(Label2.Text, " ")(0)
    End Function

    ''' <summary>
    ''' Defect records of an operation (General\&lt;operation&gt;.txt in the attachments folder), 10 fields each, in file order.
    ''' </summary>
    Function WczytajDane(ByVal Operacja As String) As List(Of String())
        Dim Rekordy As New List(Of String())
        Dim Plik As String = KatalogZalacznikow() & "\General\" & Operacja & ".txt"
        If Not File.Exists(Plik) Then Return Rekordy
        For Each Linia As String In Split(File.ReadAllText(Plik), "~" & vbCrLf)
            If Linia <> "" Then
                Dim Pola() As String = Split(Linia, "~")
                ReDim Preserve Pola(9)
                Rekordy.Add(Pola)
            End If
        Next
        Return Rekordy
    End Function

    ''' <summary>
    ''' Writes the shown operation's records in the "~" format (every field followed by "~", every
    ''' record ended by a line break) and shows them again.
    ''' </summary>
    Sub ZapiszDane(ByVal Rekordy As List(Of String()))
        Directory.CreateDirectory(KatalogZalacznikow() & "\General")
        File.WriteAllText(KatalogZalacznikow() & "\General\" & NumerOperacji() & ".txt", String.Concat(Rekordy.Select(Function(r) Join(r, "~") & "~" & vbCrLf)))
        PokazDane()
    End Sub

    ''' <summary>
    ''' Records of the shown operation for the date in DateTimePicker1.
    ''' </summary>
    Sub PokazDane()
        ZaladujDane(Format(DateTimePicker1.Value, "yyyy-MM-dd"), Label2.Text)
    End Sub

    ''' <summary>
    ''' Shows the records of the date, the operation's FPY or PPM target (Form3 column 9) and the chart of defects.
    ''' </summary>
    Public Sub ZaladujDane(ByVal Data As String, ByVal Operacja As String)
        On Error GoTo err_
        Dim f3 As Form3 = Application.OpenForms("Form3")
        Dim Rekordy As List(Of String()) = WczytajDane(Split(Operacja, " ")(0))
        DataGridView3.Rows.Clear()
        For i As Integer = 0 To Rekordy.Count - 1
            If Rekordy(i)(0) = Data Then
                DataGridView3.Rows(DataGridView3.Rows.Add(Rekordy(i))).Tag = i
            End If
        Next
        Dim w As Integer = f3.WierszOperacji(Split(Operacja, " ")(0))
        ToolStripLabel2.Text = ""
        If w <> -1 Then ToolStripLabel2.Text = f3.DataGridView1.Rows(w).Cells(9).Value
        WykresBledow()
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form14.ZaladujDane")
    End Sub

    ''' <summary>
    ''' Defects per type of the shown records: descending (Pareto, RadioButton1) or in entry order.
    ''' </summary>
    Sub WykresBledow()
        Dim Typy As New List(Of String)
        Dim Ilosci As New List(Of Double)
        For Each Wiersz As DataGridViewRow In DataGridView3.Rows
            If Not Typy.Contains(Wiersz.Cells(2).Value) Then
                Typy.Add(Wiersz.Cells(2).Value)
                Ilosci.Add(0)
            End If
            Ilosci(Typy.IndexOf(Wiersz.Cells(2).Value)) += Val(Wiersz.Cells(3).Value)
        Next
        Dim Kolejnosc As IEnumerable(Of Integer) = Enumerable.Range(0, Typy.Count)
        If RadioButton1.Checked = True Then Kolejnosc = Kolejnosc.OrderByDescending(Function(k) Ilosci(k))
        Chart1.Series(0).Points.Clear()
        For Each k As Integer In Kolejnosc
            Chart1.Series(0).Points.AddXY(Typy(k), Ilosci(k))
        Next
        Chart1.Series(0).IsValueShownAsLabel = True
        Chart1.Invalidate()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If Created Then WykresBledow()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If Created Then PokazDane()
    End Sub

    ''' <summary>
    ''' Stores a record of the date, shift, defect type, defects, repaired, comment, operation and parts controlled.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_
        If Not IsNumeric(TextBox1.Text) Or Not IsNumeric(TextBox3.Text) Then
            Main.Powiadom(Color.IndianRed, "Podaj ilość skontrolowaną i ilość błędów", "Enter the quantity controlled and the quantity of defects")
            Exit Sub
        End If
        Dim Rekordy As List(Of String()) = WczytajDane(NumerOperacji())
        Rekordy.Add(New String() {Format(DateTimePicker1.Value, "yyyy-MM-dd"), ComboBox1.Text, ComboBox2.Text, TextBox3.Text, UCase(CheckBox1.Checked.ToString), TextBox2.Text, NumerOperacji(), "", "", TextBox1.Text})
        ZapiszDane(Rekordy)
        Main.Powiadom(Color.Green, "Dane zostały dodane", "The data has been added")
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form14.Button2_Click")
    End Sub

    ''' <summary>
    ''' Removes the selected record from the file; the row's Tag is its place in the file.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_
        If DataGridView3.SelectedRows.Count = 0 Then
            Main.Powiadom(Color.IndianRed, "Zaznacz dane do usunięcia", "Select the data to delete")
            Exit Sub
        End If
        Dim Rekordy As List(Of String()) = WczytajDane(NumerOperacji())
        Rekordy.RemoveAt(DataGridView3.SelectedRows(0).Tag)
        ZapiszDane(Rekordy)
        Main.Powiadom(Color.Green, "Dane zostały usunięte", "The data has been deleted")
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form14.Button4_Click")
    End Sub

    ''' <summary>
    ''' Puts the shown records, with the column headers, on a sheet of the Excel application and shows it.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        On Error GoTo err_
        If DataGridView3.Rows.Count = 0 Then
            Main.Powiadom(Color.IndianRed, "Brak danych do eksportu", "No data to export")
            Exit Sub
        End If
        Dim ExcelApp As Excel.Application = CreateObject("Excel.Application")
        Dim Arkusz As Excel.Worksheet = ExcelApp.Workbooks.Add().Sheets(1)
        For k As Integer = 0 To DataGridView3.Columns.Count - 1
            Arkusz.Cells(1, k + 1) = DataGridView3.Columns(k).HeaderText
            For w As Integer = 0 To DataGridView3.Rows.Count - 1
                Arkusz.Cells(w + 2, k + 1) = DataGridView3.Rows(w).Cells(k).Value
            Next
        Next
        ExcelApp.Visible = True
        Main.Powiadom(Color.Green, "Eksport danych zakończony", "Data export finished")
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form14.ToolStripButton6_Click")
    End Sub

    ''' <summary>
    ''' Lists the selected category, or every category for "All attachments" (node 6).
    ''' </summary>
    Sub PokazZalaczniki()
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        If TreeView1.SelectedNode.Index = 6 Then
            Label2.Enabled = False
            LoadAllAttachemnts()
        Else
            Label2.Enabled = True
            UpdateAttachmentList()
        End If
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        PokazZalaczniki()
    End Sub

    ''' <summary>
    ''' Copies the chosen file into the selected category's folder as "&lt;operation number&gt; &lt;file name&gt;".
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        On Error GoTo err_
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Index = 6 Then
            Main.Powiadom(Color.IndianRed, "Wybierz kategorię załącznika", "Select the attachment category")
            Exit Sub
        End If
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim Katalog As String = KatalogZalacznikow() & "\" & Kategorie(TreeView1.SelectedNode.Index)
        Directory.CreateDirectory(Katalog)
        File.Copy(OpenFileDialog1.FileName, Katalog & "\" & NumerOperacji() & " " & Path.GetFileName(OpenFileDialog1.FileName))
        UpdateAttachmentList()
        Main.Powiadom(Color.Green, "Załącznik został dodany", "The attachment has been added")
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form14.ToolStripButton1_Click")
    End Sub

    ''' <summary>
    ''' Column 2 opens the attachment, column 5 deletes it after confirmation; column 6 holds its path.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        On Error GoTo err_
        If e.RowIndex < 0 Then Exit Sub
        Dim Plik As String = DataGridView2.Rows(e.RowIndex).Cells(6).Value
        If e.ColumnIndex = 2 Then Process.Start(Plik)
        If e.ColumnIndex = 5 Then
            If Not Main.Potwierdz("Czy chcesz usunąć załącznik " & DataGridView2.Rows(e.RowIndex).Cells(1).Value & " ?", "Usuwanie załącznika",
                                  "Would you like to remove the attachment " & DataGridView2.Rows(e.RowIndex).Cells(1).Value & " ?", "Attachment removing") Then Exit Sub
            File.Delete(Plik)
            PokazZalaczniki()
            Main.Powiadom(Color.Green, "Załącznik został usunięty", "The attachment has been removed")
        End If
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form14.DataGridView2_CellContentClick")
    End Sub

    ''' <summary>
    ''' Shows the operation before (Krok -1) or after (Krok 1) the shown one in the flow diagram; Main.LoadControls refreshes the open tab.
    ''' </summary>
    Sub SasiedniaOperacja(ByVal Krok As Integer)
        On Error GoTo err_
        Dim f3 As Form3 = Application.OpenForms("Form3")
        Dim w As Integer = f3.WierszOperacji(NumerOperacji()) + Krok
        If f3.WierszOperacji(NumerOperacji()) = -1 Or w < 0 Or w > f3.DataGridView1.Rows.Count - 1 Then Exit Sub
        Main.LoadControls(f3.OpisWiersza(w), Label1.Text)
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form14.SasiedniaOperacja")
    End Sub

    Private Sub Poprzednia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click, ToolStripButton5.Click, ToolStripButton8.Click
        SasiedniaOperacja(-1)
    End Sub

    Private Sub Nastepna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click, ToolStripButton4.Click, ToolStripButton7.Click
        SasiedniaOperacja(1)
    End Sub
End Class
