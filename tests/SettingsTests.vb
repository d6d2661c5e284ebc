Imports System.IO
Imports System.Reflection
Imports WindowsApplication1

''' <summary>Settings (Form7): general and list tabs, storage, password, activation.</summary>
<Collection("Program")>
Public Class SettingsTests
    ''' <summary>
    ''' Fixture shared by every class in the "Program" collection; xUnit runs tests in one
    ''' collection one after another, so each test must leave the forms and files as it found them.
    ''' </summary>
    Private ReadOnly app As ProgramFixture
    ''' <summary>
    ''' Folder under the fixture root that holds settings.txt, Elements.txt and the data file these
    ''' tests read and restore.
    ''' </summary>
    Private ReadOnly Ustawienia As String = Path.Combine(ProgramFixture.Root, "Settings")

    Public Sub New(ByVal app As ProgramFixture)
        Me.app = app
    End Sub

    ''' <summary>Form7 with the tab chosen, as the user opens it.</summary>
    Private Function Karta(ByVal indeks As Integer) As Form7
        ' Runs on the UI thread, takes the already open Form7 by name and selects the tab: these
        ' tests use 0 for general settings, 1 for lists and storage, and 3 for activation.
        Return app.Ui(Function()
            Dim f7 As Form7 = Application.OpenForms("Form7")
            f7.TabControl1.SelectedIndex = indeks
            Return f7
        End Function)
    End Function

    ''' <summary>True when the field refuses the typed character; on the UI thread.</summary>
    Private Shared Function Odrzuca(ByVal t As TextBox, ByVal znak As Char) As Boolean
        ' Raises the box's KeyPress handler directly; e.Handled set to True by the handler means
        ' the character was refused. The caller must already be on the UI thread.
        Dim e As New KeyPressEventArgs(znak)
        ProgramFixture.Raise(t, "OnKeyPress", e)
        Return e.Handled
    End Function

    ''' <summary>The general settings as the program starts with them, or all of them changed.</summary>
    Private Sub Ustaw(ByVal zmienione As Boolean)
        ' Ustaw(False) puts back the values the other tests expect (80, 100, 10, 30, blank
        ' labels), so every test that changes general settings calls it in Finally, where a failed
        ' assertion cannot skip it.
        Dim f7 As Form7 = Karta(0)
        app.Ui(Sub()
            Dim t As TextBox() = {f7.TextBox2, f7.TextBox3, f7.TextBox14, f7.TextBox22, f7.TextBox15, f7.TextBox16, f7.TextBox20, f7.TextBox23, f7.TextBox24}
            ' Values pair with the boxes above by position, so both arrays must keep the same
            ' length and order; for example TextBox2 gets 45 when changed and 80 by default.
            Dim w As String() = If(zmienione, {"45", "150", "7", "14", "Temperature", "Diameter", "Check", "Cost", "Gauge"}, {"80", "100", "10", "30", "", "", "", "", ""})
            For i As Integer = 0 To t.Length - 1
                t(i).Text = w(i)
            Next
            For Each c As CheckBox In {f7.CheckBox1, f7.CheckBox2, f7.CheckBox10, f7.CheckBox11, f7.CheckBox16, f7.CheckBox17, f7.CheckBox18, f7.CheckBox19}
                c.Checked = zmienione
            Next
            ' These three are inverted: checked by default and cleared when changed, matching the
            ' True/False columns of Form14.DataGridView3 in stan below.
            For Each c As CheckBox In {f7.CheckBox13, f7.CheckBox14, f7.CheckBox15}
                c.Checked = Not zmienione
            Next
            ' PerformClick, not Checked, so the radio's click handler runs; the assertions below
            ' show it switching the labels between "PPM target" and "FPY target".
            If zmienione Then f7.RadioButton1.PerformClick() Else f7.RadioButton2.PerformClick()
        End Sub)
    End Sub

    <Fact>
    Public Sub RowHeightAutoFitAndRpnThresholdApplyToTheDocuments()
        ' A new project with one operation gives row 0 in the documents grids, so heights and
        ' colours have a row to check.
        app.NewProject()
        app.AddOperation("10", "Cutting")
        Dim f7 As Form7 = Karta(0)
        Try
            Dim wiersze = app.Ui(Function()
                Dim g As DataGridView() = {CType(Application.OpenForms("Form4"), Form4).DatagridView1, CType(Application.OpenForms("Form5"), Form5).DataGridView1}
                f7.TextBox2.Text = "40"
                f7.Button4.PerformClick()
                ' The Rows.Count guard makes an empty grid give False instead of passing vacuously
                ' through All. Heights are read before CheckBox1 is ticked, because the next
                ' assertion shows that ticking it sets AllCells.
                Dim r = g.Select(Function(x) (x.Rows.Count > 0 AndAlso x.Rows.Cast(Of DataGridViewRow).All(Function(w) w.Height = 40)).ToString()).ToArray()
                f7.CheckBox1.Checked = True
                Return r.Select(Function(x, i) x & " " & g(i).AutoSizeRowsMode.ToString()).ToArray()
            End Function)
            Assert.Equal({"True AllCells", "True AllCells"}, wiersze)
            ' Writes 150 into column 13 and 60 into column 20 of row 0, then applies the threshold
            ' with Button5. With threshold 150, the value 150 turns Red on White, so reaching the
            ' threshold counts. With threshold 200 it stays White on Black. Column 20 stays White
            ' both times.
            Dim kolory As Func(Of String, String) = Function(prog) app.Ui(Function()
                Dim g As DataGridView = CType(Application.OpenForms("Form4"), Form4).DatagridView1
                g.Item(13, 0).Value = "150"
                g.Item(20, 0).Value = "60"
                f7.TextBox3.Text = prog
                f7.Button5.PerformClick()
                Return g.Item(13, 0).Style.BackColor.Name & "," & g.Item(13, 0).Style.ForeColor.Name & "," & g.Item(20, 0).Style.BackColor.Name
            End Function)
            Assert.Equal("Red,White,White", kolory("150"))
            Assert.Equal("White,Black,White", kolory("200"))
        Finally
            Ustaw(False)
        End Try
    End Sub

    <Fact>
    Public Sub OutOfRangeNumbersAreResetAndLettersRefused()
        Dim f7 As Form7 = Karta(0)
        Try
            Dim wyniki = app.Ui(Function()
                Dim r As New List(Of String)
                ' Each array holds a text box followed by the values typed into it in turn, and
                ' the text is read back after each one. For TextBox2, 250, 0 and empty all become
                ' 80 and 150 is kept. For TextBox3, 1001, 0 and empty become 100 and 1000 is kept.
                ' For TextBox14, 05 and empty become 10. For TextBox22, 05 becomes 1, empty
                ' becomes 30 and 90 is kept. The values are reached through Object, so .Text is
                ' late bound.
                For Each p In {New Object() {f7.TextBox2, "250", "0", "", "150"}, New Object() {f7.TextBox3, "1001", "0", "", "1000"},
                               New Object() {f7.TextBox14, "05", "", "25"}, New Object() {f7.TextBox22, "05", "", "90"}}
                    For i As Integer = 1 To p.Length - 1
                        p(0).Text = p(i)
                        r.Add(p(0).Text)
                    Next
                Next
                ' For each box the letter is refused (True) and the digit accepted (False).
                For Each t As TextBox In {f7.TextBox2, f7.TextBox3, f7.TextBox14}
                    r.Add(Odrzuca(t, "a"c) & "/" & Odrzuca(t, "7"c))
                Next
                Return r.ToArray()
            End Function)
            Assert.Equal({"80", "80", "80", "150", "100", "100", "100", "1000", "10", "10", "25", "1", "30", "90",
                          "True/False", "True/False", "True/False"}, wyniki)
        Finally
            Ustaw(False)
        End Try
    End Sub

    <Fact>
    Public Sub GeneralSettingsActOnTheFormsAndSurviveSaveAndRead()
        Dim f7 As Form7 = Karta(0)
        ' Snapshot of the general fields and of what they change on Form3, Form4, Form5 and
        ' Form14, joined with commas. Booleans print as True/False and AutoSizeRowsMode prints by
        ' enum name. Form14 comes from the My.Forms default instance, not from OpenForms.
        Dim stan As Func(Of String) = Function() app.Ui(Function()
            Dim f3 As Form3 = Application.OpenForms("Form3")
            Dim g4 As DataGridView = CType(Application.OpenForms("Form4"), Form4).DatagridView1
            Dim g5 As DataGridView = CType(Application.OpenForms("Form5"), Form5).DataGridView1
            Dim f14 As Form14 = WindowsApplication1.My.MyProject.Forms.Form14
            Return String.Join(",", f7.TextBox2.Text, f7.TextBox3.Text, f7.TextBox14.Text, f7.TextBox15.Text, f7.TextBox16.Text, f7.TextBox20.Text,
                               f7.TextBox22.Text, f7.CheckBox10.Checked, f7.CheckBox11.Checked, g4.AutoSizeRowsMode, g4.Columns(2).Width = g4.Columns(2).MinimumWidth,
                               g4.Columns(5).Visible, g4.Columns(21).Visible, g4.Columns(21).HeaderText, g5.Columns(12).Visible, f14.DataGridView1.Columns(12).Visible,
                               g5.Columns(14).Visible, f14.DataGridView1.Columns(14).Visible, g5.Columns(14).HeaderText, f14.DataGridView1.Columns(14).HeaderText,
                               f14.DataGridView3.Columns(1).Visible, f14.DataGridView3.Columns(5).Visible, f14.DataGridView3.Columns(4).Visible,
                               f7.RadioButton1.Checked, f14.ToolStripLabel3.Text, f3.Label16.Text)
        End Function)
        Try
            Ustaw(True)
            app.Ui(Sub() f7.SaveSettings())
            Dim zmienione As String = stan()
            ' The order follows stan, not the settings boxes: TextBox22 (14) comes seventh, after
            ' TextBox20.
            Assert.Equal("45,150,7,Temperature,Diameter,Check,14,True,True,AllCells,True,True,True,Cost,True,True,True,True,Gauge,Gauge," &
                         "False,False,False,True,PPM target,PPM target", zmienione)
            ' What the start reads back (every value: ReadSettings below restores them all from this file).
            Assert.Subset(New HashSet(Of String)(File.ReadAllLines(Path.Combine(Ustawienia, "settings.txt"))),
                          New HashSet(Of String) From {"#RowHeight#45", "#HideFunCol#True", "#polezmiana#False", "#polePpm#True", "#TextAddExtraCp#Gauge"})
            ' Restoring the defaults without saving changes only the forms. The file still holds
            ' the changed values, so ReadSettings must bring back every item of the snapshot for
            ' the final Equal to hold.
            Ustaw(False)
            Assert.Equal("80,100,10,,,,30,False,False,None,False,False,False,,False,False,False,False,,,True,True,True,False,FPY target,FPY target [%]", stan())
            app.Ui(Sub() f7.ReadSettings())
            Assert.Equal(zmienione, stan())
        Finally
            Ustaw(False)
            ' Save the defaults too, so settings.txt does not keep the changed values for later
            ' tests or runs.
            app.Ui(Sub() f7.SaveSettings())
        End Try
    End Sub

    <Fact>
    Public Sub EntryListRowsAreSavedDeletedAndCleared()
        Dim f7 As Form7 = Karta(1)
        Dim plik As String = Path.Combine(Ustawienia, "Elements.txt")
        ' Nothing marks a file that did not exist, so Finally deletes it instead of writing it
        ' back.
        Dim przedtem As String = If(File.Exists(plik), File.ReadAllText(plik), Nothing)
        ' Snapshot of the first two cells of each row, put back in Finally.
        Dim wiersze As Object()() = app.Ui(Function() f7.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) {r.Cells(0).Value, r.Cells(1).Value}).ToArray())
        ' Renders a grid as "type name" pairs joined by commas; an empty grid gives "".
        Dim lista As Func(Of DataGridView, String) = Function(g) String.Join(",", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(1).Value))
        Try
            app.Ui(Sub()
                f7.DataGridView1.Rows.Clear()
                f7.DataGridView1.Rows.Add("Function", "Welding")
                f7.DataGridView1.Rows.Add("Machine", "Press")
                f7.Button2.PerformClick()
            End Sub)
            Assert.Equal("THE LISTS HAVE BEEN SAVED", app.Ui(Function() app.Main.Komunikat.Text))
            ' Each row is saved as its cells, each followed by ~, on its own CRLF-ended line.
            Assert.Equal("Function~Welding~" & vbCrLf & "Machine~Press~" & vbCrLf, File.ReadAllText(plik))
            ' Read back as the start reads it.
            Assert.Equal("Function Welding,Machine Press", app.Ui(Function()
                ' A fresh two-column grid without the new-row line, so only loaded rows are
                ' counted. The private loader is reached by reflection with the grid and the path.
                Dim g As New DataGridView With {.AllowUserToAddRows = False}
                g.Columns.Add("a", "a") : g.Columns.Add("b", "b")
                GetType(Main).GetMethod("Load_Historia_new", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app.Main, {g, plik})
                Return lista(g)
            End Function))
            ' Puts the current cell on row 0, so Button8 acts on the "Function Welding" row.
            app.Ui(Sub() f7.DataGridView1.CurrentCell = f7.DataGridView1.Item(0, 0))
            ' Answer runs the action, answers the message box with the given button and, as
            ' asserted here, returns its caption and text. Cancel leaves the grid unchanged.
            Assert.Equal("Row deleting|Would you like to delete selected row?", app.Answer(Sub() f7.Button8.PerformClick(), "Cancel"))
            Assert.Equal("Function Welding,Machine Press", app.Ui(Function() lista(f7.DataGridView1)))
            ' OK deletes the row and rewrites the file with the one row left.
            app.Answer(Sub() f7.Button8.PerformClick(), "OK")
            Assert.Equal("Machine~Press~" & vbCrLf, File.ReadAllText(plik))
            app.Answer(Sub() f7.Button1.PerformClick(), "OK")
            Assert.False(File.Exists(plik))
            ' After Button1 is confirmed, the file is removed and the grid is empty, so the string
            ' starts with "|".
            Assert.Equal("|THE LISTS HAVE BEEN CLEARED", app.Ui(Function() lista(f7.DataGridView1) & "|" & app.Main.Komunikat.Text))
        Finally
            app.Ui(Sub()
                f7.DataGridView1.Rows.Clear()
                For Each w In wiersze
                    f7.DataGridView1.Rows.Add(w)
                Next
            End Sub)
            If przedtem Is Nothing Then File.Delete(plik) Else File.WriteAllText(plik, przedtem)
        End Try
    End Sub

    <Fact>
    Public Sub StorageSwitchesToTheSharedFolderAndBack()
        app.NewProject()
        Dim f7 As Form7 = Karta(1)
        ' A unique temp folder holding Docs/P1/01, so the shared mode finds the project P1 shown
        ' in the tree below.
        Dim wspolny As String = Path.Combine(Path.GetTempPath(), "wspolny" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(wspolny, "Docs", "P1", "01"))
        ' True only when settings.txt has this exact line.
        Dim ustawione As Func(Of String, Boolean) = Function(l) File.ReadAllLines(Path.Combine(Ustawienia, "settings.txt")).Contains(l)
        ' Mode snapshot: local and shared check boxes, the two toolbar buttons, the first tree
        ' node and its child names joined by "/".
        Dim tryb As Func(Of String) = Function() app.Ui(Function()
            Dim m As Main = app.Main
            Return String.Join(",", f7.CheckBox3.Checked, f7.CheckBox4.Checked, m.ToolStripButton3.Checked, m.ToolStripButton4.Checked,
                               m.TreeView2.Nodes(0).Text, String.Join("/", m.TreeView2.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))
        End Function)
        Try
            ' Without a folder the shared option is refused.
            app.Ui(Sub() ProgramFixture.Raise(f7.CheckBox4, "OnClick", EventArgs.Empty))
            ' StartsWith because the local tree's children depend on the projects on the local
            ' disk.
            Assert.StartsWith("True,False,True,False,", tryb())
            ' The folder is chosen in the dialog of Button3.
            Dim wybierz As Action(Of String, String) = Sub(folder, przycisk)
                app.Ui(Sub() f7.Dirs.SelectedPath = folder)
                Dim klik As IAsyncResult = app.Main.BeginInvoke(New Action(Sub() f7.Button3.PerformClick()))
                Dim okno As Form = Nothing
                For i As Integer = 1 To 400
                    Threading.Thread.Sleep(50)
                    okno = app.Ui(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Text = "Browse For Folder"))
                    If okno IsNot Nothing Then Exit For
                Next
                app.Ui(Sub() okno.Controls.OfType(Of Button).First(Function(b) b.Text = przycisk).PerformClick())
                Assert.True(klik.AsyncWaitHandle.WaitOne(10000))
            End Sub
            wybierz(wspolny, "OK")
            Assert.Equal(wspolny, app.Ui(Function() f7.TextBox1.Text))

            app.Ui(Sub() ProgramFixture.Raise(f7.CheckBox4, "OnClick", EventArgs.Empty))
            ' Shared mode flips all four flags and shows the shared tree, rooted at "Serwer" with
            ' P1.
            Assert.Equal("False,True,False,True,Serwer,P1", tryb())
            Assert.All({"Docs", "Images", "Settings"}, Sub(d) Assert.True(Directory.Exists(Path.Combine(wspolny, d)), d))
            Dim uzytkownicy As String() = File.ReadAllLines(Path.Combine(wspolny, "Settings", "data"))
            ' data holds one pipe-separated line per user: the name comes first and the encoded
            ' password is the fourth field. The users are ADMIN and the current user in upper
            ' case.
            Assert.Equal({"ADMIN", UCase(Environment.UserName)}, uzytkownicy.Select(Function(l) l.Split("|"c)(0)))
            Assert.Equal({"admin123", "test"}, app.Ui(Function() uzytkownicy.Select(Function(l) CStr(app.Main.Decode(l.Split("|"c)(3)))).ToArray()))
            ' And, not AndAlso, so both lines are looked up.
            Assert.True(ustawione("#Server#True") And ustawione("#ServerPath#" & wspolny))
            ' Cancel keeps the folder and the shared mode.
            wybierz("", "Cancel")
            Assert.Equal(wspolny & "|False,True,False,True,Serwer,P1", app.Ui(Function() f7.TextBox1.Text) & "|" & tryb())

            ' The toolbar buttons switch modes like the check boxes; going local writes
            ' #DyskLocal#True.
            app.Ui(Sub() app.Main.ToolStripButton3.PerformClick())
            Assert.StartsWith("True,False,True,False,Local Disk", tryb())
            Assert.True(ustawione("#DyskLocal#True"))
            app.Ui(Sub() app.Main.ToolStripButton4.PerformClick())
            Assert.Equal("False,True,False,True,Serwer,P1", tryb())
            ' Switching back to shared must not append the users again: data still has two lines.
            Assert.Equal(2, File.ReadAllLines(Path.Combine(wspolny, "Settings", "data")).Length)
            app.Ui(Sub() ProgramFixture.Raise(f7.CheckBox3, "OnClick", EventArgs.Empty))
            Assert.StartsWith("True,False,True,False,Local Disk", tryb())
        Finally
            app.Ui(Sub()
                f7.TextBox1.Text = ""
                ' Clear the folder and return to local mode before the temp folder is deleted
                ' under it.
                app.Main.ZmianaOknaDyskLokalny()
            End Sub)
            Directory.Delete(wspolny, True)
        End Try
    End Sub

    <Fact>
    Public Sub PasswordChangeNeedsMatchingFieldsAndHoldsForTheNextStart()
        Dim f7 As Form7 = Karta(0)
        ' Types the new password and its repeat, then presses Button10. It returns both boxes
        ' (cleared in either case), the main message and TextBox11, which shows the current
        ' password.
        Dim zmien As Func(Of String, String, String) = Function(a, b) app.Ui(Function()
            f7.TextBox9.Text = a
            f7.TextBox10.Text = b
            f7.Button10.PerformClick()
            Return f7.TextBox9.Text & f7.TextBox10.Text & "|" & app.Main.Komunikat.Text & "|" & f7.TextBox11.Text
        End Function)
        Try
            Assert.Equal("|ENTERED PASSWORDS ARE DIFFERENT, CORRECT IT AND TRY AGAIN|test", zmien("nowe1", "nowe2"))
            Assert.Equal("|PASSWORD HAS BEEN CHANGED|nowe1", zmien("nowe1", "nowe1"))
            ' The start reads the user and the password from this file.
            Dim f() As String = File.ReadAllText(Path.Combine(Ustawienia, "data")).Split("|"c)
            Assert.Equal({UCase(Environment.UserName), "nowe1"}, {f(0), app.Ui(Function() CStr(app.Main.Decode(f(1))))})
            app.LogIn("test")
            Assert.Equal("INCORRECT PASSWORD, TRY AGAIN", app.Ui(Function() app.Main.Komunikat.Text))
            app.LogIn("nowe1")
            Assert.Equal("", app.Ui(Function() app.Main.Komunikat.Text))
            ' Button11 shows and hides the password.
            Assert.Equal({ChrW(0), "*"c}, app.Ui(Function()
                f7.Button11.PerformClick()
                Dim z As Char = f7.TextBox11.PasswordChar
                f7.Button11.PerformClick()
                Return {z, f7.TextBox11.PasswordChar}
            End Function))
        Finally
            ' Put back "test", the password the other tests log in with.
            zmien("test", "test")
            app.LogIn("test")
        End Try
    End Sub

    <Fact>
    Public Sub ActivationAcceptsTheLicenceButRefusesEveryKey()
        Dim f7 As Form7 = Karta(3)
        Dim wersja As Func(Of String) = Function() app.Ui(Function() CType(Application.OpenForms("Form2"), Form2).PelnaWersja & "|" & f7.Label28.Text & "|" & app.Main.Wersja.Text)
        Try
            Assert.Equal("False|You have got a demo version of program|Version of Program : Demo", wersja())
            ' Button16 enables the key box TextBox18 and Button13, which start disabled.
            Assert.Equal("False|False|True|True", app.Ui(Function()
                Dim przed As String = f7.TextBox18.Enabled & "|" & f7.Button13.Enabled
                f7.Button16.PerformClick()
                Return przed & "|" & f7.TextBox18.Enabled & "|" & f7.Button13.Enabled
            End Function))
            ' A key shorter than five characters is no try.
            app.Ui(Sub()
                f7.TextBox17.Text = "AB12"
                f7.Button13.PerformClick()
            End Sub)
            ' IleProb counts tries; a four-character key leaves it at 0.
            Assert.Equal(0, app.Ui(Function() f7.IleProb))
            Dim widoczny As New List(Of Boolean)
            ' Six wrong nine-character keys, each answered OK. Button13 stays visible after the
            ' fifth and is hidden after the sixth.
            Dim okna As String = app.Answer(Sub()
                For i As Integer = 1 To 6
                    f7.TextBox17.Text = "AB12345CD"
                    f7.Button13.PerformClick()
                    widoczny.Add(f7.Button13.Visible)
                Next
            End Sub, "OK", "OK", "OK", "OK", "OK", "OK")
            ' The answers come back one per LF-separated line, each as caption|text.
            Assert.Equal(Enumerable.Repeat("Program message|Activation key is incorrect!", 6), okna.Split(CChar(vbLf)))
            Assert.Equal({True, True, True, True, True, False}, widoczny)
            Assert.Equal("False|You have got a demo version of program|Version of Program : Demo", wersja())
        Finally
            ' Put the count, the key boxes, Button13 and the tab back to their starting state.
            app.Ui(Sub()
                f7.IleProb = 0
                f7.TextBox17.Text = ""
                f7.TextBox18.Enabled = False
                f7.TextBox18.PasswordChar = "*"c
                f7.TextBox18.ForeColor = Color.Gray
                f7.Button13.Enabled = False
                f7.Button13.Visible = True
                f7.TabControl1.SelectedIndex = 0
            End Sub)
        End Try
    End Sub
End Class
