Imports System.IO
Imports System.Reflection
Imports WindowsApplication1

''' <summary>Primary information, server mode: users and rights, team approval, the project lock.</summary>
<Collection("Program")>
Public Class TeamTests
    ''' <summary>
    ''' The shared fixture from the "Program" collection. Every test drives the same running program
    ''' through it, so each test has to leave the forms and the location mode as it found them.
    ''' </summary>
    Private ReadOnly app As ProgramFixture

    Public Sub New(ByVal app As ProgramFixture)
        Me.app = app
    End Sub

    ''' <summary>
    ''' Fetches the open form registered under its own type name, so F(Of Form7) returns the
    ''' instance keyed "Form7".
    ''' </summary>
    Private Function F(Of T As Form)() As T
        Return app.Form(Of T)(GetType(T).Name)
    End Function

    ''' <summary>
    ''' Reads the main window's status message on the UI thread. Most refusals and confirmations
    ''' below are checked only through this text.
    ''' </summary>
    Private Function Status() As String
        Return app.Ui(Function() app.Main.Komunikat.Text)
    End Function

    ''' <summary>
    ''' Runs the action in server mode on a temporary shared folder holding the users ADMIN (admin123),
    ''' ROOT (test, with the given rights) and JKOWAL, and the projects P1/01 and P2/01; back to local disk after.
    ''' </summary>
    Private Sub NaSerwerze(ByVal prawaRoot As String, ByVal dzialanie As Action(Of String))
        ' The previous server path and the acting login are saved first so the Finally block can
        ' put them back. A fresh GUID folder keeps one run from seeing another run's files.
        Dim f7 As Form7 = F(Of Form7)()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "team" & Guid.NewGuid().ToString("N"))
        Dim Poprzedni As String = app.Ui(Function() f7.TextBox1.Text), Login As String = app.Ui(Function() f7.Label17.Text)
        Directory.CreateDirectory(Path.Combine(Folder, "Settings"))
        ' Each project gets a single revision "01" holding six small text files, enough for the
        ' project tree to list and open it.
        For Each Projekt As String In {"P1", "P2"}
            Directory.CreateDirectory(Path.Combine(Folder, "Docs", Projekt, "01"))
            For Each Plik As String In {"FC.txt", "PFMEA.txt", "PCP.txt", "H_FC.txt", "H_FMEA.txt", "H_CP.txt"}
                File.WriteAllText(Path.Combine(Folder, "Docs", Projekt, "01", Plik), "10~")
            Next
        Next
        ' Each user line is login|first name|last name|encoded password followed by flags. ROOT's
        ' middle flags come from prawaRoot, and its last flag is always False. With
        ' "False|False|False", ROOT's line ends in four False values, which
        ' AdminLoginGivesAdminRightsForTheSession expects to find unchanged after the session
        ' grant.
        app.Ui(Sub() File.WriteAllLines(Path.Combine(Folder, "Settings", "data"), New String() {
                   "ADMIN|ADAM|NOWAK|" & app.Main.Encode("admin123") & "|True|True|True|True",
                    "ROOT|ROB|ROOT|" & app.Main.Encode("test") & "|" & prawaRoot & "|False",
                    "JKOWAL|JAN|KOWAL|" & app.Main.Encode("secret") & "|True|True|True|False"}))
        Try
            ' Starts from an empty project before the switch, so nothing opened by an earlier test
            ' is carried onto the shared folder.
            app.NewProject()
            app.Ui(Sub()
                       ' The folder path is filled in before ZmianaOknaSerwer runs, so the switch
                       ' to server mode targets the temporary folder.
                       f7.TextBox1.Text = Folder
                       app.Main.ZmianaOknaSerwer()
                   End Sub)
            dzialanie(Folder)
        Finally
            ' This always runs, even after a failed assertion: it resets the tab, the login and
            ' the path, and returns to local disk. The following NewProject releases any
            ' CheckOpen.txt lock, as OpeningOnTheSharedFolderLocks shows, before the whole tree is
            ' deleted.
            app.Ui(Sub()
                       f7.TabControl1.SelectedIndex = 0
                       f7.Label17.Text = Login
                       f7.TextBox1.Text = Poprzedni
                       app.Main.ZmianaOknaDyskLokalny()
                   End Sub)
            app.NewProject()
            Directory.Delete(Folder, True)
        End Try
    End Sub

    ''' <summary>Gets admin rights for the session with the ADMIN login (Button12) and opens the users tab.</summary>
    Private Sub ZakladkaUzytkownikow()
        ' Button12 with the ADMIN password grants admin rights. Only then does selecting index 2,
        ' the users tab, stick; UsersTabIsRefusedOnLocalDiskAndToANonAdmin shows the tab is
        ' refused without them.
        Dim f7 As Form7 = F(Of Form7)()
        app.Ui(Sub()
                   f7.TextBox12.Text = "ADMIN"
                   f7.TextBox13.Text = "admin123"
                   f7.Button12.PerformClick()
                   f7.TabControl1.SelectedIndex = 2
               End Sub)
    End Sub

    ''' <summary>Double-clicks a project revision in the tree of projects, answering what it asks.</summary>
    Private Function Otworz(ByVal projekt As String, ByVal ParamArray odpowiedzi() As String) As String
        Return app.Answer(Sub()
                              ' Nodes are looked up by key: the root, then the project, then
                              ' revision "01". The answers are handed to app.Answer for any
                              ' dialogs the open raises. The returned text is what
                              ' AProjectLockedByAnotherUserIsRefused searches for the lock
                              ' message.
                              app.Main.TreeView2.SelectedNode = app.Main.TreeView2.Nodes(0).Nodes(projekt).Nodes("01")
                              ProgramFixture.Raise(app.Main.TreeView2, "OnDoubleClick", EventArgs.Empty)
                          End Sub, odpowiedzi)
    End Function

    Private Function Wiersz(ByVal grid As DataGridView) As String()
        ' Returns the first row's cell values as strings, in column order, so a header row can be
        ' compared as one array.
        Return app.Ui(Function() grid.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).ToArray())
    End Function

    <Fact>
    Public Sub HeaderFieldsFeedTheFmeaAndControlPlanHeadersAndTheHistories()
        ' Form6 holds the header fields. Form4 receives TextBox11 and TextBox15 where Form5
        ' receives TextBox12 and TextBox13. Both take TextBox2, 14, 8, 6, 3 and 4 in the same
        ' columns, and column 6 stays blank.
        Dim f4 As Form4 = F(Of Form4)(), f5 As Form5 = F(Of Form5)(), f6 As Form6 = F(Of Form6)(), f10 As Form10 = F(Of Form10)()
        app.NewProject()
        app.Ui(Sub()
                   f6.TextBox2.Text = "03"
                   f6.TextBox3.Text = "Bracket"
                   f6.TextBox4.Text = "BR-1, BR-2"
                   f6.TextBox6.Text = "2026-02-01"
                   f6.TextBox8.Text = "X5/2026"
                   f6.TextBox10.Text = "ACME"
                   f6.TextBox11.Text = "FM-7"
                   f6.TextBox12.Text = "CP-7"
                   f6.TextBox13.Text = "Anna"
                   f6.TextBox14.Text = "2026-01-05"
                   f6.TextBox15.Text = "Jan"
                   f6.CheckBox2.Checked = True
               End Sub)
        Assert.Equal({"FM-7", "03", "Jan", "2026-01-05", "X5/2026", "2026-02-01", "", "Bracket", "BR-1, BR-2"}, Wiersz(f4.DataGridView2))
        Assert.Equal({"CP-7", "03", "Anna", "2026-01-05", "X5/2026", "2026-02-01", "", "Bracket", "BR-1, BR-2"}, Wiersz(f5.DataGridView2))
        ' TextBox3, TextBox4 and TextBox10 also reach Form10's labels. Checking CheckBox2 on Form6
        ' checks only CheckBox2 on Form5.
        Assert.Equal({"Bracket", "BR-1, BR-2", "ACME", "False", "True", "False"},
                     app.Ui(Function() {f10.Label6.Text, f10.Label8.Text, f10.Label12.Text, CStr(f5.CheckBox1.Checked), CStr(f5.CheckBox2.Checked), CStr(f5.CheckBox3.Checked)}))
        ' A new project clears the copied control plan header row.
        app.NewProject()
        Assert.Equal({"", "", "", "", "", "", "", "", ""}, Wiersz(f5.DataGridView2))
    End Sub

    <Fact>
    Public Sub ClearFieldsLinkEmptiesTheHeaderFields()
        Dim f5 As Form5 = F(Of Form5)(), f6 As Form6 = F(Of Form6)()
        app.NewProject()
        app.Ui(Sub()
                   f6.TextBox3.Text = "Bracket"
                   f6.TextBox13.Text = "Anna"
                   f6.CheckBox1.Checked = True
                   ' Clicking Label13 empties the Form6 text boxes and their copies in the control
                   ' plan header, column 7 here. It also unchecks Form5.CheckBox1, the mirror of
                   ' Form6.CheckBox1.
                   ProgramFixture.Raise(f6.Label13, "OnClick", EventArgs.Empty)
               End Sub)
        Assert.Equal({"", "", "", "False"}, app.Ui(Function() {f6.TextBox3.Text, f6.TextBox13.Text, CStr(f5.DataGridView2.Rows(0).Cells(7).Value), CStr(f5.CheckBox1.Checked)}))
    End Sub

    <Fact>
    Public Sub TheTeamApprovesAndTheProjectIsApprovedSoItCanNeitherBeSavedOverNorDeleted()
        Dim f3 As Form3 = F(Of Form3)(), f4 As Form4 = F(Of Form4)(), f5 As Form5 = F(Of Form5)(), f6 As Form6 = F(Of Form6)(), f7 As Form7 = F(Of Form7)()
        ' Approval dates in the approve and approved files use this yyyy-MM-dd form.
        Dim Dzis As String = Date.Today.ToString("yyyy-MM-dd")
        Dim Stan As Func(Of String()) = Function() app.Ui(Function() {f3.Label15.Text, f4.Label2.Text, f5.Label2.Text, f6.TextBox6.Text, CStr(f4.DataGridView2.Rows(0).Cells(5).Value)})
        ' ROOT has no rights and is the acting login, so the test must obtain admin rights before
        ' it can set up a team.
        NaSerwerze("False|False|False", Sub(folder)
            Dim Projekt As String = Path.Combine(folder, "Docs", "P1", "01")
            Otworz("P1")
            ZakladkaUzytkownikow()
            app.Ui(Sub()
                       app.Main.TreeView2.SelectedNode = app.Main.TreeView2.Nodes(0).Nodes("P1").Nodes("01")
                       ' With the P1 revision selected, ComboBox entries 0 and 1 with Button9
                       ' write the team file: one line per member, login followed by "|" and an
                       ' empty date.
                       f7.ComboBox1.SelectedIndex = 0
                       f7.ComboBox2.SelectedIndex = 1
                   End Sub)
            app.Answer(Sub() f7.Button9.PerformClick(), "OK")
            Assert.Equal({"ADMIN|", "ROOT|"}, File.ReadAllLines(Path.Combine(Projekt, "approve")))

            ' ROOT approves, and only its line gets today's date. With one of two dates missing,
            ' every status label stays NOT APPROVED and no "approved" file exists. Column 6 lists
            ' the members' full names padded with commas to four slots.
            app.Ui(Sub() ProgramFixture.Raise(f6.Label44, "OnClick", EventArgs.Empty))
            Assert.Equal({"ADMIN|", "ROOT|" & Dzis}, File.ReadAllLines(Path.Combine(Projekt, "approve")))
            Assert.Equal({"NOT APPROVED", "NOT APPROVED", "NOT APPROVED", "", ""}, Stan())
            Assert.False(File.Exists(Path.Combine(Projekt, "approved")))
            Assert.Equal("ADAM NOWAK,ROB ROOT,,", app.Ui(Function() f4.DataGridView2.Rows(0).Cells(6).Value))

            app.Ui(Sub()
                       ' Label17 holds the acting login, so changing it approves as ADMIN. Once
                       ' every line carries a date, "approved" is written with that date and all
                       ' three status labels switch.
                       f7.Label17.Text = "ADMIN"
                       ProgramFixture.Raise(f6.Label44, "OnClick", EventArgs.Empty)
                   End Sub)
            Assert.Equal({"ADMIN|" & Dzis, "ROOT|" & Dzis}, File.ReadAllLines(Path.Combine(Projekt, "approve")))
            Assert.Equal(Dzis, File.ReadAllText(Path.Combine(Projekt, "approved")))
            Assert.Equal({"APPROVED", "APPROVED", "APPROVED", Dzis, Dzis}, Stan())

            ' An approved project can no longer be saved over.
            app.Ui(Sub() app.Main.ToolStripButton1.PerformClick())
            Assert.Equal("SAVING PROJECT WHICH WAS APPROVED BY THE TEAM IS NOT ALLOWED", Status())
            app.NewProject()
            app.Ui(Sub()
                       app.Main.TreeView2.SelectedNode = app.Main.TreeView2.Nodes(0).Nodes("P1").Nodes("01")
                       ' The context menu's Opening event is raised before the Delete item is
                       ' clicked, as a right-click would do. The refusal leaves the project folder
                       ' in place.
                       ProgramFixture.Raise(app.Main.ContextMenuStrip1, "OnOpening", New System.ComponentModel.CancelEventArgs())
                       app.Main.ProjectDelete.PerformClick()
                   End Sub)
            Assert.Equal("YOU CAN NOT DELETE THE PROJECT WHICH WAS APPROVED BY A TEAM", Status())
            Assert.True(Directory.Exists(Projekt))
        End Sub)
    End Sub

    <Fact>
    Public Sub SomeoneNotOnTheTeamIsRefusedApproval()
        Dim f4 As Form4 = F(Of Form4)(), f6 As Form6 = F(Of Form6)()
        NaSerwerze("False|False|False", Sub(folder)
            Dim Plik As String = Path.Combine(folder, "Docs", "P1", "01", "approve")
            ' The team is written directly without ROOT, so ROOT's click is refused and the file
            ' is left untouched.
            File.WriteAllLines(Plik, {"ADMIN|", "JKOWAL|"})
            Otworz("P1")
            app.Ui(Sub() ProgramFixture.Raise(f6.Label44, "OnClick", EventArgs.Empty))
            Assert.Equal("YOU ARE NOT A MEMBER OF THE APPROVAL TEAM OF THIS PROJECT", Status())
            Assert.Equal({"ADMIN|", "JKOWAL|"}, File.ReadAllLines(Plik))
            ' Another user has made ROOT the whole team since: the approval shows that team alone.
            File.WriteAllLines(Plik, {"ROOT|"})
            ' With ROOT as the whole team, column 6 shows just that one name padded to four slots.
            app.Ui(Sub() ProgramFixture.Raise(f6.Label44, "OnClick", EventArgs.Empty))
            Assert.Equal("ROB ROOT,,,", app.Ui(Function() f4.DataGridView2.Rows(0).Cells(6).Value))
        End Sub)
    End Sub

    <Fact>
    Public Sub UsersTabIsRefusedOnLocalDiskAndToANonAdmin()
        Dim f7 As Form7 = F(Of Form7)()
        ' Tries to select the users tab and reports the resulting index, the page's visibility and
        ' the status text. A refusal leaves index 0 with the page hidden.
        Dim Zakladka As Func(Of String) = Function() app.Ui(Function()
                                                                f7.TabControl1.SelectedIndex = 2
                                                                Return f7.TabControl1.SelectedIndex & " " & f7.TabPage3.Visible & " " & app.Main.Komunikat.Text
                                                            End Function)
        Assert.Equal("0 False PAGE USERS IS NOT ACTIVE WHEN YOU ARE MANAGING DOCUMENTS FROM LOCAL DISC LEVEL", Zakladka())
        NaSerwerze("False|False|False", Sub(folder) Assert.Equal("0 False YOU DO NOT HAVE AN ACCESS TO THIS PAGE", Zakladka()))
    End Sub

    <Fact>
    Public Sub AdminLoginGivesAdminRightsForTheSession()
        Dim f7 As Form7 = F(Of Form7)()
        ' A wrong password leaves the admin flag in column 7 of ROOT's row False. The correct
        ' login sets it True in the grid only, and the shared file keeps ROOT's False flags.
        NaSerwerze("False|False|False", Sub(folder)
            app.Ui(Sub()
                       f7.TextBox12.Text = "ADMIN"
                       f7.TextBox13.Text = "wrong"
                       f7.Button12.PerformClick()
                   End Sub)
            Assert.Equal("False", app.Ui(Function() f7.DataGridView2.Rows(1).Cells(7).Value))
            ZakladkaUzytkownikow()
            Assert.Equal("THE ADMIN RIGHTS HAS BEEN ASSIGNED FOR ONE SESION", Status())
            Assert.Equal({"True", "2"}, app.Ui(Function() {CStr(f7.DataGridView2.Rows(1).Cells(7).Value), CStr(f7.TabControl1.SelectedIndex)}))
            Assert.Contains("ROOT|ROB|ROOT|" & app.Ui(Function() app.Main.Encode("test")) & "|False|False|False|False", File.ReadAllLines(Path.Combine(folder, "Settings", "data")))
        End Sub)
    End Sub

    <Fact>
    Public Sub EditingAUserSavesTheSharedUserList()
        Dim f7 As Form7 = F(Of Form7)()
        NaSerwerze("False|False|False", Sub(folder)
            ZakladkaUzytkownikow()
            ' Button6 with no row selected only asks for one. With the third user's row selected,
            ' the first name is saved uppercased. Unchecking CheckBox7 clears the second flag in
            ' the shared file.
            app.Ui(Sub() f7.Button6.PerformClick())
            Assert.Equal("SELECT ROW FOR EDITING", Status())
            app.Ui(Sub()
                       f7.DataGridView2.CurrentCell = f7.DataGridView2.Rows(2).Cells(0)
                       f7.TextBox5.Text = "Janusz"
                       f7.CheckBox7.Checked = False
                       f7.Button6.PerformClick()
                   End Sub)
            Assert.Equal("CHANGES HAVE BEEN SAVED", Status())
            Assert.Contains("JKOWAL|JANUSZ|KOWAL|" & app.Ui(Function() app.Main.Encode("secret")) & "|True|False|True|False", File.ReadAllLines(Path.Combine(folder, "Settings", "data")))
        End Sub)
    End Sub

    <Fact>
    Public Sub PasswordIsResetToTestButNotForAdmin()
        Dim f7 As Form7 = F(Of Form7)()
        NaSerwerze("False|False|False", Sub(folder)
            ZakladkaUzytkownikow()
            app.Ui(Sub()
                       ' Button17 refuses the admin row, row 0. For the third user it shows "test"
                       ' in column 3 and stores the encoded "test" in the file. Column 3 holds
                       ' readable passwords, since the admin's still shows admin123.
                       f7.DataGridView2.CurrentCell = f7.DataGridView2.Rows(0).Cells(0)
                       f7.Button17.PerformClick()
                   End Sub)
            Assert.Equal("YOU CAN NOT RESET ADMIN PASSWORD", Status())
            app.Ui(Sub()
                       f7.DataGridView2.CurrentCell = f7.DataGridView2.Rows(2).Cells(0)
                       f7.Button17.PerformClick()
                   End Sub)
            Assert.Equal({"admin123", "test"}, app.Ui(Function() {CStr(f7.DataGridView2.Rows(0).Cells(3).Value), CStr(f7.DataGridView2.Rows(2).Cells(3).Value)}))
            Assert.Contains("JKOWAL|JAN|KOWAL|" & app.Ui(Function() app.Main.Encode("test")) & "|True|True|True|False", File.ReadAllLines(Path.Combine(folder, "Settings", "data")))
        End Sub)
    End Sub

    <Fact>
    Public Sub ProjectsInUseShowWhoHoldsThem()
        Dim f7 As Form7 = F(Of Form7)()
        NaSerwerze("False|False|False", Sub(folder)
            ' The lock file's text ends with "**" and the holder's login. Button14 lists each
            ' project followed by its revision, marked either Not using or Using by: with that
            ' login.
            File.WriteAllText(Path.Combine(folder, "Docs", "P2", "01", "CheckOpen.txt"), "P2 2026-01-01 10-00-00**JKOWAL")
            ZakladkaUzytkownikow()
            app.Ui(Sub() f7.Button14.PerformClick())
            Assert.Equal({"P1", "01..Not using", "P2", "01..Using by: JKOWAL"}, app.Ui(Function() f7.ListBox1.Items.Cast(Of String).ToArray()))
        End Sub)
    End Sub

    <Fact>
    Public Sub RightsMakeTheOtherDocumentsReadOnly()
        Dim f3 As Form3 = F(Of Form3)(), f4 As Form4 = F(Of Form4)(), f5 As Form5 = F(Of Form5)()
        ' Collects whether each document can be edited: Form3's toolbar, button and grid, and the
        ' toolbars and main grids of Form4 and Form5.
        Dim Edycja As Func(Of Boolean()) = Function() app.Ui(Function() {f3.ToolStrip1.Visible, f3.Button1.Enabled, Not f3.DataGridView2.ReadOnly,
                                                                          f4.ToolStrip1.Enabled, Not f4.DatagridView1.ReadOnly, f5.ToolStrip1.Enabled, Not f5.DataGridView1.ReadOnly})
        ' With ROOT's flags "False|True|False", only Form4 stays editable on the server. Back on
        ' local disk, all three documents are editable again.
        NaSerwerze("False|True|False", Sub(folder) Assert.Equal({False, False, False, True, True, False, False}, Edycja()))
        Assert.Equal({True, True, True, True, True, True, True}, Edycja())
    End Sub

    <Fact>
    Public Sub OpeningOnTheSharedFolderLocksTheProjectUntilAnotherIsOpenedOrTheProgramCloses()
        NaSerwerze("False|False|False", Sub(folder)
            ' Builds the path of a project's lock file.
            Dim Blokada As Func(Of String, String) = Function(p) Path.Combine(folder, "Docs", p, "01", "CheckOpen.txt")
            Otworz("P1")
            ' Opening writes a lock ending in "**ROOT", the acting login.
            Assert.EndsWith("**ROOT", File.ReadAllText(Blokada("P1")))
            ' Opening a second project asks a question, answered OK, and moves the lock from P1 to
            ' P2. A new project, or closing the main window after confirming, removes the current
            ' lock.
            Otworz("P2", "OK")
            Assert.False(File.Exists(Blokada("P1")))
            Assert.True(File.Exists(Blokada("P2")))
            app.NewProject()
            Assert.False(File.Exists(Blokada("P2")))
            Otworz("P1")
            app.Answer(Sub() ProgramFixture.Raise(app.Main, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False)), "OK")
            Assert.False(File.Exists(Blokada("P1")))
        End Sub)
    End Sub

    <Fact>
    Public Sub AProjectLockedByAnotherUserIsRefused()
        Dim f6 As Form6 = F(Of Form6)()
        NaSerwerze("False|False|False", Sub(folder)
            Dim Blokada As String = Path.Combine(folder, "Docs", "P1", "01", "CheckOpen.txt")
            ' A lock held by another login makes the open fail. The dialog quotes the lock text,
            ' Form6 stays empty, and the foreign lock is left as it was.
            File.WriteAllText(Blokada, "P1 2026-01-01 10-00-00**JKOWAL")
            Assert.Contains("This Project is currently using by user : P1 2026-01-01 10-00-00**JKOWAL", Otworz("P1", "OK"))
            Assert.Equal("", app.Ui(Function() f6.TextBox1.Text))
            Assert.EndsWith("**JKOWAL", File.ReadAllText(Blokada))
        End Sub)
    End Sub
End Class
