' Event handlers for a settings form that checks and edits a user table held in DataGridView2,
' highlights and resizes grids on other open forms, handles key activation and saves or resets a
' project's approval team. Other forms are reached through Application.OpenForms by name, so those
' forms must already be open when a handler that uses them runs. Status messages follow one
' pattern: set Main.Komunikat's colour and text, then enable Main.Timer1. CheckBox12 checked
' selects the English text, otherwise Polish. Team save and reset work on files under
' TextBox1\Docs\<Label34>\<Label36>, then rebuild Main.TreeView2 from the folders on disk.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only while CheckBox4 is checked. The credentials in TextBox12 and TextBox13 must belong
    ''' to a row whose column 7 already reads "True". The row whose login matches Label17 then gets
    ''' "True" written into its own column 7.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If CheckBox4.Checked = True Then


            Dim LoginOK As Boolean
            Dim UzytkownikOK As Boolean
            Dim Zn As Integer

            ' One pass over the grid sets both flags. If several rows share Label17's login, Zn
            ' ends on the last of them.
            For i = 0 To DataGridView2.Rows.Count - 1 Step 1
                ' Column 0 is compared with the login, column 3 with the password and column 7
                ' with the text "True". Example: entering a login and password from a row whose
                ' column 7 is "False" leaves LoginOK False, so nothing is granted.
                If TextBox12.Text = DataGridView2.Rows(i).Cells(0).Value And TextBox13.Text = DataGridView2.Rows(i).Cells(3).Value And DataGridView2.Rows(i).Cells(7).Value = "True" Then
                    LoginOK = True
                End If
                If Label17.Text = DataGridView2.Rows(i).Cells(0).Value Then
                    UzytkownikOK = True
                    Zn = i
                End If
            Next i

            ' Zn is read only when UzytkownikOK is True, so its default of 0 is never used on its
            ' own.
            If LoginOK = True And UzytkownikOK = True Then
                DataGridView2.Rows(Zn).Cells(7).Value = "True"
                Main.Komunikat.BackColor = Color.Green
                Main.Timer1.Enabled = True
                If CheckBox12.Checked = True Then
                    Main.Komunikat.Text = UCase("The ADMIN rights has been assigned for one sesion")
                Else
                    Main.Komunikat.Text = UCase("Przyznano prawa administratora dla bieżącego użytkownika na czas jednej sesji ")
                End If

            End If
        End If

        ' Both input boxes are cleared on every click, including when CheckBox4 is unchecked or
        ' the check fails.
        TextBox12.Text = ""
        TextBox13.Text = ""

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' If either form is not open, OpenForms returns Nothing and the property access below
        ' raises an error.
        Dim f4 As Form4 = CType(Application.OpenForms("Form4"), Form4)
        Dim f5 As Form5 = CType(Application.OpenForms("Form5"), Form5)

        If CheckBox1.Checked = True Then
            f4.DatagridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            f5.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        Else
            f4.DatagridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            f5.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        End If
    End Sub

    ''' <summary>
    ''' Compares columns 13 and 20 of every Form4 row with the threshold in TextBox3. Values at or
    ''' above it are shown white on red; lower values are reset to black on white.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim f4 As Form4 = CType(Application.OpenForms("Form4"), Form4)

        For i = 0 To f4.DatagridView1.Rows.Count - 1 Step 1
            ' Cells that hold Nothing or an empty string are skipped, so they keep whatever style
            ' they already had.
            If f4.DatagridView1.Item(13, i).Value <> Nothing Then
                ' Val reads the leading number of the text. "12abc" gives 12, and non-numeric text
                ' gives 0, which turns every filled cell red.
                If f4.DatagridView1.Item(13, i).Value >= Val(TextBox3.Text) Then
                    f4.DatagridView1.Item(13, i).Style.BackColor = Color.Red
                    f4.DatagridView1.Item(13, i).Style.ForeColor = Color.White
                Else
                    f4.DatagridView1.Item(13, i).Style.BackColor = Color.White
                    f4.DatagridView1.Item(13, i).Style.ForeColor = Color.Black
                End If
            End If

            If f4.DatagridView1.Item(20, i).Value <> Nothing Then
                If f4.DatagridView1.Item(20, i).Value >= Val(TextBox3.Text) Then
                    f4.DatagridView1.Item(20, i).Style.BackColor = Color.Red
                    f4.DatagridView1.Item(20, i).Style.ForeColor = Color.White
                Else
                    f4.DatagridView1.Item(20, i).Style.BackColor = Color.White
                    f4.DatagridView1.Item(20, i).Style.ForeColor = Color.Black
                End If
            End If

        Next i
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    Private Sub DataGridView2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.SelectionChanged
        ' This copies columns 0–7 of the current row, if there is one, into the edit controls.
        ' Columns 4–7 are converted to Boolean.
        If DataGridView2.CurrentRow Is Nothing Then Exit Sub
        Dim i As Integer = DataGridView2.CurrentRow.Index
        TextBox4.Text = DataGridView2.Rows(i).Cells(0).Value
        TextBox5.Text = DataGridView2.Rows(i).Cells(1).Value
        TextBox6.Text = DataGridView2.Rows(i).Cells(2).Value
        TextBox7.Text = DataGridView2.Rows(i).Cells(3).Value
        CheckBox6.Checked = DataGridView2.Rows(i).Cells(4).Value
        CheckBox7.Checked = DataGridView2.Rows(i).Cells(5).Value
        CheckBox8.Checked = DataGridView2.Rows(i).Cells(6).Value
        CheckBox9.Checked = DataGridView2.Rows(i).Cells(7).Value

    End Sub

    ''' <summary>
    ''' Setting Text again raises this handler once more. "10" passes both checks, so that second
    ''' call changes nothing. Example: typing "05" becomes "10", and clearing the box also gives
    ''' "10".
    ''' </summary>
    Private Sub TextBox14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox14.TextChanged
        If Mid(TextBox14.Text, 1, 1) = "0" Then
            TextBox14.Text = "10"
        End If
        If TextBox14.Text = "" Then
            TextBox14.Text = "10"
        End If
    End Sub

    ''' <summary>
    ''' Unlike TextBox14, a leading zero gives "1" and an empty box gives "30". Example: "0" becomes
    ''' "1".
    ''' </summary>
    Private Sub TextBox22_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox22.TextChanged

        If Mid(TextBox22.Text, 1, 1) = "0" Then
            TextBox22.Text = "1"
        End If

        If TextBox22.Text = "" Then
            TextBox22.Text = "30"
        End If
    End Sub

    ''' <summary>
    ''' Any runtime error jumps to ErrLog, which logs it under this handler's name, and the
    ''' remaining steps are skipped.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        On Error GoTo ErrLog

        Dim Form_2 As Form2 = CType(Application.OpenForms("Form2"), Form2)

        ' If the activation file already exists, the handler stops here, before any counting or
        ' checking.
        If IO.File.Exists("c:\ProgramData\codq\data.pat") = True Then
            MsgBox("Klucz aktywacyjny został już wpisany", vbExclamation, "Komunikat Programu")
            Exit Sub
        End If


        ' Input of fewer than five characters is not counted as an attempt and is not checked;
        ' only sendEmail runs.
        If TextBox17.Text = "" Or Len(TextBox17.Text) < 5 Then
            sendEmail()
            Exit Sub
        End If

        ' IleProb lives outside this method and counts checked attempts. Once it exceeds five the
        ' button is hidden, but the attempt that crossed the limit is still checked below.
        IleProb = IleProb + 1
        If IleProb > 5 Then
            Button13.Visible = False
        End If

        ' The first two and last two characters are dropped before the comparison with Form2's
        ' ActKey. Example: a 9-character entry gives Mid(text, 3, 5), i.e. characters 3 to 7.
        If Mid(TextBox17.Text, 3, Len(TextBox17.Text) - 4) = Form_2.ActKey Then
            ' False overwrites the file. The full entered text is stored, not only the compared
            ' middle part.
            Dim Sw As New IO.StreamWriter("c:\ProgramData\codq\data.pat", False)

            Sw.WriteLine(TextBox17.Text)
            Sw.Close()

            Main.Wersja.ForeColor = Color.Yellow
            Label28.ForeColor = Color.Blue
            Button13.Enabled = False
            Form_2.PelnaWersja = True

            If CheckBox12.Checked = False Then
                Main.Wersja.Text = "Wersja programu : Pełna"
                Label28.Text = "Posiadasz pełną wersję programu !"
                MsgBox("Aktywacja pełnej wersji programu Qdoc przebiegła pomyślnie!", vbInformation, "Komunikat Programu")
            Else
                Main.Wersja.Text = "Program version : Full"
                Label28.Text = "You have got a full version of Qdoc program !"
                MsgBox("Activation process has been finished successfully!", vbInformation, "Program message")
            End If

        Else
            If CheckBox12.Checked = False Then
                MsgBox("Niewłaściwy klucz aktywacyjny!", vbCritical, "Komunikat Programu")
            Else
                MsgBox("Activation key is incorrect!", vbCritical, "Program message")
            End If

        End If
        TextBox17.Text = ""

        ' sendEmail runs after every checked attempt, whether the key matched or not.
        sendEmail()

        Exit Sub

ErrLog:
        Main.ErrLog(Err.Description, "Form7.Button13.Click")
    End Sub

    ''' <summary>
    ''' Lists every second-level node of Main.TreeView2 in ListBox1. Each one is followed by its
    ''' child nodes, marked as used by someone or as unused.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        On Error GoTo ErrLog

        Dim Uzywany As String
        Dim Nieuzywany As String

        If CheckBox12.Checked = False Then
            Uzywany = "..Używany przez: "
            Nieuzywany = "..Nieużywany"
        Else
            Uzywany = "..Using by: "
            Nieuzywany = "..Not using"
        End If
        ListBox1.Items.Clear()

        Dim node1 As TreeNode

        ' Only the third level is checked for use. The first level is skipped and the second level
        ' is listed by name only.
        For Each node1 In Main.TreeView2.Nodes


            Dim node2 As TreeNode
            For Each node2 In node1.Nodes

                Dim node3 As TreeNode
                ListBox1.Items.Add(node2.Name)

                For Each node3 In node2.Nodes

                    ' node3.Tag is treated as a folder path. A CheckOpen.txt file in that folder
                    ' marks the entry as in use.
                    If IO.File.Exists(node3.Tag & "\CheckOpen.txt") = True Then
                        Dim Tekst As String = IO.File.ReadAllText(node3.Tag & "\CheckOpen.txt")
                        ' The user name is the text after the first "**". Example: "abc**jan"
                        ' gives z = 4 and Mid(Tekst, 6, 4), which returns "jan" because Mid stops
                        ' at the end of the text. Without "**", z is 0 and everything from the
                        ' second character on is shown.
                        Dim z As Integer = InStr(Tekst, "**", vbBinaryCompare)
                        Dim Uzytkownik As String = Mid(Tekst, z + 2, Len(Tekst) - z)

                        ListBox1.Items.Add(node3.Name + Uzywany + Uzytkownik)
                    Else
                        ListBox1.Items.Add(node3.Name + Nieuzywany)
                    End If
                Next
            Next
        Next


        Exit Sub
