Partial Public Class Form9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the grid in the "~" format that the Load_*_new readers take: every cell followed by
    ''' "~", every row ended by a line break; the new-row placeholder is skipped. The cell being
    ''' edited is committed first.
    ''' </summary>
    Public Sub SaveGridDataInFile(ByVal Tabela As DataGridView, ByVal Plik As String)
        On Error GoTo err_
        Tabela.EndEdit()
        Dim Zapis As New System.IO.StreamWriter(Plik, False)
        For Each Wiersz As DataGridViewRow In Tabela.Rows
            If Not Wiersz.IsNewRow Then
                For Each Komorka As DataGridViewCell In Wiersz.Cells
                    Zapis.Write(Komorka.Value & "~")
                Next
                Zapis.Write(vbCrLf)
            End If
        Next
        Zapis.Close()
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form9.SaveGridDataInFile")
    End Sub

    ''' <summary>
    ''' CheckBox1-3 exclude each other: the clicked one is the only one checked.
    ''' </summary>
    Private Sub CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click, CheckBox2.Click, CheckBox3.Click
        For Each Pole As CheckBox In New CheckBox() {CheckBox1, CheckBox2, CheckBox3}
            Pole.Checked = Pole Is sender
        Next
    End Sub

    ''' <summary>
    ''' The revision list stands on the row of the chosen option: beside the new number for CheckBox3.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked Then
            ComboBox1.Top = TextBox1.Top
        Else
            ComboBox1.Top = Label7.Top - 3
        End If
    End Sub

    ''' <summary>
    ''' Saves every document of the project in Label5 & number\revision (CheckBox1: the same
    ''' number and revision; CheckBox2: the same number, revision from ComboBox1; CheckBox3: the
    ''' number from TextBox1, revision from ComboBox1), takes the lock, enables the notes, gives Form6 the
    ''' new number and revision (the titles follow them) and lists the folder in the "Open Project" tree.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        Dim f3 As Form3 = Application.OpenForms("Form3")
        Dim f4 As Form4 = Application.OpenForms("Form4")
        Dim f5 As Form5 = Application.OpenForms("Form5")
        Dim f6 As Form6 = Application.OpenForms("Form6")
        Dim f7 As Form7 = Application.OpenForms("Form7")
        Dim f10 As Form10 = Application.OpenForms("Form10")
        Dim Numer As String = Label1.Text
        Dim Rewizja As String = Label2.Text
        If CheckBox2.Checked Then Rewizja = ComboBox1.Text
        If CheckBox3.Checked Then
            Numer = TextBox1.Text
            Rewizja = ComboBox1.Text
        End If
        Dim Folder As String = Label5.Text & Numer & "\" & Rewizja

        Dim Odmowa As String = ""
        If Numer = "" Then
            If f7.CheckBox12.Checked = False Then
                Odmowa = "Wpisz numer dokumentów nowego Projektu"
            Else
                Odmowa = "Enter the documents number of the new Project"
            End If
        ElseIf Not CheckBox1.Checked And IO.Directory.Exists(Folder) Then
            ' A new revision or number never overwrites a saved one.
            If f7.CheckBox12.Checked = False Then
                Odmowa = "Projekt " & Numer & " w rewizji " & Rewizja & " już istnieje, wybierz inny numer lub rewizję"
            Else
                Odmowa = "Project " & Numer & " revision " & Rewizja & " already exists, choose another number or revision"
            End If
        End If
        If Odmowa <> "" Then
            Main.Komunikat.BackColor = Color.IndianRed
            Main.Timer1.Enabled = True
            Main.Komunikat.Text = UCase(Odmowa)
            Exit Sub
        End If

        IO.Directory.CreateDirectory(Folder)
        SaveGridDataInFile(f3.DataGridView1, Folder & "\FC.txt")
        SaveGridDataInFile(f4.DatagridView1, Folder & "\PFMEA.txt")
        SaveGridDataInFile(f5.DataGridView1, Folder & "\PCP.txt")
        SaveGridDataInFile(f10.DataGridView1, Folder & "\H_FC.txt")
        SaveGridDataInFile(f10.DataGridView2, Folder & "\H_FMEA.txt")
        SaveGridDataInFile(f10.DataGridView3, Folder & "\H_CP.txt")
        ' The order that Main.TreeView2_DoubleClick reads back.
        Dim Naglowek() As Object = {f6.TextBox3.Text, f6.TextBox4.Text, f6.TextBox5.Text, f6.TextBox6.Text, f6.TextBox7.Text, f6.TextBox8.Text,
                                    f6.TextBox9.Text, f6.TextBox10.Text, f6.TextBox11.Text, f6.CheckBox1.Checked, f6.CheckBox2.Checked, f6.CheckBox3.Checked,
                                    f6.TextBox12.Text, f6.TextBox13.Text, f6.TextBox14.Text, f6.TextBox15.Text, f6.TextBox16.Text, f6.TextBox17.Text, f6.TextBox18.Text}
        IO.File.WriteAllText(Folder & "\Header.txt", Join(Naglowek, "|"))
        Main.CheckOpen(Folder, "save")
        ' The notes can be written, as after opening the project from the tree.
        f3.TextBox7.Enabled = True
        f3.TextBox7.BackColor = Color.White

        f6.TextBox1.Text = Numer
        f6.TextBox2.Text = Rewizja
        ' Form10 names the history in front, as Main.TreeView1_AfterSelect does.
        Dim Historia As String = "FC_"
        Dim Przod As Integer = f10.Controls.GetChildIndex(f10.DataGridView1)
        If f10.Controls.GetChildIndex(f10.DataGridView2) < Przod Then
            Historia = "FMEA_"
            Przod = f10.Controls.GetChildIndex(f10.DataGridView2)
        End If
        If f10.Controls.GetChildIndex(f10.DataGridView3) < Przod Then Historia = "CP_"
        f10.Label4.Text = Historia & Numer
        f10.Label5.Text = Rewizja

        ' The root node of the "Open Project" tree lists the storage the project went to.
        Main.TreeView2.Nodes(0).Nodes.Clear()
        Main.AddAllFolders(Main.TreeView2.Nodes(0), Label5.Text.TrimEnd("\"c))
        Main.TreeView2.ExpandAll()

        Me.Hide()
        Main.Komunikat.BackColor = Color.Green
        Main.Timer1.Enabled = True
        If f7.CheckBox12.Checked = False Then
            Main.Komunikat.Text = UCase("Dokumenty Projektu zostały zapisane")
        Else
            Main.Komunikat.Text = UCase("Project documents have been saved")
        End If
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form9.Button1_Click")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub

End Class
