Partial Public Class Form6
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties the header fields of the project (TextBox3 to TextBox18) and its phase boxes.
    ''' </summary>
    Public Sub Czysc()
        For Each Pole As TextBox In New TextBox() {TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11,
                                                   TextBox12, TextBox13, TextBox14, TextBox15, TextBox16, TextBox17, TextBox18}
            Pole.Text = ""
        Next
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
    End Sub

    ''' <summary>
    ''' Copies the header fields into row 0 of the FMEA and control plan headers (Form4 and Form5
    ''' DataGridView2: 0 number, 1 revision, 2 prepared by, 3 date orig., 4 model/year, 5 approval
    ''' date, 7 part name, 8 part numbers; 6 the team is written by Main.ZaladujZespol), into the
    ''' labels of the change histories (Form10) and the phase boxes of the control plan (Form5).
    ''' </summary>
    Private Sub Naglowek_Zmiana(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged, TextBox3.TextChanged, TextBox4.TextChanged, TextBox6.TextChanged,
            TextBox8.TextChanged, TextBox10.TextChanged, TextBox11.TextChanged, TextBox12.TextChanged, TextBox13.TextChanged, TextBox14.TextChanged, TextBox15.TextChanged,
            CheckBox1.CheckedChanged, CheckBox2.CheckedChanged, CheckBox3.CheckedChanged
        On Error GoTo err_
        Dim f4 As Form4 = Application.OpenForms("Form4")
        Dim f5 As Form5 = Application.OpenForms("Form5")
        Dim f10 As Form10 = Application.OpenForms("Form10")

        For Each Naglowek As DataGridView In New DataGridView() {f4.DataGridView2, f5.DataGridView2}
            Naglowek.Rows(0).Cells(1).Value = TextBox2.Text
            Naglowek.Rows(0).Cells(3).Value = TextBox14.Text
            Naglowek.Rows(0).Cells(4).Value = TextBox8.Text
            Naglowek.Rows(0).Cells(5).Value = TextBox6.Text
            Naglowek.Rows(0).Cells(7).Value = TextBox3.Text
            Naglowek.Rows(0).Cells(8).Value = TextBox4.Text
        Next
        f4.DataGridView2.Rows(0).Cells(0).Value = TextBox11.Text
        f4.DataGridView2.Rows(0).Cells(2).Value = TextBox15.Text
        f5.DataGridView2.Rows(0).Cells(0).Value = TextBox12.Text
        f5.DataGridView2.Rows(0).Cells(2).Value = TextBox13.Text
        f10.Label6.Text = TextBox3.Text
        f10.Label8.Text = TextBox4.Text
        f10.Label12.Text = TextBox10.Text
        f5.CheckBox1.Checked = CheckBox1.Checked
        f5.CheckBox2.Checked = CheckBox2.Checked
        f5.CheckBox3.Checked = CheckBox3.Checked
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form6.Naglowek_Zmiana")
    End Sub

    ''' <summary>
    ''' The number and revision of the open project stand in the titles of the main window's panel,
    ''' the flow diagram, the FMEA and the control plan, worded as the language switch words them.
    ''' An empty number leaves the titles of a new project.
    ''' </summary>
    Private Sub Numer_Zmiana(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged
        On Error GoTo err_
        Dim f3 As Form3 = Application.OpenForms("Form3")
        Dim f4 As Form4 = Application.OpenForms("Form4")
        Dim f5 As Form5 = Application.OpenForms("Form5")
        Dim f7 As Form7 = Application.OpenForms("Form7")
        Dim Slowa() As String

        If TextBox1.Text = "" Then Exit Sub
        If f7.CheckBox12.Checked = False Then
            Slowa = New String() {"Numer: ", "Rewizja: ", "[ Diagram Przebiegu Procesu ] FC_", "[ FMEA Procesu ] FMEA_", "[ Plan Kontroli ] CP_"}
        Else
            Slowa = New String() {"Number: ", "Revision: ", "[ Process Flow Diagram ] FC_", "[ Process FMEA ] FMEA_", "[ Process Control Plan ] CP_"}
        End If
        Main.ToolStripLabel4.Text = Slowa(0) & TextBox1.Text
        Main.ToolStripLabel7.Text = Slowa(1) & TextBox2.Text
        f3.Label1.Text = Slowa(2) & TextBox1.Text & " " & Slowa(1) & TextBox2.Text
        f4.Label1.Text = Slowa(3) & TextBox1.Text & " " & Slowa(1) & TextBox2.Text
        f5.Label1.Text = Slowa(4) & TextBox1.Text & " " & Slowa(1) & TextBox2.Text
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form6.Numer_Zmiana")
    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.Click
        Czysc()
    End Sub

    ''' <summary>
    ''' The current user (Form7.Label17) approves the open project of the shared folder: his line
    ''' "login|" of the approve file gets today's date. When every member has a date, the approved
    ''' file is written with that date, which TextBox6 shows. Anyone not on the file is refused.
    ''' </summary>
    Private Sub Label44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label44.Click
        On Error GoTo err_
        Dim f7 As Form7 = Application.OpenForms("Form7")
        Dim Folder As String = f7.TextBox1.Text & "\Docs\" & TextBox1.Text & "\" & TextBox2.Text
        Dim Dzis As String = Format(Date.Today, "yyyy-MM-dd")
        Dim Czlonek As Boolean = False
        Dim Wszyscy As Boolean = True
        Dim Linie() As String = {}

        If f7.CheckBox4.Checked And TextBox1.Text <> "" And IO.File.Exists(Folder & "\approve") Then
            Linie = IO.File.ReadAllLines(Folder & "\approve")
        End If
        For i As Integer = 0 To Linie.Length - 1
            If Linie(i).StartsWith(f7.Label17.Text & "|") Then
                Czlonek = True
                If Linie(i) = f7.Label17.Text & "|" Then Linie(i) = Linie(i) & Dzis
            End If
            If Linie(i).EndsWith("|") Then Wszyscy = False
        Next

        If Czlonek = False Then
            Main.Komunikat.BackColor = Color.IndianRed
            Main.Timer1.Enabled = True
            If f7.CheckBox12.Checked = False Then
                Main.Komunikat.Text = UCase("Nie jesteś członkiem Zespołu zatwierdzającego ten Projekt")
            Else
                Main.Komunikat.Text = UCase("You are not a member of the Approval Team of this Project")
            End If
            Exit Sub
        End If

        IO.File.WriteAllLines(Folder & "\approve", Linie)
        If Wszyscy And Not IO.File.Exists(Folder & "\approved") Then
            IO.File.WriteAllText(Folder & "\approved", Dzis)
            TextBox6.Text = Dzis
        End If
        Main.ZaladujZespol(Folder & "\approve")
        Main.CheckApproval()
        Main.Komunikat.BackColor = Color.Green
        Main.Timer1.Enabled = True
        If f7.CheckBox12.Checked = False Then
            Main.Komunikat.Text = UCase("Twoje zatwierdzenie dokumentów zostało zapisane")
        Else
            Main.Komunikat.Text = UCase("Your approval of the documents has been saved")
        End If
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form6.Label44_Click")
    End Sub

End Class