ErrLog:
        Main.ErrLog(Err.Description, "Form7.Button14.Click")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Appends the chosen team to the project's approve file, refreshes Form6 if it shows the same
    ''' project, and rebuilds the project tree.
    ''' </summary>
    Private Sub Button9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        On Error GoTo ErrLog
        Dim Odp As String
        Dim f6 As Form6 = CType(Application.OpenForms("Form6"), Form6)
        ' f7 is looked up by name in OpenForms. The tree rebuild below uses f7.TextBox1, while the
        ' approve file path uses this instance's TextBox1.
        Dim f7 As Form7 = CType(Application.OpenForms("Form7"), Form7)

        ' A checked CheckBox3 stops both saving and resetting the team.
        If CheckBox3.Checked = True Then
            Exit Sub
        End If

        If CheckBox12.Checked = False Then
            Odp = MessageBox.Show("Czy chcesz zapisać ustalony skład Zespołu?", "Skład Zespołu - Zapisywanie", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        Else
            Odp = MessageBox.Show("Would you like to save this Approval Team?", "Approval Team saving", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        End If

        If Odp = DialogResult.Cancel Then
            Exit Sub
        End If
        ' Both project labels must be set. The file path itself is built from Label34 and Label36.
        If Label34.Text = "" Or Label35.Text = "" Then
            Main.Komunikat.BackColor = Color.IndianRed
            Main.Timer1.Enabled = True

            If CheckBox12.Checked = False Then
                Main.Komunikat.Text = UCase("Zaznacz na drzewie katalogów właściwy Projekt")
            Else
                Main.Komunikat.Text = UCase("Select on the Projects tree proper Project")
            End If

            Exit Sub
        End If
        ' ComboBox1 is the only required member. The other three slots are written only when
        ' filled.
        If ComboBox1.Text = "" Then
            Main.Komunikat.BackColor = Color.IndianRed
            Main.Timer1.Enabled = True

            If CheckBox12.Checked = False Then
                Main.Komunikat.Text = UCase("Wybierz z listy członków Zespołu")
            Else
                Main.Komunikat.Text = UCase("Select from the list Team members")
            End If
            Exit Sub

        End If

        ' True opens the file for appending, so a second save adds lines after the first. Button9
        ' is disabled after writing and is re-enabled in this file only by a successful reset in
        ' Button15.
        Dim sw As New IO.StreamWriter(TextBox1.Text + "\Docs\" + Label34.Text + "\" + Label36.Text + "\approve", True)
        ' Each member is written on its own line, followed by "|".
        If Not ComboBox1.Text = "" Then sw.WriteLine(ComboBox1.Text + "|")
        If Not ComboBox2.Text = "" Then sw.WriteLine(ComboBox2.Text + "|")
        If Not ComboBox3.Text = "" Then sw.WriteLine(ComboBox3.Text + "|")
        If Not ComboBox4.Text = "" Then sw.WriteLine(ComboBox4.Text + "|")
        sw.Close()
        Button9.Enabled = False

        ' Form6's labels are updated only when it shows the same project, matched through its
        ' TextBox1 and TextBox2.
        If Label34.Text = f6.TextBox1.Text And Label36.Text = f6.TextBox2.Text Then

            If Not ComboBox1.Text = "" Then
                ' The name is taken from the grid row with the same index as the combo selection,
                ' so the combo items must be listed in the same order as the DataGridView2 rows.
                f6.Label32.Text = DataGridView2.Rows(ComboBox1.SelectedIndex).Cells(1).Value & " " & DataGridView2.Rows(ComboBox1.SelectedIndex).Cells(2).Value
            End If
            If Not ComboBox2.Text = "" Then
                f6.Label35.Text = DataGridView2.Rows(ComboBox2.SelectedIndex).Cells(1).Value & " " & DataGridView2.Rows(ComboBox2.SelectedIndex).Cells(2).Value
            End If
            If Not ComboBox3.Text = "" Then
                f6.Label37.Text = DataGridView2.Rows(ComboBox3.SelectedIndex).Cells(1).Value & " " & DataGridView2.Rows(ComboBox3.SelectedIndex).Cells(2).Value
            End If
            If Not ComboBox4.Text = "" Then
                f6.Label39.Text = DataGridView2.Rows(ComboBox4.SelectedIndex).Cells(1).Value & " " & DataGridView2.Rows(ComboBox4.SelectedIndex).Cells(2).Value
            End If
        End If
        ' The tree is rebuilt from disk under a single "Serwer" root, expanded, and the root is
        ' selected.
        Main.TreeView2.Nodes.Clear()
        Dim rootNode1 As TreeNode = Main.TreeView2.Nodes.Add("Serwer")
        Main.TreeView2.ForeColor = Color.Blue
        Main.TreeView2.ImageIndex = 17

        Main.AddAllFolders(rootNode1, f7.TextBox1.Text + "\Docs")

        Main.TreeView2.ExpandAll()
        Main.TreeView2.SelectedNode = Main.TreeView2.Nodes(0)


        Main.Komunikat.BackColor = Color.Green
        Main.Timer1.Enabled = True

        If CheckBox12.Checked = False Then
            Main.Komunikat.Text = UCase("Zapisano ustawienia Zespołu dla zaznaczonego Projektu")
        Else
            Main.Komunikat.Text = UCase("Approval Team settings have been saved")
        End If
        Exit Sub
ErrLog:
        Main.ErrLog(Err.Description, "Form7.Button9.Click")

    End Sub

    ''' <summary>
    ''' Deletes the project's approve file and any approved file. It then clears the team on this
    ''' form and on Form6 and rebuilds the tree.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        On Error GoTo ErrLog

        Dim f6 As Form6 = CType(Application.OpenForms("Form6"), Form6)

        Dim f7 As Form7 = CType(Application.OpenForms("Form7"), Form7)

        If CheckBox3.Checked = True Then
            Exit Sub
        End If

        Dim Odp As String
        If CheckBox12.Checked = False Then
            Odp = MessageBox.Show("Czy chcesz zresetować ustalony wcześniej skład Zespołu?", "Skład Zespołu - Resetowanie", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        Else
            Odp = MessageBox.Show("Would you like to reset Approval Team?", "Approval Team reseting", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        End If
        If Odp = DialogResult.Cancel Then
            Exit Sub
        End If

        If Label34.Text = "" Or Label35.Text = "" Then

            Main.Komunikat.BackColor = Color.IndianRed
            Main.Timer1.Enabled = True

            If CheckBox12.Checked = False Then
                Main.Komunikat.Text = UCase("Zaznacz na drzewie katalogów właściwy Projekt dla którego chcesz zresetować Zespół")
            Else
                Main.Komunikat.Text = UCase("Select on the Projects tree proper Project")
            End If
            Exit Sub
        Else

            ' If no approve file exists, nothing is deleted, no message is shown and the tree is
            ' left as it was.
            If IO.File.Exists(TextBox1.Text + "\Docs\" + Label34.Text + "\" + Label36.Text + "\approve") = True Then

                Kill(TextBox1.Text + "\Docs\" + Label34.Text + "\" + Label36.Text + "\approve")
                ' The approved file is deleted only together with an existing approve file.
                If IO.File.Exists(TextBox1.Text + "\Docs\" + Label34.Text + "\" + Label36.Text + "\approved") = True Then Kill(TextBox1.Text + "\Docs\" + Label34.Text + "\" + Label36.Text + "\approved")
                Main.Komunikat.BackColor = Color.Green
                ' Main.LicznikTimer is set to 1 before Timer1 is enabled. Only this handler sets
                ' it before showing its message.
                Main.LicznikTimer = 1
                Main.Timer1.Enabled = True

                If CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Zresetowano ustawienia Zespołu dla zaznaczonego Projektu")
                Else
                    Main.Komunikat.Text = UCase("Approval Team has been reseted")
                End If
                Button9.Enabled = True
                ' Form6 is cleared only when it shows the same project, using the same match as in
                ' Button9.
                If Label34.Text = f6.TextBox1.Text And Label36.Text = f6.TextBox2.Text Then
                    f6.Label32.Text = ""
                    f6.Label33.Text = ""
                    f6.Label34.Text = ""
                    f6.Label35.Text = ""
                    f6.Label36.Text = ""
                    f6.Label37.Text = ""
                    f6.Label38.Text = ""
                    f6.Label39.Text = ""
                    f6.TextBox6.Text = ""
                End If

                ' Resetting also clears the local team selection, so a new team can be chosen and
                ' saved straight away.
                CzyscZespol()
                Main.TreeView2.Nodes.Clear()
                Dim rootNode1 As TreeNode = Main.TreeView2.Nodes.Add("Serwer")
                Main.TreeView2.ForeColor = Color.Blue
                Main.TreeView2.ImageIndex = 17

                Main.AddAllFolders(rootNode1, f7.TextBox1.Text + "\Docs")

                Main.TreeView2.ExpandAll()
                Main.TreeView2.SelectedNode = Main.TreeView2.Nodes(0)

            End If
        End If

        Exit Sub
ErrLog:
        Main.ErrLog(Err.Description, "Form7.Button15.Click")
    End Sub
    ''' <summary>
    ''' Clears the four member combos and Labels 37 to 40 without touching any files.
    ''' </summary>
    Sub CzyscZespol()
        ComboBox1.Text = Nothing
        ComboBox2.Text = Nothing
        ComboBox3.Text = Nothing
        ComboBox4.Text = Nothing
        Label37.Text = ""
        Label38.Text = ""
        Label39.Text = ""
        Label40.Text = ""
    End Sub

    ''' <summary>
    ''' Rejects a login whose first name or last name (grid columns 1 and 2) is empty, because
    ''' Button9 copies those names to Form6.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        If Not ComboBox1.SelectedIndex = -1 Then
            If Not ComboBox1.Text = Nothing Then
                ' The grid row is found through the combo's SelectedIndex, which relies on the
                ' same row order as in Button9.
                If DataGridView2.Rows(ComboBox1.SelectedIndex).Cells(1).Value = Nothing Or DataGridView2.Rows(ComboBox1.SelectedIndex).Cells(2).Value = Nothing Then
                    If CheckBox12.Checked = False Then
                        MsgBox("Uzupełnij pola Imię i Nazwisko dla wskazanego Loginu", vbExclamation, "Komunikat Programu")
                    Else
                        MsgBox("Enter a name and surname for selected login", vbExclamation, "Program message")
                    End If
                    ' Clearing Text removes the rejected choice, so the empty-ComboBox1 check in
                    ' Button9 blocks saving.
                    ComboBox1.Text = Nothing
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' ComboBox2 can be filled only after ComboBox1, and it applies the same name check.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If Not ComboBox2.SelectedIndex = -1 Then
            ' Choosing a second member while the first is empty clears the choice without showing
            ' a message.
            If ComboBox1.Text = Nothing Then
                ComboBox2.Text = Nothing
            Else
                If DataGridView2.Rows(ComboBox2.SelectedIndex).Cells(1).Value = Nothing Or DataGridView2.Rows(ComboBox2.SelectedIndex).Cells(2).Value = Nothing Then
                    If CheckBox12.Checked = False Then
                        MsgBox("Uzupełnij pola Imię i Nazwisko dla wskazanego Loginu", vbExclamation, "Komunikat Programu")
                    Else
                        MsgBox("Enter a name and surname for selected login", vbExclamation, "Program message")
                    End If
                    ComboBox2.Text = Nothing
                End If
            End If
        End If
    End Sub
End Class
