' Loads a saved project folder into the application's other open forms and tracks which project
' this instance holds open. The TreeView2 double-click handler drives the load: it checks the
' folder, claims it through CheckOpen, then fills grids from "~"-delimited text files, fills
' header fields from a "|"-delimited file, and checks that the three main grids received rows.
' Selecting a node in TreeView2 fills Form7's approval team from the project's "approve" file.
' CheckOpen keeps the path of the project claimed by this instance in F6.Label31.Text and keeps a
' CheckOpen.txt lock file there. Status messages go to the Komunikat banner, which Timer1 clears
' after several ticks.
Imports System.IO
Imports System.Threading
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the whole file and splits it on "~", writing each field into the next cell across and
    ''' starting a new row once every column is filled. On every row after the first, the first
    ''' field loses its first two characters. Example with two columns and the text "a~b~" + CRLF +
    ''' "c~d~": the fields are "a", "b", CRLF+"c", "d", giving rows (a,b) and (c,d). Text after the
    ''' last "~" is ignored. A file with no "~" adds no rows.
    ''' </summary>
    Private Sub Load_Historia_new(ByRef ThisGrid As DataGridView, ByRef fname As String)
        On Error GoTo ErrorHandler
        Dim doczytania As StreamReader = New StreamReader(fname)
        Dim qty As Integer = 0
        Dim countSTR As Integer = 0
        Dim i As Integer
        countSTR = 0

        Dim Wiersz As String = doczytania.ReadToEnd()
        Dim pozycja, poz As Integer
        Dim slowo As String
        Dim netekst As String = ""
        i = 0
        pozycja = 1
        poz = InStr(1, Wiersz, "~")
        While poz <> 0
            If i = 0 Then
                ' A row is added only when a field starts one, so a short final row keeps empty
                ' trailing cells. Rows(countSTR) is that new row only if the grid had no data rows
                ' beforehand.
                ThisGrid.Rows.Add()
            End If
            slowo = Mid(Wiersz, pozycja, poz - pozycja)

            If i = 0 And countSTR <> 0 Then
                ' A first field shorter than two characters throws here, so the load stops with
                ' the rows added so far.
                ThisGrid.Rows(countSTR).Cells(i).Value = slowo.Substring(2)

            Else
                ThisGrid.Rows(countSTR).Cells(i).Value = slowo
            End If

            i = i + 1
            If i = ThisGrid.Columns.Count Then
                i = 0
                countSTR = countSTR + 1
            End If
            pozycja = poz + 1
            poz = InStr(pozycja, Wiersz, "~")
        End While

        doczytania.Close()
        Exit Sub
ErrorHandler:
        ' A missing file fails in the StreamReader constructor, so doczytania is still Nothing
        ' when the handler runs.
        ErrLog(Err.Description, "Form1.LoadHistoriaNew")
        If doczytania IsNot Nothing Then doczytania.Close()
    End Sub
    ''' <summary>
    ''' Parses the file the same way as Load_Historia_new, including the two-character trim on later
    ''' rows, and logs failures under its own name.
    ''' </summary>
    Private Sub Load_Elements_new(ByRef ThisGrid As DataGridView, ByRef fname As String)
        On Error GoTo ErrorHandler
        Dim doczytania As StreamReader = New StreamReader(fname)
        Dim qty As Integer = 0
        Dim countSTR As Integer = 0
        Dim i As Integer
        countSTR = 0

        Dim Wiersz As String = doczytania.ReadToEnd()
        Dim pozycja, poz As Integer
        Dim slowo As String
        Dim netekst As String = ""
        i = 0
        pozycja = 1
        poz = InStr(1, Wiersz, "~")
        While poz <> 0
            If i = 0 Then
                ThisGrid.Rows.Add()
            End If
            slowo = Mid(Wiersz, pozycja, poz - pozycja)

            If i = 0 And countSTR <> 0 Then
                ThisGrid.Rows(countSTR).Cells(i).Value = slowo.Substring(2)

            Else
                ThisGrid.Rows(countSTR).Cells(i).Value = slowo
            End If

            i = i + 1
            If i = ThisGrid.Columns.Count Then
                i = 0
                countSTR = countSTR + 1
            End If
            pozycja = poz + 1
            poz = InStr(pozycja, Wiersz, "~")
        End While

        doczytania.Close()
        Exit Sub
ErrorHandler:
        ErrLog(Err.Description, "Form1.LoadElementsNew")
        If doczytania IsNot Nothing Then doczytania.Close()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ' Any width other than 1 counts as shown (autoscaling may widen the designer's 170) and
        ' is collapsed to 1; a collapsed explorer is restored to 170.
        If SplitContainer1.Width <> 1 Then
            SplitContainer1.Width = 1
            ToolStripButton8.Image = Me.ImageList1.Images(12)
        Else
            SplitContainer1.Width = 170
            ToolStripButton8.Image = Me.ImageList1.Images(11)
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Each message shown elsewhere only enables the timer and never resets this count. A new
        ' message therefore uses whatever ticks remain of a countdown already running.
        LicznikTimer = LicznikTimer + 1
        ' Fires on the eighth tick after the count was last reset, restoring the idle banner
        ' colour and text and stopping the timer.
        If LicznikTimer > 7 Then
            Komunikat.BackColor = Color.RoyalBlue
            Komunikat1.Enabled = False

            Komunikat.Text = ""
            Timer1.Enabled = False
            LicznikTimer = 0
        End If
    End Sub

    Private Sub TreeView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TreeView1.KeyPress
        ' Every key event on the explorer tree is marked handled, both here and in KeyDown.
        e.Handled = True
    End Sub

    Private Sub TreeView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView1.KeyDown
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Fills Form7's approval team for the selected project, which is a level-2 node whose parent
    ''' text and own text name its folder under F7.TextBox1.Text\Docs. Form7 must be open; otherwise
    ''' F7 is Nothing and the first use of it goes to the error handler.
    ''' </summary>
    Private Sub TreeView2_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView2.AfterSelect

        On Error GoTo ErrorHandler
        Dim matchIndex As Integer
        Dim i As Integer
        Dim doczyt() As String
        Dim slowo As String
        Dim nazwisko As String
        Dim NrRej As String
        Dim czyAlert As Boolean

        Form8.Hide()
        Form9.Hide()

        Dim F7 As Form7
        F7 = System.Windows.Forms.Application.OpenForms.Item("Form7")

        ' The node's icon is copied to the toolbar label and to Form7 before the CheckBox3 test.
        ' The icon therefore changes even when the team fields are left as they are.
        If TreeView2.SelectedNode.Level = 2 Then
            Me.ToolStripLabel6.Image = ImageList1.Images(TreeView2.SelectedNode.ImageIndex)
            F7.PictureBox5.Image = ImageList1.Images(TreeView2.SelectedNode.ImageIndex)
        Else
            Me.ToolStripLabel6.Image = Nothing
            F7.PictureBox5.Image = Nothing
        End If
        ' While CheckBox3 is checked, the team shown on Form7 is kept and the approve file is not
        ' read.
        If F7.CheckBox3.Checked = True Then Exit Sub
        F7.CzyscZespol()
        If TreeView2.SelectedNode.Level = 2 Then
            F7.Label36.Text = TreeView2.SelectedNode.Text
            F7.Label34.Text = TreeView2.SelectedNode.Parent.Text
        Else
            F7.Label36.Text = ""
            F7.Label34.Text = ""
            ' Non-project nodes leave both approval buttons disabled.
            F7.Button9.Enabled = False
            F7.Button15.Enabled = False
            Exit Sub
        End If

        If System.IO.File.Exists(F7.TextBox1.Text & "\Docs\" & F7.Label34.Text & "\" & F7.Label36.Text & "\approve") Then

            doczyt = System.IO.File.ReadAllLines(F7.TextBox1.Text & "\Docs\" & F7.Label34.Text & "\" & F7.Label36.Text & "\approve")
            czyAlert = False
            ' Only the first four lines are used. They map in order to ComboBox1–4 and Label37–40,
            ' and any further lines are still counted but ignored. Example: a first line "ABC|123"
            ' selects "ABC" in ComboBox1 and shows "123" in Label37.
            For Each slowo In doczyt
                i = i + 1

                ' Lines are "name|number". A line without "|" is a name with no number.
                matchIndex = InStr(slowo, "|")
                If matchIndex <> 0 Then
                    nazwisko = Mid(slowo, 1, matchIndex - 1)
                    NrRej = Mid(slowo, matchIndex + 1, Len(slowo) - matchIndex)
                Else
                    nazwisko = slowo
                    NrRej = ""
                End If
                If i = 1 Then
                    ' FindStringExact requires the whole name to match an existing combo item. An
                    ' unknown name is not typed in but flags the alert.
                    If F7.ComboBox1.FindStringExact(nazwisko) > -1 Then
                        F7.ComboBox1.Text = nazwisko
                        F7.Label37.Text = NrRej
                    Else
                        czyAlert = True
                    End If
                End If
                If i = 2 Then
                    If F7.ComboBox2.FindStringExact(nazwisko) > -1 Then
                        F7.ComboBox2.Text = nazwisko
                        F7.Label38.Text = NrRej
                    Else

                        czyAlert = True
                    End If
                End If
                If i = 3 Then
                    If F7.ComboBox3.FindStringExact(nazwisko) > -1 Then
                        F7.ComboBox3.Text = nazwisko
                        F7.Label39.Text = NrRej
                    Else
                        czyAlert = True
                    End If
                End If
                If i = 4 Then
                    If F7.ComboBox4.FindStringExact(nazwisko) > -1 Then
                        F7.ComboBox4.Text = nazwisko
                        F7.Label40.Text = NrRej
                    Else
                        czyAlert = True
                    End If
                End If
            Next
            ' A single unknown name clears the whole team again, including names already filled
            ' from earlier lines.
            If czyAlert = True Then
                Komunikat.BackColor = Color.IndianRed
                Timer1.Enabled = True
                ' CheckBox12 checked selects English texts throughout; unchecked selects Polish.
                If F7.CheckBox12.Checked = False Then
                    Komunikat.Text = UCase("Na liście osób Zespołu znajduje sie użytkownik spoza ogólnej listy loginów, skontaktuj sie z Administratorem programu!")
                Else
                    Komunikat.Text = UCase("On the approver list there is a login which does not exist on general users list, please contact Qdoc Administrator")
                End If

                F7.CzyscZespol()

            End If

            ' When an approve file exists, Button15 is enabled and Button9 disabled. Without the
            ' file the two are swapped.
            F7.Button9.Enabled = False
            F7.Button15.Enabled = True
        Else
            F7.Button9.Enabled = True
            F7.Button15.Enabled = False

        End If

        Exit Sub
ErrorHandler:
        ErrLog(Err.Description, "Form1.TreeView2.AfterSelect")
    End Sub

    Private Sub TreeView2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TreeView2.KeyPress
        e.Handled = True
    End Sub

    Private Sub TreeView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView2.KeyDown
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Opens the double-clicked project. Every form it fills is fetched from OpenForms by name, so
    ''' any of them not being open sends the handler to ErrorHandler partway through. Only level-2
    ''' nodes, whose Tag holds the project folder path, are loaded.
    ''' </summary>
    Private Sub TreeView2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeView2.DoubleClick

        On Error GoTo ErrorHandler
        Dim odp As Object
        Dim F3 As Form3, F4 As Form4, F5 As Form5, F6 As Form6, F7 As Form7
        Dim F10 As Form10
        F3 = System.Windows.Forms.Application.OpenForms.Item("Form3")
        F4 = System.Windows.Forms.Application.OpenForms.Item("Form4")
        F5 = System.Windows.Forms.Application.OpenForms.Item("Form5")
        F6 = System.Windows.Forms.Application.OpenForms.Item("Form6")
        F7 = System.Windows.Forms.Application.OpenForms.Item("Form7")
        F10 = System.Windows.Forms.Application.OpenForms.Item("Form10")

        If TreeView2.SelectedNode.Level = 2 Then

            ' A folder that still holds FMEA.txt is refused before anything is cleared or claimed.
            If File.Exists(TreeView2.SelectedNode.Tag & "\FMEA.txt") = True Then
                Komunikat.BackColor = Color.IndianRed
                Timer1.Enabled = True
                If F7.CheckBox12.Checked = False Then
                    Komunikat.Text = UCase("Plik FMEA nie został przekonwertowany do najnowszej wersji programu Qdoc")
                Else
                    Komunikat.Text = UCase("The FMEA file was not converted to the latest Qdoc program revision")
                End If

                Exit Sub
            End If

            ' The user is asked to confirm only when the flowchart grid already holds rows, since
            ' NowyProjekt below discards the current documents.
            If F3.DataGridView1.Rows.Count <> 0 Then

                If F7.CheckBox12.Checked = False Then
                    odp = MessageBox.Show("Czy chcesz wczytać nowy Projekt? Zmiany w obecnie edytowanych dokumentach zostaną utracone jeżeli wcześniej nie dokonano zapisu Projektu.", "WCZYTYWANIE NOWEGO PROJEKTU", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                Else
                    odp = MessageBox.Show("Would you like to load new Project? Please be sure that currently editing Project has been saved", "New Project Loading", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)

                End If
                ' MessageBox.Show returns DialogResult.Cancel, whose value equals vbCancel, so
                ' this comparison detects the Cancel button.
                If odp = vbCancel Then
                    Exit Sub
                End If
            End If
            ' CheckOpen returns True only when another lock file blocks the folder. On success it
            ' also moves this instance's lock to the new folder.
            If CheckOpen(TreeView2.SelectedNode.Tag, "open") = True Then Exit Sub
            Komunikat.BackColor = Color.Green
            Timer1.Enabled = True
            If F7.CheckBox12.Checked = False Then
                Komunikat.Text = UCase("Wczytywanie dokumentów, proszę czekać...")
            Else
                Komunikat.Text = UCase("Loading documents, please wait...")
            End If
            NowyProjekt()
            F3.BringToFront()

            Dim dok As String
            Dim dok1() As String
            ' Lets the green "loading" banner paint before the file reads block the UI thread.
            System.Windows.Forms.Application.DoEvents()

            ' Documents load in a fixed order. The flowchart comes first, and its derived data is
            ' refreshed through AktualizacjaSC before the control plan and PFMEA are loaded.
            Call Load_FC_new(F3.DataGridView1, TreeView2.SelectedNode.Tag & "\FC.txt")
            F3.AktualizacjaSC()

            Call Load_CP_new(F5.DataGridView1, TreeView2.SelectedNode.Tag & "\PCP.txt")


            Call Load_FMEA_new(F4.DatagridView1, TreeView2.SelectedNode.Tag & "\PFMEA.txt")


            ' The three history files go into the three grids of Form10, all parsed by the same
            ' "~" reader.
            Call Load_Historia_new(F10.DataGridView1, TreeView2.SelectedNode.Tag & "\H_FC.txt")
            Call Load_Historia_new(F10.DataGridView2, TreeView2.SelectedNode.Tag & "\H_FMEA.txt")
            Call Load_Historia_new(F10.DataGridView3, TreeView2.SelectedNode.Tag & "\H_CP.txt")

            If File.Exists(TreeView2.SelectedNode.Tag & "\Header.txt") Then

                dok = System.IO.File.ReadAllText(TreeView2.SelectedNode.Tag & "\Header.txt")

                ' The header must hold at least 19 "|"-separated fields. With fewer, indexing past
                ' the end jumps to ErrorHandler and leaves the project partly loaded.
                dok1 = dok.Split("|")

                F6.TextBox3.Text = dok1(0)
                F6.TextBox4.Text = dok1(1)
                F6.TextBox5.Text = dok1(2)
                F6.TextBox6.Text = dok1(3)
                F6.TextBox7.Text = dok1(4)
                F6.TextBox8.Text = dok1(5)
                F6.TextBox9.Text = dok1(6)
                F6.TextBox10.Text = dok1(7)
                F6.TextBox11.Text = dok1(8)
                ' Fields 9–11 are converted from text to Boolean for the checkboxes, so they must
                ' read as True/False. Any other text also ends the load through the error handler.
                F6.CheckBox1.Checked = dok1(9)
                F6.CheckBox2.Checked = dok1(10)
                F6.CheckBox3.Checked = dok1(11)
                F6.TextBox12.Text = dok1(12)
                F6.TextBox13.Text = dok1(13)
                F6.TextBox14.Text = dok1(14)
                F6.TextBox15.Text = dok1(15)
                F6.TextBox16.Text = dok1(16)
                F6.TextBox17.Text = dok1(17)
                F6.TextBox18.Text = dok1(18)

            End If
            ZaladujZespol(TreeView2.SelectedNode.Tag & "\approve")
            CheckApproval()

            F6.TextBox2.Text = TreeView2.SelectedNode.Text
            F6.TextBox1.Text = TreeView2.SelectedNode.Parent.Text
            F3.DataGridView1.ClearSelection()
            ' Moves the main explorer to its second child node under the root.
            TreeView1.SelectedNode = TreeView1.Nodes(0).Nodes(1)


            If F7.CheckBox4.Checked = True Then


                ' With locking enabled, an "approved" file in the project folder overrides header
                ' field 3 in TextBox6.
                If System.IO.File.Exists(F7.TextBox1.Text & "\Docs\" & F6.TextBox1.Text & "\" & F6.TextBox2.Text & "\approved") Then
                    dok = IO.File.ReadAllText(F7.TextBox1.Text & "\Docs\" & F6.TextBox1.Text & "\" & F6.TextBox2.Text & "\approved")
                    F6.TextBox6.Text = dok
                End If
            End If

            ' An empty flowchart, PFMEA or control-plan grid is treated as a failed read. Or
            ' evaluates all three counts.
            If F3.DataGridView1.RowCount = 0 Or F4.DatagridView1.RowCount = 0 Or F5.DataGridView1.RowCount = 0 Then
                Komunikat.BackColor = Color.IndianRed
                Timer1.Enabled = True

                If F7.CheckBox12.Checked = False Then
                    Komunikat.Text = UCase("Z uwagi na problem z dostępem do dysku sieciowego, dokumenty nie zostały poprawnie wczytane")
                Else
                    Komunikat.Text = UCase("The problem with shared folder access occurred, documents has not been loaded correctly! ")
                End If
                ' Resetting the selection to the root raises AfterSelect at level 0, which clears
                ' the team and approval buttons. The lock just taken is then deleted and the
                ' project is reset.
                TreeView2.SelectedNode = TreeView2.Nodes(0)
                If System.IO.File.Exists(F6.Label31.Text & "\CheckOpen.txt") Then Kill(F6.Label31.Text & "\CheckOpen.txt")
                F6.Label31.Text = ""
                NowyProjekt()
                Exit Sub
            Else
                Komunikat.BackColor = Color.Green
                Timer1.Enabled = True
                If F7.CheckBox12.Checked = False Then
                    Komunikat.Text = UCase("Dokumenty zostały poprawnie wczytane")
                Else
                    Komunikat.Text = UCase("Documents have been loaded correctly")
                End If
                F3.TextBox7.Enabled = True
                F3.TextBox7.BackColor = Color.White
            End If


        End If
        Exit Sub
ErrorHandler:
        ErrLog(Err.Description, "Form1.TreeView2_BblClick")


    End Sub
    ''' <summary>
    ''' Manages the CheckOpen.txt lock file for a project folder. It returns True only in "open"
    ''' mode, with locking enabled (F7.CheckBox4), when the target folder already has a lock file.
    ''' Every other path, including errors caught by the handler, returns the default False, so
    ''' callers go on loading.
    ''' </summary>
    Public Function CheckOpen(ByVal Sciezka As String, ByVal mode As String) As Boolean
        On Error GoTo ErrorHandler
        Dim F6 As Form6
        Dim F7 As Form7
        F6 = System.Windows.Forms.Application.OpenForms.Item("Form6")

        F7 = System.Windows.Forms.Application.OpenForms.Item("Form7")

        If F7.CheckBox4.Checked = True Then

            Dim U_Name As String
            If mode = "open" Then
                If System.IO.File.Exists(Sciezka & "\CheckOpen.txt") Then
                    ' The whole lock text is shown: path, timestamp, "**", then F7.Label17.Text.
                    ' This also happens when the existing lock was written by this same instance.
                    U_Name = System.IO.File.ReadAllText(Sciezka & "\CheckOpen.txt")
                    If F7.CheckBox12.Checked = False Then
                        MsgBox("Poniższy projekt jest obecnie używany przez innego użytkownika: " & U_Name, MsgBoxStyle.Information, "Komunikat Programu")
                    Else
                        MsgBox("This Project is currently using by user : " & U_Name, MsgBoxStyle.Information, "Qdoc Message")
                    End If

                    Return True
                Else

                    ' Before claiming the new folder, the lock of the project held until now (path
                    ' in F6.Label31.Text) is removed, so one instance keeps at most one lock.
                    If System.IO.File.Exists(F6.Label31.Text & "\CheckOpen.txt") Then Kill(F6.Label31.Text & "\CheckOpen.txt")
                    F6.Label31.Text = Sciezka
                    ' "hh" is the 12-hour clock without an AM/PM marker. Format with an empty
                    ' pattern returns the string unchanged.
                    System.IO.File.WriteAllText(F6.Label31.Text & "\CheckOpen.txt", Sciezka & " " & Format(Date.Now.ToString("yyyy-MM-dd hh-mm-ss"), "") & "**" & F7.Label17.Text)
                End If

            End If
            ' "save" moves the lock to Sciezka without checking for another user's lock.
            If mode = "save" Then
                If System.IO.File.Exists(F6.Label31.Text & "\CheckOpen.txt") Then Kill(F6.Label31.Text & "\CheckOpen.txt")
                F6.Label31.Text = Sciezka
                System.IO.File.WriteAllText(F6.Label31.Text & "\CheckOpen.txt", Sciezka & " " & Format(Date.Now.ToString("yyyy-MM-dd hh-mm-ss"), "") & "**" & F7.Label17.Text)
            End If

        Else
            ' With locking off, any lock left from before is still removed and the path is still
            ' recorded, so a later "save" or failed load knows which file to delete.
            If System.IO.File.Exists(F6.Label31.Text & "\CheckOpen.txt") Then Kill(F6.Label31.Text & "\CheckOpen.txt")
            F6.Label31.Text = Sciezka
        End If
        Exit Function
ErrorHandler:
        ErrLog(Err.Description, "Form1.CheckOpen")
    End Function


End Class
