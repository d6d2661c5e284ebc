Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Office.Interop
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the form that matches the selected node of TreeView1 and, for a level-2 node, loads
    ''' that node's row into Form3. Application.OpenForms().Item returns Nothing for a form that is
    ''' not open. Any run-time error, including one caused by such a form, jumps to errormsg, where
    ''' it is logged and the remaining steps are skipped.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        On Error GoTo errormsg
        Dim nazwa As String
        Dim cp_nr As Short
        Dim form3 As Form3 = Application.OpenForms().Item("Form3")
        Dim form4 As Form4 = Application.OpenForms().Item("Form4")
        Dim form5 As Form5 = Application.OpenForms().Item("Form5")
        Dim form6 As Form6 = Application.OpenForms().Item("Form6")
        Dim form7 As Form7 = Application.OpenForms().Item("Form7")
        Dim form10 As Form10 = Application.OpenForms().Item("Form10")

        Form8.Hide()
        Form9.Hide()

        ' The root node only disables Form3's toolbar. Exiting here also skips RPNexclamation
        ' further down.
        If TreeView1.SelectedNode.Level = 0 Then

            form3.ToolStrip1.Enabled = False
            Exit Sub

        End If
        ' Level-1 nodes choose a view by their position under the root, so reordering those child
        ' nodes changes which form each one opens. An index above 6 only disables the toolbar.
        If TreeView1.SelectedNode.Level = 1 Then
            form3.ToolStrip1.Enabled = False
            Select Case TreeView1.SelectedNode.Index
                Case 0
                    ' Each window is first set to another state and then to Maximized, so the last
                    ' step is a real state change even when the window was already maximized.
                    form6.WindowState = FormWindowState.Minimized
                    form6.BringToFront()
                    form6.WindowState = FormWindowState.Maximized
                Case 1
                    form3.SuspendLayout()
                    form3.Czysc()
                    form3.DataGridView1.ClearSelection()
                    form3.WindowState = FormWindowState.Minimized
                    form3.BringToFront()
                    form3.WindowState = FormWindowState.Maximized
                    form3.ResumeLayout()

                ' Cases 2, 4 and 6 all use Form10. Each brings its own grid (DataGridView1, 2 or
                ' 3) to the front and sets a title, in English when form7.CheckBox12 is checked.
                ' Each puts the prefix FC_, FMEA_ or CP_ before form6.TextBox1.
                Case 2
                    form10.SuspendLayout()
                    If form7.CheckBox12.Checked = False Then
                        form10.Label1.Text = "Historia Zmian Diagramu Przebiegu Procesu"
                    Else
                        form10.Label1.Text = "Process Flow Diagram History of Changes"
                    End If
                    form10.DataGridView1.BringToFront()
                    ' When form6.TextBox1 is empty, Label4 keeps its text from an earlier
                    ' selection, while Label5 is always overwritten.
                    If form6.TextBox1.Text <> "" Then
                        form10.Label4.Text = "FC_" & form6.TextBox1.Text
                    End If

                    form10.Label5.Text = form6.TextBox2.Text
                    form10.WindowState = FormWindowState.Minimized
                    form10.BringToFront()
                    form10.WindowState = FormWindowState.Maximized
                    form10.ResumeLayout()


                Case 3
                    form4.SuspendLayout()
                    ' The grid stays hidden while the window changes state and is shown again
                    ' afterwards, with layout suspended around both steps.
                    form4.DatagridView1.Visible = False
                    form4.WindowState = FormWindowState.Normal
                    form4.BringToFront()
                    form4.WindowState = FormWindowState.Maximized
                    form4.DatagridView1.Visible = True
                    form4.ResumeLayout()
                Case 4
                    form10.SuspendLayout()
                    form10.DataGridView2.BringToFront()
                    If form7.CheckBox12.Checked = False Then
                        form10.Label1.Text = "Historia Zmian FMEA Procesu"
                    Else
                        form10.Label1.Text = "PFMEA History of Change"
                    End If
                    If form6.TextBox1.Text <> "" Then
                        form10.Label4.Text = "FMEA_" & form6.TextBox1.Text

                    End If
                    form10.Label5.Text = form6.TextBox2.Text
                    form10.WindowState = FormWindowState.Minimized
                    form10.BringToFront()

                    form10.WindowState = FormWindowState.Maximized
                    form10.ResumeLayout()
                Case 5
                    form5.SuspendLayout()
                    form5.DataGridView1.Visible = False
                    form5.WindowState = FormWindowState.Normal
                    form5.BringToFront()
                    form5.WindowState = FormWindowState.Maximized
                    form5.DataGridView1.Visible = True
                    form5.ResumeLayout()
                Case 6
                    form10.SuspendLayout()
                    If form7.CheckBox12.Checked = False Then
                        form10.Label1.Text = "Historia Zmian Planu Kontroli"
                    Else
                        form10.Label1.Text = "Control Plan History of Change"
                    End If
                    form10.DataGridView3.BringToFront()
                    If form6.TextBox1.Text <> "" Then
                        form10.Label4.Text = "CP_" & form6.TextBox1.Text
                    End If
                    form10.Label5.Text = form6.TextBox2.Text
                    form10.WindowState = FormWindowState.Minimized
                    form10.BringToFront()
                    form10.WindowState = FormWindowState.Maximized
                    form10.ResumeLayout()

            End Select

        End If
        ' A level-2 node stands for one row of form3.DataGridView1. TextBox7 is cleared so that
        ' text from the previous node does not remain when no .txt file exists for this one.
        If TreeView1.SelectedNode.Level = 2 Then
            form3.ToolStrip1.Enabled = True
            nazwa = TreeView1.SelectedNode.Text

            form3.WindowState = FormWindowState.Normal


            form3.BringToFront()
            form3.WindowState = FormWindowState.Maximized
            form3.TextBox7.Text = ""

            Dim nazwa_alt As String
            Dim cp_alt As String
            Dim pom As Short
            Dim pliczek As String
            Dim pliczek1 As String
            Dim row As Integer
            Dim column As Integer

            ' form7.CheckBox3 is set True by ZmianaOknaDyskLokalny and False by ZmianaOknaSerwer,
            ' so this picks the root of the storage chosen last. That is Label5 in local mode,
            ' otherwise the shared folder in TextBox1, under which ZmianaOknaSerwer creates Docs
            ' and Images.
            If form7.CheckBox3.Checked = True Then
                pliczek = form7.Label5.Text & "\Docs\"
                pliczek1 = form7.Label5.Text & "\Images\"
            Else
                pliczek = form7.TextBox1.Text & "\Docs\"
                pliczek1 = form7.TextBox1.Text & "\Images\"
            End If

            ' The path is root\Docs\<form6.TextBox1>\<form6.TextBox2>\<node text>.txt. With root
            ' C:\P, TextBox1 "123", TextBox2 "2" and node "10 Cut", it is C:\P\Docs\123\2\10
            ' Cut.txt.
            If IO.File.Exists(pliczek & form6.TextBox1.Text & "\" & form6.TextBox2.Text & "\" & nazwa & ".txt") Then
                form3.TextBox7.Text = My.Computer.FileSystem.ReadAllText(pliczek & form6.TextBox1.Text & "\" & form6.TextBox2.Text & "\" & nazwa & ".txt")
            End If

            ' The node text is compared with cell 0 and cell 1 of each row joined by one space;
            ' cells "10" and "Cut" give "10 Cut". Only the first matching row is loaded (Exit
            ' For). When no row matches, Form3's fields keep their old values.
            For pom = 0 To form3.DataGridView1.Rows.Count - 1
                nazwa_alt = form3.DataGridView1.Rows(pom).Cells(0).Value & " " & form3.DataGridView1.Rows(pom).Cells(1).Value

                If nazwa = nazwa_alt Then

                    form3.DataGridView1.ClearSelection()
                    form3.DataGridView1.Rows(pom).Selected = True
                    form3.DataGridView1.FirstDisplayedScrollingRowIndex = pom

                    form3.TextBox1.Text = form3.DataGridView1.Rows(pom).Cells(0).Value
                    form3.TextBox2.Text = form3.DataGridView1.Rows(pom).Cells(1).Value
                    form3.ComboBox1.Text = form3.DataGridView1.Rows(pom).Cells(2).Value
                    form3.TextBox3.Text = form3.DataGridView1.Rows(pom).Cells(3).Value
                    form3.TextBox4.Text = form3.DataGridView1.Rows(pom).Cells(4).Value
                    form3.TextBox5.Text = form3.DataGridView1.Rows(pom).Cells(5).Value
                    form3.TextBox6.Text = form3.DataGridView1.Rows(pom).Cells(6).Value
                    ' Label14 receives the image file name from cell 7, which is looked up in the
                    ' Images folder chosen above. If the file is missing, the picture is cleared.
                    form3.Label14.Text = form3.DataGridView1.Rows(pom).Cells(7).Value

                    Dim devstream As Object
                    If System.IO.File.Exists(pliczek1 & form3.Label14.Text) Then
                        ' The file is read whole and the picture copied, so neither a bad image nor the
                        ' picture keeps the file or the closed stream in use.
                        devstream = New System.IO.MemoryStream(IO.File.ReadAllBytes(pliczek1 & form3.Label14.Text))
                        form3.PictureBox1.Image = New Bitmap(System.Drawing.Image.FromStream(devstream))
                        devstream.Close()
                    Else
                        form3.PictureBox1.Image = Nothing
                    End If
                    form3.TextBox8.Text = form3.DataGridView1.Rows(pom).Cells(8).Value
                    form3.TextBox9.Text = form3.DataGridView1.Rows(pom).Cells(9).Value

                    ' DataGridView2 is filled row by row, left to right, from consecutive cells of
                    ' the matched row starting at cell 10. With 3 columns, row 0 takes cells 10 to
                    ' 12 and row 1 takes cells 13 to 15. The source row therefore needs 10 + rows
                    ' × columns cells.
                    cp_nr = 10

                    For row = 0 To form3.DataGridView2.Rows.Count - 1
                        For column = 0 To form3.DataGridView2.Columns.Count - 1
                            cp_alt = form3.DataGridView1.Rows(pom).Cells(cp_nr).Value
                            ' Column 1 holds a check box. Only the text "TRUE" checks it; any
                            ' other value clears it.
                            If column = 1 Then

                                If cp_alt = "TRUE" Then
                                    form3.DataGridView2.Rows(row).Cells(column).Value = True
                                Else
                                    form3.DataGridView2.Rows(row).Cells(column).Value = False
                                End If


                            Else
                                form3.DataGridView2.Rows(row).Cells(column).Value = cp_alt
                            End If
                            cp_nr = cp_nr + 1
                        Next
                    Next

                    Exit For

                End If

            Next
            ' This runs after the loop for every level-2 node, so Form14 is refilled even when no
            ' row matched. For TextBox1 "123" and TextBox2 "2", the second argument is "CP_123
            ' rev.2".
            LoadControls(nazwa, "CP_" & form6.TextBox1.Text & " rev." & form6.TextBox2.Text)
        End If

        ' This is reached for level-1 and level-2 nodes. For a level-1 node nazwa was never
        ' assigned, so Nothing is passed.
        RPNexclamation(nazwa)

        form3.DataGridView2.ClearSelection()


        Exit Sub
errormsg:
        Call ErrLog(Err.Description, "Form1.TreeView1 after selection")
    End Sub

    ''' <summary>
    ''' Copies into Form14.DataGridView1 every row of form5.DataGridView1 whose cell 0 and cell 1,
    ''' joined by a space, equal krok, which is the same match TreeView1_AfterSelect uses. Columns
    ''' are copied by index, so Form14's grid needs at least as many columns as Form5's. There is no
    ''' error handler here, so an error goes back to the caller.
    ''' </summary>
    Public Sub LoadControls(ByVal krok As String, ByVal cp As String)
        Dim x As Integer
        Dim row As Integer
        Dim column As Integer
        Dim form5 As Form5 = Application.OpenForms().Item("Form5")

        Form14.Label1.Text = cp
        Form14.Label2.Text = krok
        ' The grid is cleared first so that rows of the previously shown operation do not stay.
        Form14.DataGridView1.Rows.Clear()
        For row = 0 To form5.DataGridView1.Rows.Count - 1
            If krok = form5.DataGridView1.Rows(row).Cells(0).Value & " " & form5.DataGridView1.Rows(row).Cells(1).Value Then
                x = Form14.DataGridView1.Rows.Add()
                For column = 0 To form5.DataGridView1.Columns.Count - 1
                    Form14.DataGridView1.Rows(x).Cells(column).Value = form5.DataGridView1.Rows(row).Cells(column).Value
                Next
                ' The row header shows a running count: the first copied row gets "1", the second
                ' "2", and so on.
                Form14.DataGridView1.Rows(x).HeaderCell.Value = Form14.DataGridView1.Rows.Count.ToString
            End If
        Next
        ' The open tab of Form14 follows the operation shown.
        If Form14.TabControl1.SelectedIndex = 0 Then Form14.PokazZalaczniki()
        If Form14.TabControl1.SelectedIndex = 2 Then Form14.PokazDane()
    End Sub

    ''' <summary>
    ''' Switches storage to the local disk. It rebuilds TreeView2 from the Docs folder under the
    ''' program's startup path. It marks local mode in form7 (CheckBox3 checked, CheckBox4 cleared),
    ''' which TreeView1_AfterSelect reads to pick its folder. It empties the user list that
    ''' ZmianaOknaSerwer fills, then calls SaveSettings and ResetAccess. It is also the fallback
    ''' when ZmianaOknaSerwer fails.
    ''' </summary>
    Public Sub ZmianaOknaDyskLokalny()
        On Error GoTo errormsg
        Dim form2 As Form2 = Application.OpenForms().Item("Form2")
        Dim form7 As Form7 = Application.OpenForms().Item("Form7")
        Dim nazwa As String
        TreeView2.Nodes.Clear()
        ' ToolStripButton3 and ToolStripButton4 act as a pair: this mode checks 3 and unchecks 4,
        ' and ZmianaOknaSerwer does the reverse.
        ToolStripButton3.CheckState = CheckState.Checked
        ToolStripButton4.CheckState = CheckState.Unchecked
        If form7.CheckBox12.Checked = False Then
            nazwa = "Dysk Lokalny"
        Else
            nazwa = "Local Disk"
        End If
        Dim lokalny As TreeNode = TreeView2.Nodes.Add(nazwa)
        form7.CheckBox3.Checked = True
        form7.CheckBox4.Checked = False
        TreeView2.ForeColor = Color.Black
        TreeView2.ImageIndex = 18
        AddAllFolders(lokalny, Application.StartupPath & "\Docs")
        TreeView2.ExpandAll()
        form7.DataGridView2.Rows.Clear()

        form7.SaveSettings()
        form2.ResetAccess()
        Exit Sub
