Imports System.IO
Imports System.Threading
Imports WindowsApplication1

''' <summary>Reports (Form11), matrices (Form13) and the main window's remaining jobs.</summary>
<Collection("Program")>
Public Class ReportTests
    ''' <summary>
    ''' The shared running program; every test here resets the state it relies on.
    ''' </summary>
    Private ReadOnly app As ProgramFixture

    Public Sub New(ByVal app As ProgramFixture)
        Me.app = app
    End Sub

    ''' <summary>A new project, operations 10, 20, 30 rated S/O/D 234, 555, 345 (RPN 24, 125, 60), actions in the rows given.</summary>
    Private Sub ThreeRatedRows(ByVal ParamArray actions() As Integer)
        ' Each call starts a new project, so the rows are always 0, 1 and 2 for operations 10, 20
        ' and 30.
        app.NewProject()
        app.AddOperation("10", "Cut")
        app.AddOperation("20", "Weld")
        app.AddOperation("30", "Paint")
        Dim sod As String() = {"234", "555", "345"}
        ' Nine cells: column 6 + 3 * (r Mod 3) gives 6, 9, 12 for S, O, D, row r \ 3, and digit r
        ' Mod 3 of that row's string; e.g. r = 4 writes '5' into column 9 of row 1. The Char
        ' becomes a String on the call.
        For r As Integer = 0 To 8
            SetFmea(6 + 3 * (r Mod 3), r \ 3, sod(r \ 3)(r Mod 3))
        Next
        ' Column 14 holds the recommended action, which decides what the list of actions shows.
        For Each r As Integer In actions
            SetFmea(14, r, "Action " & r)
        Next
    End Sub

    ''' <summary>
    ''' The form is fetched in one UI call and the cell set in another; the program's own reaction
    ''' to the value runs inside the second call.
    ''' </summary>
    Private Sub SetFmea(ByVal column As Integer, ByVal row As Integer, ByVal value As String)
        Dim f4 As Form4 = app.Form(Of Form4)("Form4")
        app.Ui(Sub() f4.DatagridView1.Item(column, row).Value = value)
    End Sub

    ''' <summary>A new project P7, operations 10, 20... added through the flow diagram's fields, each filled further by its setup.</summary>
    Private Sub Operations(ByVal ParamArray setups() As Action(Of Form3))
        app.NewProject()
        Dim f3 As Form3 = app.Form(Of Form3)("Form3")
        Dim f6 As Form6 = app.Form(Of Form6)("Form6")
        ' All operations are added in a single UI call; TextBox1 gets (i + 1) * 10 converted to
        ' text, so names read "Op 10", "Op 20"…
        app.Ui(Sub()
                   For i As Integer = 0 To setups.Length - 1
                       f3.Czysc()
                       f3.TextBox1.Text = (i + 1) * 10
                       f3.TextBox2.Text = "Op " & f3.TextBox1.Text
                       f3.ComboBox1.Text = "Process"
                       ' Each setup fills extra fields after Czysc and before the add button, so
                       ' its values go in with the operation.
                       setups(i)(f3)
                       f3.Button1.PerformClick()
                   Next
                   ' The number "P7" set after adding is what the matrix captions show as "TSC P7"
                   ' and "FC P7".
                   f6.TextBox1.Text = "P7"
               End Sub)
    End Sub

    ''' <summary>Rows of a grid, the given cells of each (-1: the row's Tag) joined by "|".</summary>
    Private Function Rows(ByVal grid As DataGridView, ByVal ParamArray cells() As Integer) As String()
        ' A negative index reads the row's Tag instead of a cell; values are joined through
        ' ToString, so Rows(g, 0, 3, -1) on the second TOP RPN row gives "30|3|2".
        Return app.Ui(Function() grid.Rows.Cast(Of DataGridViewRow)().Select(
                          Function(r) String.Join("|", cells.Select(Function(c) If(c < 0, r.Tag, r.Cells(c).Value)))).ToArray())
    End Function

    Private Function InFront(ByVal name As String) As Boolean
        ' MdiChildren(0).Parent is the MDI client area; child index 0 in its Controls is the
        ' topmost form. At least one MDI child must be open.
        Return app.Ui(Function() app.Main.MdiChildren(0).Parent.Controls.GetChildIndex(Application.OpenForms(name)) = 0)
    End Function

    ''' <summary>The status message and its colour.</summary>
    Private Function Said() As String
        ' BackColor.Name gives colour names like "IndianRed"; an empty text with "RoyalBlue" is
        ' the cleared state the timer test waits for.
        Return app.Ui(Function() app.Main.Komunikat.Text & "|" & app.Main.Komunikat.BackColor.Name)
    End Function

    Private Sub Click(ByVal b As ToolStripItem)
        app.Ui(Sub() b.PerformClick())
    End Sub

    ''' <summary>Form11 in front: rows (operation|S|RPN|status|Form4 row), title, axis, bars; the first RPN red (125, over 100), the second not.</summary>
    Private Sub ReportAndChart(ByVal title As String, ByVal axis As String, ByVal rows As String(), ByVal bars As Double())
        ' Columns 0, 3, 6, 14 and the Tag give operation, S, RPN, status and the source Form4 row;
        ' only the first row's RPN cell may be red.
        Dim f11 As Form11 = app.Form(Of Form11)("Form11")
        Assert.True(InFront("Form11"))
        Assert.Equal(rows, Me.Rows(f11.DataGridView1, 0, 3, 6, 14, -1))
        Assert.Equal({title, axis}, app.Ui(Function() {f11.Label1.Text, f11.Chart1.ChartAreas(0).AxisY.Title}))
        Assert.Equal(bars, app.Ui(Function() f11.Chart1.Series(0).Points.Select(Function(p) p.YValue).ToArray()))
        Assert.Equal({Color.Red, Color.Empty}, app.Ui(Function() {f11.DataGridView1.Item(6, 0).Style.BackColor, f11.DataGridView1.Item(6, 1).Style.BackColor}))
    End Sub

    <Fact>
    Public Sub TopRpnListsTheFmeaRowsByRpnWithItsChart()
        ' RPN is S × O × D: 2·3·4 = 24, 5·5·5 = 125, 3·4·5 = 60. Sorted descending gives
        ' operations 20, 30, 10 with Form4 rows 1, 2, 0; the status is empty because no row has an
        ' action.
        ThreeRatedRows()
        Click(app.Main.ToolStripButton10)
        ReportAndChart("TOP RPN (Rows Number : 3)", "RPN", {"20|5|125||1", "30|3|60||2", "10|2|24||0"}, {125, 60, 24})
    End Sub

    <Fact>
    Public Sub TopSeverityListsTheFmeaRowsBySeverityWithItsChart()
        ThreeRatedRows()
        ' Severity of operation 10 rises from 2 to 4, so its RPN becomes 4·3·4 = 48; sorted by
        ' severity 5, 4, 3, it now sits between 20 and 30, and the bars show severities.
        SetFmea(6, 0, "4")
        Click(app.Main.ToolStripButton14)
        ReportAndChart("TOP Severity (Rows Number : 3)", "Severity", {"20|5|125||1", "10|4|48||0", "30|3|60||2"}, {5, 4, 3})
    End Sub

    <Fact>
    Public Sub ListOfActionsShowsTheRowsWithARecommendedActionByRpn()
        ' Actions only in rows 1 and 2, so operation 10 drops out and both listed rows show
        ' "Open".
        ThreeRatedRows(1, 2)
        Click(app.Main.ToolStripButton13)
        ReportAndChart("List of Actions which reduce RPN (Rows Number = 2)", "RPN", {"20|5|125|Open|1", "30|3|60|Open|2"}, {125, 60})
    End Sub

    <Fact>
    Public Sub DoubleClickOnAReportRowShowsThatRowInTheFmea()
        ThreeRatedRows()
        Click(app.Main.ToolStripButton10)
        Dim report As DataGridView = app.Form(Of Form11)("Form11").DataGridView1
        ' Column 1, row 1 is the second report row (operation 30, Tag 2); the protected handler is
        ' reached by reflection because no real mouse is used.
        app.Ui(Sub() GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(report, {New DataGridViewCellEventArgs(1, 1)}))
        Assert.True(InFront("Form4"))
        Dim g As DataGridView = app.Form(Of Form4)("Form4").DatagridView1
        ' The report row leads back to Form4 row 2, which is selected and scrolled to the top.
        Assert.Equal({2}, app.Ui(Function() g.SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) r.Index).ToArray()))
        Assert.Equal("30", app.Ui(Function() g.Item(0, g.FirstDisplayedScrollingRowIndex).Value))
    End Sub

    <Fact>
    Public Sub ReportsOfAnEmptyFmeaOnlyGiveTheStatusMessage()
        app.NewProject()
        Dim f11 As Form11 = app.Form(Of Form11)("Form11")
        ' A marker text; it surviving every click shows the empty FMEA left the report untouched.
        app.Ui(Sub() f11.Label1.Text = "earlier")
        For Each b As ToolStripItem In {app.Main.ToolStripButton10, app.Main.ToolStripButton14, app.Main.ToolStripButton13}
            ' Cleared before each click, so each assertion sees the message that button wrote.
            app.Ui(Sub() app.Main.Komunikat.Text = "")
            Click(b)
            Assert.Equal("FMEA DOCUMENT HAS NOT GOT ANY RECORD|IndianRed", Said())
        Next
        Assert.Equal("earlier", app.Ui(Function() f11.Label1.Text))
    End Sub

    <Fact>
    Public Sub SpecialCharacteristicsMatrixListsEveryFlaggedCharacteristic()
        ' Operation 10 gets two flagged characteristics; operation 20's has its flag False and
        ' must not appear.
        Operations(Sub(f3)
                       f3.DataGridView2.Rows(0).SetValues("Diameter", True, "SC1", "CC")
                       f3.DataGridView2.Rows(2).SetValues("Length", True, "SC2", "SC")
                   End Sub,
                   Sub(f3) f3.DataGridView2.Rows(0).SetValues("Width", False, "SC3", "SC"))
        Click(app.Main.ToolStripButton11)
        Dim f13 As Form13 = app.Form(Of Form13)("Form13")
        Assert.True(InFront("Form13"))
        Assert.Equal({"10|Op 10|Process|Diameter|SC1|CC", "10|Op 10|Process|Length|SC2|SC"}, Rows(f13.DataGridView1, 0, 1, 2, 3, 4, 5))
        Assert.Equal({"Special Characteristics Matrix", "TSC P7", "Special Characteristic Name"}, app.Ui(Function() {f13.Label1.Text, f13.TextBox1.Text, f13.DataGridView1.Columns(3).HeaderText}))
    End Sub

    <Fact>
    Public Sub ProcessFlowMatrixMarksACycleTimeOverItsTargetRed()
        ' Builds one setup per operation: TextBox5 for who, TextBox6 for the cycle time, and a
        ' target of 40 in TextBox8.
        Dim op As Func(Of String, String, Action(Of Form3)) =
            Function(who, time) Sub(f3)
                                    f3.TextBox5.Text = who
                                    f3.TextBox6.Text = time
                                    f3.TextBox8.Text = "40"
                                End Sub
        Operations(op("Anna", "50"), op("Jan", "30"))
        Click(app.Main.ToolStripButton9)
        Dim f13 As Form13 = app.Form(Of Form13)("Form13")
        Assert.True(InFront("Form13"))
        Assert.Equal({"10|Op 10|Process|Anna|50|40", "20|Op 20|Process|Jan|30|40"}, Rows(f13.DataGridView1, 0, 1, 2, 3, 4, 5))
        ' 50 is over the target of 40, so operation 10's columns 1 and 4 turn red; 30 stays
        ' uncoloured.
        Assert.Equal({Color.Red, Color.Red, Color.Empty}, app.Ui(Function() {f13.DataGridView1.Item(1, 0).Style.ForeColor, f13.DataGridView1.Item(4, 0).Style.ForeColor, f13.DataGridView1.Item(4, 1).Style.ForeColor}))
        Assert.Equal({"Process Flow Matrix - Process Responsibility / Operation Time", "FC P7"}, app.Ui(Function() {f13.Label1.Text, f13.TextBox1.Text}))
    End Sub

    <Fact>
    Public Sub ExplorerButtonHidesAndShowsTheExplorer()
        ' The button toggles the explorer panel between a width of 1 and 170; the second click
        ' must restore it.
        Click(app.Main.ToolStripButton8)
        Assert.Equal(1, app.Ui(Function() app.Main.SplitContainer1.Width))
        Click(app.Main.ToolStripButton8)
        Assert.Equal(170, app.Ui(Function() app.Main.SplitContainer1.Width))
    End Sub

    <Fact>
    Public Sub StatusMessageClearsOnTheEighthTickOfTimer1()
        app.NewProject()
        app.Ui(Sub() app.Main.Komunikat.Text = "")
        Click(app.Main.ToolStripButton10)
        ' The test thread sleeps while the UI loop keeps running Timer1; after 6 s the message
        ' must still be there.
        Thread.Sleep(6000)
        Assert.Equal("FMEA DOCUMENT HAS NOT GOT ANY RECORD|IndianRed", Said())
        Dim until As Date = Date.UtcNow.AddSeconds(6)
        ' Polls up to 6 s more, so the message must clear between 6 and about 12 s after the
        ' click, leaving the timer stopped.
        Do While Said() <> "|RoyalBlue" AndAlso Date.UtcNow < until
            Thread.Sleep(200)
        Loop
        Assert.Equal("|RoyalBlue|False", Said() & "|" & app.Ui(Function() app.Main.Timer1.Enabled))
    End Sub

    Private Shared ReadOnly Docs As String = Path.Combine(ProgramFixture.Root, "Docs")

    ''' <summary>Folders Docs\group\revision ("T10/01"), files in them ("T10/02/approved"), the "Open Project" tree refreshed.</summary>
    Private Sub Folders(ByVal projects As String(), ByVal ParamArray files() As String)
        ' CreateDirectory also creates the group folder, so "T10/01" makes both T10 and T10\01.
        For Each p As String In projects
            Directory.CreateDirectory(Path.Combine(Docs, p))
        Next
        For Each f As String In files
            File.WriteAllText(Path.Combine(Docs, f), "2024-01-01")
        Next
        ' Rebuilds the "Open Project" tree from disk, so nodes for the new folders exist before
        ' Node or Menu look them up.
        app.Ui(Sub() app.Main.ZmianaOknaDyskLokalny())
    End Sub

    ''' <summary>Removes the groups, refreshes the tree (saving the settings); no project stays loaded.</summary>
    Private Sub Cleanup(ByVal ParamArray groups() As String)
        ' Only existing groups are deleted, so cleanup after a failed test does not throw on a
        ' missing folder.
        For Each g As String In groups.Where(Function(x) Directory.Exists(Path.Combine(Docs, x)))
            Directory.Delete(Path.Combine(Docs, g), True)
        Next
        Dim f6 As Form6 = app.Form(Of Form6)("Form6")
        app.Ui(Sub()
                   ' Clearing the number, revision and lock folder leaves no project loaded for
                   ' the next test's deletion checks.
                   f6.TextBox1.Text = ""
                   f6.TextBox2.Text = ""
                   f6.Label31.Text = ""
                   app.Main.ZmianaOknaDyskLokalny()
               End Sub)
    End Sub

    ''' <summary>The "Open Project" tree node of "T10" or "T10/01".</summary>
    Private Function Node(ByVal p As String) As TreeNode
        ' Walks the path from the tree's root, e.g. "T10/01" becomes
        ' root.Nodes("T10").Nodes("01"); a missing key yields Nothing, so the next step throws.
        Return app.Ui(Function() p.Split("/"c).Aggregate(app.Main.TreeView2.Nodes(0), Function(n, k) n.Nodes(k)))
    End Function

    ''' <summary>Selects a node, opens the tree's context menu and clicks an item, answering its message boxes.</summary>
    Private Function Menu(ByVal p As String, ByVal item As ToolStripMenuItem, ByVal ParamArray answers() As String) As String
        Dim n As TreeNode = Node(p)
        app.Ui(Sub()
                   app.Main.TreeView2.SelectedNode = n
                   ' The menu is shown on the tree first, so the item is clicked as it would be
                   ' from a real right-click.
                   app.Main.ContextMenuStrip1.Show(app.Main.TreeView2, New Point(20, 20))
               End Sub)
        Try
            ' The click runs through Answer, asynchronously on the UI thread, so its message boxes
            ' can be answered; with no answers it only waits for the click to finish.
            Return app.Answer(Sub() item.PerformClick(), answers)
        Finally
            app.Ui(Sub() app.Main.ContextMenuStrip1.Close())
        End Try
    End Function

    Private Function Exist(ByVal ParamArray paths() As String) As Boolean()
        Return paths.Select(Function(p) Directory.Exists(Path.Combine(Docs, p))).ToArray()
    End Function

    <Fact>
    Public Sub DeletingAProjectOrAGroupAsksThenRemovesItsFolder()
        ' Try/Finally removes the groups even on failure, as the folders sit in the shared
        ' program's Docs.
        Try
            Folders({"T10/01", "T10/02", "T11/01"})
            ' Cancel must leave the revision folder in place.
            Assert.Contains("Are you sure to remove selected Project ?", Menu("T10/02", app.Main.ProjectDelete, "Cancel"))
            Assert.Equal({True}, Exist("T10/02"))
            Menu("T10/02", app.Main.ProjectDelete, "OK")
            Dim t10 As TreeNode = Node("T10")
            ' After deleting 02, the T10 group node keeps only revision 01.
            Assert.Equal({"PROJECT HAS BEEN DELETED !|Green", "01"}, {Said(), app.Ui(Function() String.Join(",", t10.Nodes.Cast(Of TreeNode).Select(Function(x) x.Text)))})
            Menu("T11", app.Main.GroupDelete, "OK")
            Assert.Equal({"GROUP OF PROJECTS WAS DELETED !|Green", "False"}, {Said(), app.Ui(Function() app.Main.TreeView2.Nodes(0).Nodes.ContainsKey("T11").ToString)})
            Assert.Equal({False, True, False}, Exist("T10/02", "T10/01", "T11"))
        Finally
            Cleanup("T10", "T11")
        End Try
    End Sub

    <Fact>
    Public Sub DeletingIsRefusedForTheLoadedProjectOrAnApprovedOne()
        Try
            ' T10/02 and T11/02 are marked approved; T10/01 is about to be set as the loaded
            ' project.
            Folders({"T10/01", "T10/02", "T11/01", "T11/02"}, "T10/02/approved", "T11/02/approved")
            Dim f6 As Form6 = app.Form(Of Form6)("Form6")
            app.Ui(Sub()
                       f6.TextBox1.Text = "T10"
                       f6.TextBox2.Text = "01"
                   End Sub)
            Dim loaded As String = "YOU CAN NOT REMOVE CURRENTLY LOADED PROJECT|IndianRed"
            ' Each case pairs a node with its refusal: deleting the loaded revision or its group,
            ' an approved revision, or a group holding one.
            For Each r As String() In {({"T10/01", loaded}), ({"T10", loaded}),
                    ({"T10/02", "YOU CAN NOT DELETE THE PROJECT WHICH WAS APPROVED BY A TEAM|IndianRed"}),
                    ({"T11", "WITHIN SELECTED GROUP THERE IS THE PROJECT WHICH WAS APPROVED BY A TEAM. YOU CAN NOT DELETE SUCH PROJECT|IndianRed"})}
                ' No answers are given, so a confirmation box would keep the click from ending and
                ' Answer would time out; the refusal must come before any question.
                Menu(r(0), If(r(0).Contains("/"), app.Main.ProjectDelete, app.Main.GroupDelete))
                Assert.Equal(r(1), Said())
            Next
            ' All four folders survive the refused deletions.
            Assert.Equal({True, True, True, True}, Exist("T10/01", "T10/02", "T11/01", "T11/02"))
        Finally
            Cleanup("T10", "T11")
        End Try
    End Sub

    ''' <summary>What the browser and file-manager stand-ins were asked to open during the action.</summary>
    Private Function Opened(ByVal action As Action, ByVal lines As Integer) As String()
        ' A fresh log file per call; the variable is set on the test process, where started
        ' helpers inherit it.
        Dim log As String = Path.Combine(Path.GetTempPath(), "standin-" & Guid.NewGuid.ToString & ".txt")
        Environment.SetEnvironmentVariable("STANDIN_LOG", log)
        Try
            action()
            Dim until As Date = Date.UtcNow.AddSeconds(10)
            ' AndAlso binds tighter than OrElse: the loop ends when the log holds enough lines or
            ' 10 s have passed; ReadAllLines runs only once the file exists.
            Do Until File.Exists(log) AndAlso File.ReadAllLines(log).Length >= lines OrElse Date.UtcNow > until
                Thread.Sleep(100)
            Loop
            ' An empty array when nothing was launched, so the caller's assertion reports what was
            ' missing.
            Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
        Finally
            Environment.SetEnvironmentVariable("STANDIN_LOG", Nothing)
            File.Delete(log)
        End Try
    End Function

    <Fact>
    Public Sub ShowPathAndOpenFolderGiveTheProjectFolder()
        Try
            Folders({"T10/01"})
            ' The node's Tag holds the project folder path that both menu items use.
            Dim tag As String = Node("T10/01").Tag
            Menu("T10/01", app.Main.ShowPath)
            ' The status text is upper case, so the expected start is passed through UCase too.
            Assert.StartsWith(UCase("Path to the Project : " & tag & "|"), Said())
            Assert.Equal({"explorer.exe: " & tag}, Opened(Sub() Menu("T10/01", app.Main.OpenPath), 1))
        Finally
            Cleanup("T10")
        End Try
    End Sub

    <Fact>
    Public Sub HelpManualAndWebSiteOpenInTheBrowser()
        ' Both launches are recorded in one log; they are sorted before comparing because their
        ' order of arrival is not fixed.
        Dim seen As String() = Opened(Sub()
                                          Click(app.Main.InstrukcjaProgramuQdocToolStripMenuItem)
                                          Click(app.Main.ToolStripButton5)
                                      End Sub, 2)
        Assert.Equal({"browser: http://www.manual-host.example/manual_eng.pdf", "browser: http://www.product-site.example/engindex.html"}, seen.OrderBy(Function(x) x).ToArray())
    End Sub

    ''' <summary>Folder T10/01 with a lock file, held as the open project's folder (Form6.Label31).</summary>
    Private Function Locked() As String
        ' CheckOpen.txt in the folder acts as the open project's lock; Label31 ties the loaded
        ' project to that folder.
        Folders({"T10/01"}, "T10/01/CheckOpen.txt")
        Dim f6 As Form6 = app.Form(Of Form6)("Form6")
        app.Ui(Sub() f6.Label31.Text = Path.Combine(Docs, "T10/01"))
        Return Path.Combine(Docs, "T10/01/CheckOpen.txt")
    End Function

    <Fact>
    Public Sub NewProjectAsksThenEmptiesTheDocumentsAndReleasesTheLock()
        Dim f6 As Form6 = app.Form(Of Form6)("Form6")
        Dim grids As DataGridView() = {app.Form(Of Form3)("Form3").DataGridView1, app.Form(Of Form4)("Form4").DatagridView1, app.Form(Of Form5)("Form5").DataGridView1}
        Dim counts As Func(Of Integer()) = Function() app.Ui(Function() grids.Select(Function(g) g.Rows.Count).ToArray())
        Try
            app.NewProject()
            app.AddOperation("10", "Cut")
            Dim lock As String = Locked()
            ' Cancel must keep the project, so the diagram still has its operation.
            Assert.Contains("Would you like to create new Project ?", app.Answer(Sub() app.Main.ToolStripButton7.PerformClick(), "Cancel"))
            Assert.NotEqual(0, counts()(0))
            app.NewProject()
            Assert.Equal({0, 0, 0}, counts())
            ' After OK, the explorer root is back to "New Project" with 7 children and the lock
            ' folder cleared.
            Assert.Equal("New Project|7|", app.Ui(Function() app.Main.TreeView1.Nodes(0).Text & "|" & app.Main.TreeView1.Nodes(0).Nodes.Count & "|" & f6.Label31.Text))
            Assert.False(File.Exists(lock))
        Finally
            Cleanup("T10")
        End Try
    End Sub

    <Fact>
    Public Sub LeavingAsksFirstThenRemovesTheLockAndSavesTheSettings()
        Dim f7 As Form7 = app.Form(Of Form7)("Form7")
        ' The settings are read straight from disk, to check what closing wrote.
        Dim settings As Func(Of String) = Function() File.ReadAllText(Path.Combine(ProgramFixture.Root, "Settings/settings.txt"))
        ' Run after the program's own FormClosing handler, this one keeps the shared program open.
        Dim stay As FormClosingEventHandler = Sub(s, e) e.Cancel = True
        Try
            Dim lock As String = Locked()
            ' TextBox14's value is expected in the saved settings as "#TopRpn#7".
            app.Ui(Sub() f7.TextBox14.Text = "7")
            ' Cancel at the quit question must keep the lock file.
            Assert.Contains("|Do you really want to quit", app.Answer(Sub() app.Main.Close(), "Cancel"))
            Assert.True(File.Exists(lock))
            app.Ui(Sub() AddHandler app.Main.FormClosing, stay)
            app.Answer(Sub() app.Main.Close(), "OK")
            Assert.False(File.Exists(lock))
            Assert.Contains("#TopRpn#7", settings())
        Finally
            ' Removes the cancelling handler and restores TextBox14 to 10 for later tests.
            app.Ui(Sub()
                       RemoveHandler app.Main.FormClosing, stay
                       f7.TextBox14.Text = "10"
                   End Sub)
            Cleanup("T10")
        End Try
    End Sub
End Class
