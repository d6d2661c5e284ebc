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
    ''' Adds the operation described in the fields: its row, its node in the project tree, and its
    ''' blocks in the FMEA (number, name, function) and in the control plan (number, name, machine).
    ''' An empty or already used operation number is refused.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        Dim f4 As Form4 = Application.OpenForms("Form4")
        Dim f5 As Form5 = Application.OpenForms("Form5")
        Dim f7 As Form7 = Application.OpenForms("Form7")

        If TextBox1.Text = "" Or WierszOperacji(TextBox1.Text) <> -1 Then
            Main.Komunikat.BackColor = Color.IndianRed
            Main.Timer1.Enabled = True
            If f7.CheckBox12.Checked = False Then
                Main.Komunikat.Text = UCase("Podaj numer operacji, który nie jest jeszcze użyty w Diagramie Procesu")
            Else
                Main.Komunikat.Text = UCase("Enter an operation number which is not used yet in the Process Flow Diagram")
            End If
            Exit Sub
        End If

        ZapiszWiersz(DataGridView1.Rows.Add())
        Main.TreeView1.Nodes(0).Nodes(1).Nodes.Add(TextBox1.Text & " " & TextBox2.Text, TextBox1.Text & " " & TextBox2.Text, ObrazTypu(ComboBox1.Text))
        Main.TreeView1.Nodes(0).Nodes(1).ExpandAll()
        f4.DatagridView1.Rows.Add(TextBox1.Text, TextBox2.Text, TextBox4.Text)
        f5.DataGridView1.Rows.Add(TextBox1.Text, TextBox2.Text, TextBox3.Text)
        f4.NumRowAktualizacja()
        f5.NumRowAktualizacja()
        AktualizacjaSC()

        Main.Komunikat.BackColor = Color.Green
        Main.Timer1.Enabled = True
        If f7.CheckBox12.Checked = False Then
            Main.Komunikat.Text = UCase("Operacja została dodana do Diagramu Procesu")
        Else
            Main.Komunikat.Text = UCase("The operation has been added to the Process Flow Diagram")
        End If
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form3.Button1.Click")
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