errormsg:
        Call ErrLog(Err.Description, "Form1.ZmianaOknaDyskLokalny")
    End Sub

    ''' <summary>
    ''' Asks for confirmation only while a project is open, that is, while form6.TextBox1 is not
    ''' empty. Cancel leaves the storage as it is.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim wybor As String

        Dim form6 As Form6 = Application.OpenForms().Item("Form6")
        Dim form7 As Form7 = Application.OpenForms().Item("Form7")

        Form8.Hide()
        Form9.Hide()

        If form6.TextBox1.Text <> "" Then
            If form7.CheckBox12.Checked = False Then
                wybor = CStr(MessageBox.Show("Zmiana ścieżki zapisu projektów w momencie edycji otwartego projektu może powodować nieoczekiwane problemy. Zmiana lokalizacji rekomendowana jest w momencie otwarcia nowego, niezapisanego jeszcze projektu." & Chr(13) & "Czy chcesz kontynuować?", "Zmiana ścieżki zapisu Projektów", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning))

            Else
                wybor = CStr(MessageBox.Show("Changing location path when the project is being editing may cause unexpected troubles. It is recommended to perform such action for a new, unsaved project." & Chr(13) & "Would you like to continue?", "Changing location path of the Projects", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning))
            End If

            ' The dialog result is kept as the text of its number and compared numerically with
            ' DialogResult.Cancel. Closing the box also gives Cancel.
            If wybor = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ZmianaOknaDyskLokalny()
    End Sub
    ''' <summary>
    ''' Switches storage to the shared folder in form7.TextBox1. It makes sure the Docs, Images and
    ''' Settings subfolders exist and rebuilds TreeView2 from Docs. It then loads the user list from
    ''' Settings\data into form7.DataGridView2 and writes it back, or creates the file on first use.
    ''' The same list then fills form7's four combo boxes.
    ''' </summary>
    Public Sub ZmianaOknaSerwer()
        On Error GoTo errormsg
        Dim i As Integer
        Dim form2 As Form2 = Application.OpenForms().Item("Form2")
        Dim form7 As Form7 = Application.OpenForms().Item("Form7")

        ' Without a shared path nothing changes: a red message is shown, Timer1 is started and the
        ' method returns.
        If form7.TextBox1.Text = "" Then
            Komunikat.BackColor = Color.IndianRed
            Timer1.Enabled = True
            If form7.CheckBox12.Checked = False Then
                Komunikat.Text = UCase("Ścieżka do współdzielonego katalogu nie została ustawiona w Opcjach programu")
            Else
                Komunikat.Text = UCase("Path to the common LAN folder was not defined, you can do this in Program settings tab")
            End If
            Exit Sub
        End If
        ' These checks let a new, empty shared folder be used at once.
        If Not System.IO.Directory.Exists(form7.TextBox1.Text & "\Docs") Then
            System.IO.Directory.CreateDirectory(form7.TextBox1.Text & "\Docs")

        End If
        If Not System.IO.Directory.Exists(form7.TextBox1.Text & "\Images") Then
            System.IO.Directory.CreateDirectory(form7.TextBox1.Text & "\Images")
        End If
        If Not System.IO.Directory.Exists(form7.TextBox1.Text & "\Settings") Then
            System.IO.Directory.CreateDirectory(form7.TextBox1.Text & "\Settings")
        End If

        TreeView2.Nodes.Clear()
        ToolStripButton4.CheckState = CheckState.Checked
        ToolStripButton3.CheckState = CheckState.Unchecked

        Dim share As TreeNode = TreeView2.Nodes.Add("Serwer")
        form7.CheckBox4.Checked = True
        form7.CheckBox3.Checked = False
        TreeView2.ForeColor = Color.Blue
        TreeView2.ImageIndex = 17
        ' Processes pending window messages so the cleared tree and the new button states are
        ' painted before AddAllFolders runs.
        Application.DoEvents()
        AddAllFolders(share, form7.TextBox1.Text & "\Docs")
        TreeView2.ExpandAll()

        form7.DataGridView2.Rows.Clear()

        ' Each line of Settings\data describes one user as eight fields split by "|". Field 0 is
        ' the name. Field 3 passes through Decode when read and Encode when written. Fields 4 to 7
        ' are "True" or "False". A line with fewer than eight fields raises an error, which ends
        ' in the fallback below.
        If IO.File.Exists(form7.TextBox1.Text & "\Settings\data") Then
            Dim readText As New IO.StreamReader(form7.TextBox1.Text & "\Settings\data")
            Dim words As String()
            Dim writetext As IO.StreamWriter
            Dim lp As Integer
            Dim JestNaLiscie As Boolean = False

            Do While Not readText.EndOfStream
                Dim line As String = readText.ReadLine()
                words = line.Split("|")

                lp = form7.DataGridView2.Rows.Add(words(0), words(1), words(2), Decode(words(3)), words(4), words(5), words(6), words(7))
                ' The row whose name equals form7.Label17 gets field 3 replaced by
                ' form7.TextBox11, so that value is written back to the file.
                If words(0) = form7.Label17.Text Then
                    form7.DataGridView2.Rows(lp).Cells(3).Value = form7.TextBox11.Text
                    JestNaLiscie = True
                End If
            Loop
            readText.Close()
            ' When no row matched, a row is added for the uppercased Windows user name, with all
            ' four flags False.
            If JestNaLiscie = False Then
                form7.DataGridView2.Rows.Add(UCase(SystemInformation.UserName), "", "", form7.TextBox11.Text, "False", "False", "False", "False")
            End If

            ' The file is deleted and written again from the whole grid. Rows are stored in grid
            ' order, including the replaced or added entry.
            Kill(form7.TextBox1.Text & "\Settings\data")
            writetext = New System.IO.StreamWriter(form7.TextBox1.Text & "\Settings\data", True)

            For i = 0 To form7.DataGridView2.Rows.Count - 1
                writetext.WriteLine(form7.DataGridView2.Rows(i).Cells(0).Value & "|" & form7.DataGridView2.Rows(i).Cells(1).Value & "|" & form7.DataGridView2.Rows(i).Cells(2).Value & "|" & Encode(form7.DataGridView2.Rows(i).Cells(3).Value) & "|" & form7.DataGridView2.Rows(i).Cells(4).Value & "|" & form7.DataGridView2.Rows(i).Cells(5).Value & "|" & form7.DataGridView2.Rows(i).Cells(6).Value & "|" & form7.DataGridView2.Rows(i).Cells(7).Value)
            Next
            writetext.Close()

        Else
            Dim writetext As IO.StreamWriter
            writetext = New System.IO.StreamWriter(form7.TextBox1.Text & "\Settings\data", True)
            Dim uzytkownik As String
            uzytkownik = UCase(SystemInformation.UserName)
            ' On first use, an ADMIN user gets one line with every flag True. Any other user gets
            ' an ADMIN line with My.Settings.HasloAdministratora and every flag True, then a line
            ' of their own with every flag False. For user "op1" the lines end in
            ' True|True|True|True for ADMIN and False|False|False|False for OP1.
            If uzytkownik = "ADMIN" Then
                writetext.WriteLine(uzytkownik & "|" & "" & "|" & "" & "|" & Encode(form7.TextBox11.Text) & "|" & "True" & "|" & "True" & "|" & "True" & "|" & "True")
                form7.DataGridView2.Rows.Add(uzytkownik, "", "", form7.TextBox11.Text, "True", "True", "True", "True")

            Else
                writetext.WriteLine("ADMIN" & "|" & "" & "|" & "" & "|" & Encode(My.Settings.HasloAdministratora) & "|" & "True" & "|" & "True" & "|" & "True" & "|" & "True")
                form7.DataGridView2.Rows.Add("ADMIN", "", "", My.Settings.HasloAdministratora, "True", "True", "True", "True")

                writetext.WriteLine(uzytkownik & "|" & "" & "|" & "" & "|" & Encode(form7.TextBox11.Text) & "|" & "False" & "|" & "False" & "|" & "False" & "|" & "False")
                form7.DataGridView2.Rows.Add(uzytkownik, "", "", form7.TextBox11.Text, "False", "False", "False", "False")

            End If
            writetext.Close()
        End If

        form7.SaveSettings()
        ' Server mode calls form2.AccessCheck after the user grid is filled, while local mode
        ' calls form2.ResetAccess.
        form2.AccessCheck()


        ' The combo boxes are cleared first so names do not pile up over repeated switches. Rows
        ' with an empty name cell are skipped, and each remaining name goes into all four boxes in
        ' grid order.
        form7.ComboBox1.Items.Clear()
        form7.ComboBox2.Items.Clear()
        form7.ComboBox3.Items.Clear()
        form7.ComboBox4.Items.Clear()
        Dim pom As Integer

        For pom = 0 To form7.DataGridView2.RowCount - 1
            If form7.DataGridView2.Rows(pom).Cells(0).Value <> "" Then
                form7.ComboBox1.Items.Add(form7.DataGridView2.Rows(pom).Cells(0).Value)
                form7.ComboBox2.Items.Add(form7.DataGridView2.Rows(pom).Cells(0).Value)
                form7.ComboBox3.Items.Add(form7.DataGridView2.Rows(pom).Cells(0).Value)
                form7.ComboBox4.Items.Add(form7.DataGridView2.Rows(pom).Cells(0).Value)
            End If
        Next
        Exit Sub
errormsg:
        Call ErrLog(Err.Description, "Form1.ZmianaOknaSerwer")
        ' After any error the local-disk view is rebuilt, so a failed switch ends in local mode
        ' rather than partway through server mode.
        ZmianaOknaDyskLokalny()
    End Sub


    ''' <summary>
    ''' Gives the same confirmation as ToolStripButton3_Click, then switches to the shared folder.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click

        Dim wybor As String

        Dim form6 As Form6 = Application.OpenForms().Item("Form6")
        Dim form7 As Form7 = Application.OpenForms().Item("Form7")

        Form8.Hide()
        Form9.Hide()

        If form6.TextBox1.Text <> "" Then
            If form7.CheckBox12.Checked = False Then
                wybor = CStr(MessageBox.Show("Zmiana ścieżki zapisu projektów w momencie edycji otwartego projektu może powodować nieoczekiwane problemy. Zmiana lokalizacji rekomendowana jest w momencie otwarcia nowego, niezapisanego jeszcze projektu." & Chr(13) & "Czy chcesz kontynuować?", "Zmiana ścieżki zapisu Projektów", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning))

            Else
                wybor = CStr(MessageBox.Show("Changing location path when the project is being editing may cause unexpected troubles. It is recommended to perform such action for a new, unsaved project." & Chr(13) & "Would you like to continue?", "Changing location path of the Projects", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning))
            End If
            If wybor = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ZmianaOknaSerwer()
    End Sub

End Class
