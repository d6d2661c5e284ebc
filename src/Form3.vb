Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties the entry fields, the notes, the picture and the special characteristics table.
    ''' </summary>
    Public Sub Czysc()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ComboBox1.Text = ""
        Label14.Text = ""
        PictureBox1.Image = Nothing
        For Each Wiersz As DataGridViewRow In DataGridView2.Rows
            For Each Komorka As DataGridViewCell In Wiersz.Cells
                Komorka.Value = Nothing
            Next
        Next
    End Sub

    ''' <summary>
    ''' Marks red the number of every operation that has a special characteristic flagged "TRUE";
    ''' the flags stand in the columns added in Main_Load, every sixth one from column 11.
    ''' </summary>
    Public Sub AktualizacjaSC()
        For Each Wiersz As DataGridViewRow In DataGridView1.Rows
            Dim SC As Boolean = False
            For k As Integer = 11 To DataGridView1.Columns.Count - 1 Step DataGridView2.Columns.Count
                If Wiersz.Cells(k).Value = "TRUE" Then SC = True
            Next
            If SC Then
                Wiersz.Cells(0).Style.BackColor = Color.Red
            Else
                Wiersz.Cells(0).Style.BackColor = Color.White
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds the operation described in the fields at the end of the diagram (see DodajOperacje);
    ''' with Form7.CheckBox11 also the suggested FMEA and control-plan rows, with Form7.CheckBox5 its
    ''' name, function and machine join the entry lists. An empty or already used number is refused.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        Dim f7 As Form7 = Application.OpenForms("Form7")

        If Not NumerWolny(TextBox1.Text, -1) Then Exit Sub
        DodajOperacje(DataGridView1.Rows.Count)
        If f7.CheckBox11.Checked Then Sugestie()
        If f7.CheckBox5.Checked Then DodajDoListy()
        Main.Powiadom(Color.Green, "Operacja została dodana do Diagramu Procesu", "The operation has been added to the Process Flow Diagram")
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form3.Button1.Click")
    End Sub

    ''' <summary>
    ''' Puts the operation described in the fields at row w of the diagram: its row, its node at the
    ''' same place under "Process Flow Diagram", and one row in the FMEA (number, name, function) and
    ''' in the control plan (number, name, machine), each before the blocks of the operations that
    ''' follow it.
    ''' </summary>
    Sub DodajOperacje(ByVal w As Integer)
        Dim f4 As Form4 = Application.OpenForms("Form4")
        Dim f5 As Form5 = Application.OpenForms("Form5")
        Dim Opis As String = TextBox1.Text & " " & TextBox2.Text

        f4.DatagridView1.Rows.Insert(PoczatekBloku(f4.DatagridView1, w), TextBox1.Text, TextBox2.Text, TextBox4.Text)
        f5.DataGridView1.Rows.Insert(PoczatekBloku(f5.DataGridView1, w), TextBox1.Text, TextBox2.Text, TextBox3.Text)
        DataGridView1.Rows.Insert(w, 1)
        ZapiszWiersz(w)
        Main.TreeView1.Nodes(0).Nodes(1).Nodes.Insert(w, Opis, Opis, ObrazTypu(ComboBox1.Text))
        Main.TreeView1.Nodes(0).Nodes(1).ExpandAll()
        f4.NumRowAktualizacja()
        f5.NumRowAktualizacja()
        AktualizacjaSC()
    End Sub

    ''' <summary>
    ''' The first row of an FMEA or control-plan grid that belongs to the operation at row w of the
    ''' diagram or to a later one; the end of the grid when there is none.
    ''' </summary>
    Function PoczatekBloku(ByVal Tabela As DataGridView, ByVal w As Integer) As Integer
        For k As Integer = w To DataGridView1.Rows.Count - 1
            For Each Wiersz As DataGridViewRow In Tabela.Rows
                If Wiersz.Cells(0).Value = DataGridView1.Rows(k).Cells(0).Value Then Return Wiersz.Index
            Next
        Next
        Return Tabela.Rows.Count
    End Function

    ''' <summary>
    ''' The suggestions of Form7's captions: for every row of the special characteristics table that
    ''' is a process parameter (column 4 begins with "param") or a product feature ("cech", "feat"),
    ''' one FMEA row whose failure mode is Form7.TextBox15 (parameter) or TextBox16 (feature) with the
    ''' name and specification, classification the SC mark; and one control-plan row with the name as
    ''' process (parameter) or product (feature) characteristic, the SC mark, the specification and
    ''' Form7.TextBox20 as evaluation technique. They follow the operation's first rows.
    ''' </summary>
    Sub Sugestie()
        Dim f4 As Form4 = Application.OpenForms("Form4")
        Dim f5 As Form5 = Application.OpenForms("Form5")
        Dim f7 As Form7 = Application.OpenForms("Form7")
        For Each Wiersz As DataGridViewRow In DataGridView2.Rows
            Dim Rodzaj As String = LCase(Wiersz.Cells(4).Value & "")
            Dim Parametr As Boolean = Rodzaj Like "param*"
            If Parametr Or Rodzaj Like "cech*" Or Rodzaj Like "feat*" Then
                Dim Nazwa As String = Wiersz.Cells(0).Value & ""
                Dim Tekst As String = IIf(Parametr, f7.TextBox15.Text, f7.TextBox16.Text)
                f4.DatagridView1.Rows.Add(TextBox1.Text, TextBox2.Text, TextBox4.Text, Trim(Tekst & " " & Nazwa & " " & Wiersz.Cells(5).Value), Nothing, Nothing, Nothing, Wiersz.Cells(2).Value)
                f5.DataGridView1.Rows.Add(TextBox1.Text, TextBox2.Text, TextBox3.Text, Nothing, IIf(Parametr, Nothing, Nazwa), IIf(Parametr, Nazwa, Nothing), Wiersz.Cells(2).Value, Wiersz.Cells(5).Value, f7.TextBox20.Text)
            End If
        Next
        f4.NumRowAktualizacja()
        f5.NumRowAktualizacja()
    End Sub

    ''' <summary>
    ''' The starred fields (operation name, function, machine), whose entry lists have the keys of
    ''' KluczeList.
    ''' </summary>
    Function PolaList() As TextBox()
        Return New TextBox() {TextBox2, TextBox4, TextBox3}
    End Function
    ReadOnly KluczeList() As String = {"Operation", "Function", "Machine"}

    ''' <summary>
    ''' The name, function and machine join Form7's entry lists under their keys, unless empty or
    ''' already there; Elements.txt is saved.
    ''' </summary>
    Sub DodajDoListy()
        Dim f7 As Form7 = Application.OpenForms("Form7")
        For k As Integer = 0 To 2
            Dim Jest As Boolean = PolaList(k).Text = ""
            For Each Wiersz As DataGridViewRow In f7.DataGridView1.Rows
                If Wiersz.Cells(0).Value = KluczeList(k) And Wiersz.Cells(1).Value = PolaList(k).Text Then Jest = True
            Next
            If Not Jest Then f7.DataGridView1.Rows.Add(KluczeList(k), PolaList(k).Text)
        Next
        Form9.SaveGridDataInFile(f7.DataGridView1, Application.StartupPath & "\Settings\Elements.txt")
    End Sub

    ''' <summary>
    ''' A double-click on a starred field shows its entry list in Main.ListBox1, under the caption
    ''' that Main.ListBox1_DoubleClick knows; a double-clicked entry there fills the field.
    ''' </summary>
    Private Sub TextBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.DoubleClick, TextBox3.DoubleClick, TextBox4.DoubleClick
        On Error GoTo err_
        Dim k As Integer = Array.IndexOf(PolaList(), sender)
        Dim PL() As String = {"Lista zapisanych operacji, kliknij aby dodać", "Lista zapisanych funkcji, kliknij aby dodać", "Lista zapisanych nazw urządzeń, kliknij aby dodać"}
        Dim EN() As String = {"Recorded operations list, click to add", "Recorded functions list, click to add", "Recorded machines list, click to add"}
        Main.PokazListe(Main.Tekst(PL(k), EN(k)), KluczeList(k))
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form3.TextBox_DoubleClick")
    End Sub

    ''' <summary>
    ''' True when the number is not empty and no row other than Wiersz uses it; otherwise the
    ''' refusal is shown.
    ''' </summary>
    Function NumerWolny(ByVal Numer As String, ByVal Wiersz As Integer) As Boolean
        Dim w As Integer = WierszOperacji(Numer)
        If Numer <> "" And (w = -1 Or w = Wiersz) Then Return True
        Main.Powiadom(Color.IndianRed, "Podaj numer operacji, który nie jest jeszcze użyty w Diagramie Procesu", "Enter an operation number which is not used yet in the Process Flow Diagram")
        Return False
    End Function

    ''' <summary>
    ''' "number name" of a row: the text of its node in Main.TreeView1.
    ''' </summary>
    Function OpisWiersza(ByVal w As Integer) As String
        Return DataGridView1.Rows(w).Cells(0).Value & " " & DataGridView1.Rows(w).Cells(1).Value
    End Function

    ''' <summary>
    ''' The row of the operation selected in Main.TreeView1, or -1 when no operation is selected.
    ''' </summary>
    Function WybranyWiersz() As Integer
        Dim Wezel As TreeNode = Main.TreeView1.SelectedNode
        If Wezel Is Nothing OrElse Wezel.Level <> 2 Then Return -1
        For w As Integer = 0 To DataGridView1.Rows.Count - 1
            If OpisWiersza(w) = Wezel.Text Then Return w
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Every FMEA or control-plan row of the operation with this number takes the key columns of
    ''' the fields (number, name, and Trzecia: function or machine), or goes when Usun is True.
    ''' </summary>
    Sub ZmienBlok(ByVal Tabela As DataGridView, ByVal Numer As String, ByVal Trzecia As String, Optional ByVal Usun As Boolean = False)
        For r As Integer = Tabela.Rows.Count - 1 To 0 Step -1
            If Tabela.Rows(r).Cells(0).Value = Numer Then
                If Usun Then
                    Tabela.Rows.RemoveAt(r)
                Else
                    Tabela.Rows(r).Cells(0).Value = TextBox1.Text
                    Tabela.Rows(r).Cells(1).Value = TextBox2.Text
                    Tabela.Rows(r).Cells(2).Value = Trzecia
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Change: the fields go back into the selected operation's row; its node and the key columns
    ''' of its FMEA and control-plan rows follow. A number that is empty or used by another
    ''' operation is refused.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        On Error GoTo err_
        Dim f4 As Form4 = Application.OpenForms("Form4")
        Dim f5 As Form5 = Application.OpenForms("Form5")
        Dim w As Integer = WybranyWiersz()
        If w = -1 Then Exit Sub
        If Not NumerWolny(TextBox1.Text, w) Then Exit Sub

        Dim Numer As String = DataGridView1.Rows(w).Cells(0).Value
        Dim Wezel As TreeNode = Main.TreeView1.SelectedNode
        ZapiszWiersz(w)
        Wezel.Text = OpisWiersza(w)
        Wezel.Name = Wezel.Text
        Wezel.ImageIndex = ObrazTypu(ComboBox1.Text)
        ZmienBlok(f4.DatagridView1, Numer, TextBox4.Text)
        ZmienBlok(f5.DataGridView1, Numer, TextBox3.Text)
        f4.NumRowAktualizacja()
        f5.NumRowAktualizacja()
        AktualizacjaSC()
        Main.Powiadom(Color.Green, "Dane operacji zostały zmienione", "The operation data have been changed")
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form3.ToolStripButton2.Click")
    End Sub

    ''' <summary>
    ''' Delete, after confirmation: the selected operation's row, node, FMEA and control-plan rows
    ''' go; the diagram node is selected, which clears the form.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        On Error GoTo err_
        Dim f4 As Form4 = Application.OpenForms("Form4")
        Dim f5 As Form5 = Application.OpenForms("Form5")
        Dim f7 As Form7 = Application.OpenForms("Form7")
        Dim Odp As Object
        Dim w As Integer = WybranyWiersz()
        If w = -1 Then Exit Sub

        If f7.CheckBox12.Checked = False Then
            Odp = MessageBox.Show("Czy chcesz usunąć operację " & OpisWiersza(w) & " z Diagramu Procesu, FMEA i Planu Kontroli?", "USUWANIE OPERACJI", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        Else
            Odp = MessageBox.Show("Would you like to delete the operation " & OpisWiersza(w) & " from the Process Flow Diagram, FMEA and Control Plan?", "Operation Deleting", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        End If
        If Odp = vbCancel Then Exit Sub

        Dim Numer As String = DataGridView1.Rows(w).Cells(0).Value
        Dim Wezel As TreeNode = Main.TreeView1.SelectedNode
        Main.TreeView1.SelectedNode = Main.TreeView1.Nodes(0).Nodes(1)
        Wezel.Remove()
        DataGridView1.Rows.RemoveAt(w)
        DataGridView1.ClearSelection()
        ZmienBlok(f4.DatagridView1, Numer, "", True)
        ZmienBlok(f5.DataGridView1, Numer, "", True)
        f4.NumRowAktualizacja()
        f5.NumRowAktualizacja()
        Main.Powiadom(Color.Green, "Operacja została usunięta z Diagramu Procesu", "The operation has been deleted from the Process Flow Diagram")
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form3.ToolStripButton5.Click")
    End Sub

    ''' <summary>
    ''' Insert: Form8 shows the operation before the selected one and the selected one, before which
    ''' its Button1 inserts the new operation.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        On Error GoTo err_
        Dim w As Integer = WybranyWiersz()
        If w = -1 Then Exit Sub
        Form8.Label4.Text = ""
        If w > 0 Then Form8.Label4.Text = OpisWiersza(w - 1)
        Form8.Label5.Text = OpisWiersza(w)
        Form8.TextBox1.Text = ""
        Form8.TextBox2.Text = ""
        Form8.ComboBox1.Text = ""
        Form8.Show()
        Form8.BringToFront()
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form3.ToolStripButton6.Click")
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Czysc()
    End Sub

    ''' <summary>
    ''' More functions: Form14 comes to the front with the control-plan rows of the selected
    ''' operation, loaded as Main.TreeView1_AfterSelect loads them.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        On Error GoTo err_
        Dim f6 As Form6 = Application.OpenForms("Form6")
        Dim w As Integer = WybranyWiersz()
        If w = -1 Then Exit Sub
        Main.LoadControls(OpisWiersza(w), "CP_" & f6.TextBox1.Text & " rev." & f6.TextBox2.Text)
        Form14.WindowState = FormWindowState.Minimized
        Form14.BringToFront()
        Form14.WindowState = FormWindowState.Maximized
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form3.ToolStripButton3.Click")
    End Sub

    ''' <summary>
    ''' A left click on the picture picks an image file; it is copied into the Images folder of the
    ''' root and shown, its name goes to Label14 and to column 7 of the operation in the fields.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick
        On Error GoTo err_
        If e.Button <> MouseButtons.Left Then Exit Sub
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim Plik As String = IO.Path.GetFileName(OpenFileDialog1.FileName)
        Dim Sciezka As String = Main.Korzen() & "\Images\" & Plik
        IO.File.Copy(OpenFileDialog1.FileName, Sciezka, True)
        Dim Strumien As New IO.MemoryStream(IO.File.ReadAllBytes(Sciezka))
        PictureBox1.Image = New Bitmap(Image.FromStream(Strumien))
        Strumien.Close()
        ZapiszZdjecie(Plik)
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form3.PictureBox1.Click")
    End Sub

    ''' <summary>
    ''' Removes the picture from the operation in the fields (the file stays in Images).
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        PictureBox1.Image = Nothing
        ZapiszZdjecie("")
    End Sub

    ''' <summary>
    ''' The picture's file name in Label14 and in column 7 of the operation in the fields.
    ''' </summary>
    Sub ZapiszZdjecie(ByVal Plik As String)
        Label14.Text = Plik
        Dim w As Integer = WierszOperacji(TextBox1.Text)
        If w <> -1 Then DataGridView1.Rows(w).Cells(7).Value = Plik
    End Sub

    ''' <summary>
    ''' Notes typed into TextBox7 (enabled for an opened project) are written to
    ''' root\Docs\number\revision\"operation".txt, the file that Main.TreeView1_AfterSelect reads
    ''' back. Text set by the program (the field not focused) is not written.
    ''' </summary>
    Private Sub TextBox7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        On Error GoTo err_
        Dim f6 As Form6 = Application.OpenForms("Form6")
        Dim w As Integer = WierszOperacji(TextBox1.Text)
        If Not TextBox7.Focused Or w = -1 Then Exit Sub
        IO.File.WriteAllText(Main.Korzen() & "\Docs\" & f6.TextBox1.Text & "\" & f6.TextBox2.Text & "\" & OpisWiersza(w) & ".txt", TextBox7.Text)
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form3.TextBox7.TextChanged")
    End Sub

    ''' <summary>
    ''' A click on a row of the diagram selects that operation in Main.TreeView1, which fills the
    ''' fields.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        On Error GoTo err_
        If e.RowIndex < 0 Then Exit Sub
        Main.TreeView1.SelectedNode = Main.TreeView1.Nodes(0).Nodes(1).Nodes(OpisWiersza(e.RowIndex))
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form3.DataGridView1.CellClick")
    End Sub

    ''' <summary>
    ''' The row of the operation with this number, or -1.
    ''' </summary>
    Function WierszOperacji(ByVal Numer As String) As Integer
        For Each Wiersz As DataGridViewRow In DataGridView1.Rows
            If Wiersz.Cells(0).Value = Numer Then Return Wiersz.Index
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Tree image of an operation type, as Load_FC_new chooses it.
    ''' </summary>
    Function ObrazTypu(ByVal Typ As String) As Integer
        If Typ = "Control" Then Return 8
        If Typ = "Transport" Then Return 9
        Return 7
    End Function

    ''' <summary>
    ''' Writes the fields into a row of the diagram: columns 0-9 as Main.TreeView1_AfterSelect reads
    ''' them back, then the special characteristics table row by row, its flag as "TRUE"/"FALSE".
    ''' </summary>
    Sub ZapiszWiersz(ByVal w As Integer)
        Dim Pola() As Object = {TextBox1.Text, TextBox2.Text, ComboBox1.Text, TextBox3.Text, TextBox4.Text, TextBox5.Text, TextBox6.Text, Label14.Text, TextBox8.Text, TextBox9.Text}
        For k As Integer = 0 To Pola.Length - 1
            DataGridView1.Rows(w).Cells(k).Value = Pola(k)
        Next
        Dim cp_nr As Integer = 10
        For Each Wiersz As DataGridViewRow In DataGridView2.Rows
            For Each Komorka As DataGridViewCell In Wiersz.Cells
                If Komorka.ColumnIndex = 1 Then
                    DataGridView1.Rows(w).Cells(cp_nr).Value = IIf(Komorka.Value = True, "TRUE", "FALSE")
                Else
                    DataGridView1.Rows(w).Cells(cp_nr).Value = Komorka.Value
                End If
                cp_nr = cp_nr + 1
            Next
        Next
    End Sub

End Class
