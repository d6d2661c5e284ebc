Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports WindowsApplication1
Imports P = WindowsApplication1.My.MyProject

''' <summary>The process flow diagram (Form3) and its insert dialog (Form8).</summary>
<Collection("Program")>
Public Class FlowDiagramTests
    ''' <summary>
    ''' Shared fixture that drives the running program; every control access in these tests goes
    ''' through its Ui call so it runs on the program's UI thread.
    ''' </summary>
    Private ReadOnly app As ProgramFixture
    ''' <summary>
    ''' The Form3 instance owned by the fixture, looked up once by form name in the constructor and
    ''' reused by every test in the class.
    ''' </summary>
    Private ReadOnly f3 As Form3
    ''' <summary>
    ''' The Form7 instance whose check boxes, text boxes and entry-list grid hold the settings that
    ''' Dodaj's results depend on.
    ''' </summary>
    Private ReadOnly f7 As Form7

    Public Sub New(ByVal app As ProgramFixture)
        Me.app = app
        f3 = app.Form(Of Form3)("Form3")
        f7 = app.Form(Of Form7)("Form7")
    End Sub

    ''' <summary>Fills the fields and SC row 0, presses the add button.</summary>
    Private Sub Dodaj(ByVal nr As String, ByVal nazwa As String, ByVal typ As String, ByVal sc() As Object)
        ' Everything runs in one UI call: Czysc empties the fields first, so nothing from a
        ' previous operation leaks into the new one. The derived fields make results traceable.
        ' For nr "10" and nazwa "Cut", TextBox4 gets "Cuting" and TextBox3 gets "M10", and these
        ' exact strings appear in later asserts.
        app.Ui(Sub()
                   f3.Czysc()
                   f3.TextBox1.Text = nr
                   f3.TextBox2.Text = nazwa
                   f3.ComboBox1.Text = typ
                   f3.TextBox4.Text = nazwa & "ing"
                   f3.TextBox3.Text = "M" & nr
                   ' The six sc values go into cells 0 to 5 of the first SC row, so sc must have
                   ' at least six items or the indexing throws.
                   For k As Integer = 0 To 5
                       f3.DataGridView2.Rows(0).Cells(k).Value = sc(k)
                   Next
                   f3.Button1.PerformClick()
               End Sub)
    End Sub

    ''' <summary>New project, three operations added with suggestions (and entry lists if asked).</summary>
    Private Sub TrzyOperacje(Optional ByVal listy As Boolean = False)
        ' Starts from an empty project, so the tree, Form3's grid and the Form4 and Form5 grids
        ' hold only the three operations added here.
        app.NewProject()
        ' Turns suggestions on, sets the entry-list option from listy, and sets the three
        ' suggestion texts. The texts reappear in the blocks, for example "Wrong Length 5 mm" in
        ' the FMEA and "Gauge" in the control plan.
        Dim stare() As Object = Ustaw({True, listy, "Wrong", "Bad", "Gauge"})
        Try
            ' The SC rows differ on purpose. Cut has a Parameter characteristic with SC1 and A.
            ' Check has a feature characteristic. Move leaves its characteristic type and value
            ' empty.
            Dodaj("10", "Cut", "Process", {"Length", True, "SC1", "A", "Parameter", "5 mm"})
            Dodaj("20", "Check", "Control", {"Width", False, "", "", "feature", "2 mm"})
            Dodaj("30", "Move", "Transport", {"Box", False, "", "", "", ""})
        Finally
            ' The former settings are restored even when an add fails, so later tests see Form7
            ' unchanged.
            Ustaw(stare)
        End Try
    End Sub

    ''' <summary>Sets Form7's suggestion and entry-list settings; returns the former ones.</summary>
    Private Function Ustaw(ByVal v() As Object) As Object()
        ' The old values are captured in the same order as v is applied, so passing the returned
        ' array back to Ustaw restores exactly what was there.
        Return app.Ui(Function()
                          Dim stare() As Object = {f7.CheckBox11.Checked, f7.CheckBox5.Checked, f7.TextBox15.Text, f7.TextBox16.Text, f7.TextBox20.Text}
                          f7.CheckBox11.Checked = v(0) : f7.CheckBox5.Checked = v(1)
                          f7.TextBox15.Text = v(2) : f7.TextBox16.Text = v(3) : f7.TextBox20.Text = v(4)
                          Return stare
                      End Function)
    End Function

    ''' <summary>Keeps the first n entry-list rows; saves Elements.txt.</summary>
    Private Sub Przywroc(ByVal n As Integer)
        ' Rows from index n onward are removed one at a time until the count equals n, trimming
        ' the rows a test added after it recorded the count. The grid is then saved to
        ' Settings\Elements.txt so the file matches the trimmed grid.
        app.Ui(Sub()
                   Do While f7.DataGridView1.Rows.Count > n
                       f7.DataGridView1.Rows.RemoveAt(n)
                   Loop
                   P.Forms.Form9.SaveGridDataInFile(f7.DataGridView1, Application.StartupPath & "\Settings\Elements.txt")
               End Sub)
    End Sub

    ''' <summary>Tree nodes ("&lt;&gt;" grid rows if they differ), FMEA and CP row numbers.</summary>
    Private Function Stan() As String()
        ' Builds a three-item snapshot of the tree, the FMEA rows and the control plan rows. Tests
        ' compare two snapshots to prove that an action changed nothing, or changed the right
        ' things.
        Return app.Ui(Function()
                          ' Kol joins the first cell of every row of a grid, giving the operation
                          ' number of each FMEA or control plan row, for example "10,10,20,20,30".
                          Dim Kol As Func(Of DataGridView, String) = Function(s) String.Join(",", s.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
                          Dim t As String = String.Join(",", app.Main.TreeView1.Nodes(0).Nodes(1).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                          Dim g As String = String.Join(",", f3.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(1).Value))
                          ' When the tree texts and the "number name" pairs of Form3's rows agree,
                          ' only one string is kept. Otherwise both are returned around " <> ", so
                          ' a mismatch shows up in the failed assert.
                          Return {If(t = g, t, t & " <> " & g),
                                  Kol(Siatka("Form4")), Kol(Siatka("Form5"))}
                      End Function)
    End Function

    ''' <summary>DataGridView1 of an open form (UI thread).</summary>
    Private Shared Function Siatka(ByVal forma As String) As DataGridView
        ' Must be called on the UI thread. The search is recursive and takes the first match, so
        ' it throws if the form is not open or has no control named DataGridView1.
        Return Application.OpenForms(forma).Controls.Find("DataGridView1", True)(0)
    End Function

    ''' <summary>n cells from column od of row r of a form's grid.</summary>
    Private Function Wiersz(ByVal grid As String, ByVal r As Integer, ByVal n As Integer, Optional ByVal od As Integer = 0) As String
        ' Reads n consecutive cells starting at column od. For example, Wiersz("Form3", 0, 6, 10)
        ' returns cells 10 to 15 of the first row, the SC columns. Empty cells come out as empty
        ' strings between the separators.
        Return app.Ui(Function()
                          Dim g As DataGridView = Siatka(grid)
                          Return String.Join("|", Enumerable.Range(od, n).Select(Function(k) CStr(g.Rows(r).Cells(k).Value)))
                      End Function)
    End Function

    ''' <summary>Clicks a node: the tree takes the focus, the node is selected.</summary>
    Private Sub Wybierz(ByVal opis As String)
        ' The focus is set before the selection so the change happens as it would from a click on
        ' the tree.
        app.Ui(Sub()
                   app.Main.TreeView1.Focus()
                   ' The node is looked up by key, so this relies on operation nodes being keyed
                   ' by the same "number name" text they display.
                   app.Main.TreeView1.SelectedNode = app.Main.TreeView1.Nodes(0).Nodes(1).Nodes(opis)
               End Sub)
    End Sub

    ''' <summary>
    ''' Expected status bar text and back-colour name, joined by "|" in the same format that
    ''' Komunikat returns.
    ''' </summary>
    Private Const Odmowa As String = "ENTER AN OPERATION NUMBER WHICH IS NOT USED YET IN THE PROCESS FLOW DIAGRAM|IndianRed"

    ''' <summary>
    ''' Returns the status bar text and its back-colour name, so one assert checks both the message
    ''' and its colour.
    ''' </summary>
    Private Function Komunikat() As String
        Return app.Ui(Function() app.Main.Komunikat.Text & "|" & app.Main.Komunikat.BackColor.Name)
    End Function

    <Fact>
    Public Sub AddWritesRowNodeBlocksSuggestionsAndEntryLists()
        ' The entry-list row count is recorded before anything is added, so the rows added by this
        ' test can be read with Skip and removed afterwards.
        Dim wpisy As Integer = app.Ui(Function() f7.DataGridView1.Rows.Count)
        Try
            TrzyOperacje(True)
            Assert.Equal("THE OPERATION HAS BEEN ADDED TO THE PROCESS FLOW DIAGRAM|Green", Komunikat())
            ' Running the whole set-up a second time on a fresh project shows that the entry lists
            ' do not grow again. Only nine new entries are expected, three per operation, not
            ' eighteen.
            TrzyOperacje(True)
            ' Operations 10 and 20 each get two FMEA and two control plan rows, and 30 gets one.
            Assert.Equal({"10 Cut,20 Check,30 Move", "10,10,20,20,30", "10,10,20,20,30"}, Stan())
            ' The node image follows the operation type: Process gives 7, Control gives 8 and
            ' Transport gives 9.
            Assert.Equal({7, 8, 9}, app.Ui(Function() app.Main.TreeView1.Nodes(0).Nodes(1).Nodes.Cast(Of TreeNode).Select(Function(n) n.ImageIndex).ToArray()))
            Assert.Equal("10|Cut|Process|M10|Cuting|||||", Wiersz("Form3", 0, 10))
            ' Cells 10 to 15 hold the SC row as entered, with the check box value written as TRUE
            ' or FALSE.
            Assert.Equal({"Length|TRUE|SC1|A|Parameter|5 mm", "Width|FALSE|||feature|2 mm"}, {Wiersz("Form3", 0, 6, 10), Wiersz("Form3", 1, 6, 10)})
            ' Row 1 is the second row of operation 10. It carries the suggestion text "Wrong"
            ' followed by the characteristic and its value, with SC1 in the eighth cell.
            Assert.Equal("10|Cut|Cuting|Wrong Length 5 mm||||SC1", Wiersz("Form4", 1, 8))
            Assert.Equal("20|Check|Checking|Bad Width 2 mm||||", Wiersz("Form4", 3, 8))
            ' For the Parameter type, Length goes into column 5, while operation 20's "feature"
            ' puts Width into column 4 on the next row. Both rows end with the "Gauge" suggestion.
            Assert.Equal("10|Cut|M10|||Length|SC1|5 mm|Gauge", Wiersz("Form5", 1, 9))
            Assert.Equal("20|Check|M20||Width|||2 mm|Gauge", Wiersz("Form5", 3, 9))
            Dim lista As String = app.Ui(Function() String.Join(",", f7.DataGridView1.Rows.Cast(Of DataGridViewRow).Skip(wpisy).Select(Function(r) r.Cells(0).Value & ":" & r.Cells(1).Value)))
            Assert.Equal("Operation:Cut,Function:Cuting,Machine:M10,Operation:Check,Function:Checking,Machine:M20,Operation:Move,Function:Moveing,Machine:M30", lista)
            ' The entry list was also written to disk, with key and value separated by "~".
            Assert.Contains("Machine~M30~", File.ReadAllText(Path.Combine(ProgramFixture.Root, "Settings", "Elements.txt")))
        Finally
            ' Trims the entry list back to its size before the test and rewrites Elements.txt to
            ' match.
            Przywroc(wpisy)
        End Try
    End Sub

    <Fact>
    Public Sub EmptyOrUsedNumberIsRefusedOnAddAndChange()
        TrzyOperacje()
        Dim przed As String() = Stan()
        ' An empty operation number is refused, and the refusal message is asserted.
        Dodaj("", "None", "Process", {"", False, "", "", "", ""})
        Assert.Equal(Odmowa, Komunikat())
        ' Number 30 is already used, so this add must also be refused, but only the final message
        ' is checked.
        Dodaj("30", "Again", "Process", {"", False, "", "", "", ""})
        Wybierz("20 Check")
        app.Ui(Sub()
                   ' Changing the selected operation 20 to the used number 10 must be refused as
                   ' well. The snapshot compare shows that none of the three attempts touched the
                   ' tree, the FMEA or the control plan.
                   f3.TextBox1.Text = "10"
                   f3.ToolStrip1.Items("ToolStripButton2").PerformClick()
               End Sub)
        Assert.Equal(przed, Stan())
        Assert.Equal(Odmowa, Komunikat())
    End Sub

    <Fact>
    Public Sub DoubleClickOnAStarredFieldShowsItsSavedListAndAPickFillsIt()
        Dim wpisy As Integer = app.Ui(Function() f7.DataGridView1.Rows.Count)
        Try
            app.NewProject()
            app.Ui(Sub()
                       ' Adds one entry for each of three keys plus an "Fcause" entry. The Fcause
                       ' entry must not appear in any of the three field lists.
                       f7.DataGridView1.Rows.Add("Operation", "Drill")
                       f7.DataGridView1.Rows.Add("Function", "Drilling")
                       f7.DataGridView1.Rows.Add("Machine", "Press")
                       f7.DataGridView1.Rows.Add("Fcause", "Wear")
                   End Sub)
            For Each pole As String() In {({"TextBox2", "Recorded operations list, click to add", "Drill"}),
                                          ({"TextBox4", "Recorded functions list, click to add", "Drilling"}),
                                          ({"TextBox3", "Recorded machines list, click to add", "Press"})}
                ' Each case names the text box, the list label it should show and the single entry
                ' it should offer.
                Dim tb As TextBox = app.Ui(Function() f3.Controls(pole(0)))
                Dim lista As String = app.Ui(Function()
                                                 ' The double-click should show the saved list in
                                                 ' place of the tree. The result packs the label, the
                                                 ' items, and the visibility of the list and the
                                                 ' tree, in that order.
                                                 ProgramFixture.Raise(tb, "OnDoubleClick", EventArgs.Empty)
                                                 Return app.Main.ToolStripLabel5.Text & "|" & String.Join(",", app.Main.ListBox1.Items.Cast(Of Object)) & "|" & app.Main.ListBox1.Visible & app.Main.TreeView1.Visible
                                             End Function)
                Assert.Equal(pole(1) & "|" & pole(2) & "|TrueFalse", lista)
                app.Ui(Sub()
                           ' Double-clicking the first item copies it into the text box and puts
                           ' the tree back in place of the list.
                           app.Main.ListBox1.SelectedIndex = 0
                           ProgramFixture.Raise(app.Main.ListBox1, "OnDoubleClick", EventArgs.Empty)
                       End Sub)
                Assert.Equal(pole(2) & "|FalseTrue", app.Ui(Function() tb.Text & "|" & app.Main.ListBox1.Visible & app.Main.TreeView1.Visible))
            Next
        Finally
            Przywroc(wpisy)
        End Try
    End Sub

    <Fact>
    Public Sub ChangeWritesTheFieldsBackAndTheNodeAndBlocksFollow()
        TrzyOperacje()
        Wybierz("20 Check")
        app.Ui(Sub()
                   ' Renumbers operation 20 to 25 and changes its name, function, machine and
                   ' type. The type change should move its image from 8 to 7.
                   f3.TextBox1.Text = "25"
                   f3.TextBox2.Text = "Inspect"
                   f3.TextBox4.Text = "Inspecting"
                   f3.TextBox3.Text = "Gauge"
                   f3.ComboBox1.Text = "Process"
                   f3.ToolStrip1.Items("ToolStripButton2").PerformClick()
               End Sub)
        ' The new number replaces 20 in the tree node and in both FMEA and control plan rows,
        ' keeping their order.
        Assert.Equal({"10 Cut,25 Inspect,30 Move", "10,10,25,25,30", "10,10,25,25,30"}, Stan())
        Assert.Equal("25|Inspect|Process|Gauge|Inspecting", Wiersz("Form3", 1, 5))
        Assert.Equal(7, app.Ui(Function() app.Main.TreeView1.Nodes(0).Nodes(1).Nodes("25 Inspect").ImageIndex))
        ' FMEA rows 2 and 3 and control plan rows 2 and 3 are operation 25's two rows. Each must
        ' carry the new function or machine respectively.
        Assert.Equal({"25|Inspect|Inspecting", "25|Inspect|Inspecting", "25|Inspect|Gauge", "25|Inspect|Gauge"},
                     {Wiersz("Form4", 2, 3), Wiersz("Form4", 3, 3), Wiersz("Form5", 2, 3), Wiersz("Form5", 3, 3)})
        Assert.Equal("THE OPERATION DATA HAVE BEEN CHANGED|Green", Komunikat())
    End Sub

    <Fact>
    Public Sub DeleteAfterConfirmationRemovesRowNodeAndBlocks()
        TrzyOperacje()
        Wybierz("20 Check")
        Dim przed As String() = Stan()
        ' Answer runs the action, returns the dialog's caption and text joined by "|", and presses
        ' the given button.
        Dim usun As Action = Sub() f3.ToolStrip1.Items("ToolStripButton5").PerformClick()
        Assert.Equal("Operation Deleting|Would you like to delete the operation 20 Check from the Process Flow Diagram, FMEA and Control Plan?", app.Answer(usun, "Cancel"))
        ' Cancel must leave the tree and both blocks untouched.
        Assert.Equal(przed, Stan())
        app.Answer(usun, "OK")
        ' OK removes operation 20's node, its Form3 row and both of its FMEA and control plan
        ' rows.
        Assert.Equal({"10 Cut,30 Move", "10,10,30", "10,10,30"}, Stan())
        ' The number field is emptied and the selection falls back to the parent node.
        Assert.Equal("|Process Flow Diagram", app.Ui(Function() f3.TextBox1.Text & "|" & app.Main.TreeView1.SelectedNode.Text))
    End Sub

    <Fact>
    Public Sub InsertPutsTheNewOperationBeforeTheSelectedOneAndCancelLeavesAll()
        TrzyOperacje()
        Wybierz("20 Check")
        ' Form8 is the insert dialog, taken from the program's default form instances.
        Dim f8 As Form8 = app.Ui(Function() P.Forms.Form8)
        Dim przed As String() = Stan()
        app.Ui(Sub() f3.ToolStrip1.Items("ToolStripButton6").PerformClick())
        ' The dialog opens showing the operation before the selected one and the selected one
        ' itself.
        Assert.Equal("True|10 Cut|20 Check", app.Ui(Function() f8.Visible & "|" & f8.Label4.Text & "|" & f8.Label5.Text))
        ' ButtonTest closes the dialog without inserting anything, as the snapshot compare
        ' confirms.
        app.Ui(Sub() f8.ButtonTest.PerformClick())
        Assert.False(app.Ui(Function() f8.Visible))
        Assert.Equal(przed, Stan())
        app.Ui(Sub()
                   f3.ToolStrip1.Items("ToolStripButton6").PerformClick()
                   f8.TextBox1.Text = "15"
                   f8.TextBox2.Text = "Wash"
                   f8.ComboBox1.Text = "Transport"
                   f8.Button1.PerformClick()
               End Sub)
        ' Number 15 is placed between 10 and 20. It gets a single FMEA and control plan row, as no
        ' SC row was entered for it.
        Assert.Equal({"10 Cut,15 Wash,20 Check,30 Move", "10,10,15,20,20,30", "10,10,15,20,20,30"}, Stan())
        ' The new node is selected with the Transport image 9, and Form3's fields show the
        ' inserted operation.
        Assert.Equal("False|15 Wash|9|15|Transport", app.Ui(Function() f8.Visible & "|" & app.Main.TreeView1.SelectedNode.Text & "|" & app.Main.TreeView1.SelectedNode.ImageIndex & "|" & f3.TextBox1.Text & "|" & f3.ComboBox1.Text))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheFieldsAndTheSCTable()
        TrzyOperacje()
        Wybierz("10 Cut")
        app.Ui(Sub() f3.ToolStrip1.Items("ToolStripButton1").PerformClick())
        ' Seven values are checked, including the first and last cells of the first SC row. All
        ' empty gives six separators.
        Assert.Equal("||||||", app.Ui(Function() String.Join("|", {f3.TextBox1.Text, f3.TextBox2.Text, f3.TextBox3.Text, f3.TextBox4.Text, f3.ComboBox1.Text, f3.DataGridView2.Rows(0).Cells(0).Value, f3.DataGridView2.Rows(0).Cells(5).Value})))
    End Sub

    <Fact>
    Public Sub MoreFunctionsBringsForm14ForTheSelectedOperation()
        TrzyOperacje()
        Wybierz("10 Cut")
        Dim f14 As Form14 = app.Ui(Function() P.Forms.Form14)
        app.Ui(Sub()
                   ' Form14's label and rows are emptied first, and Form3 is brought to the front.
                   ' This way every checked value, including Form14 being the front child, can
                   ' only come from the button press.
                   f14.Label2.Text = ""
                   f14.DataGridView1.Rows.Clear()
                   f3.BringToFront()
                   f3.ToolStrip1.Items("ToolStripButton3").PerformClick()
               End Sub)
        ' A child index of 0 means Form14 is the frontmost control in its parent.
        Assert.Equal("10 Cut|2|0", app.Ui(Function() f14.Label2.Text & "|" & f14.DataGridView1.Rows.Count & "|" & f14.Parent.Controls.GetChildIndex(f14)))
    End Sub

    <Fact>
    Public Sub PictureIsPickedCopiedShownNamedAndRemoved()
        ' A 4×4 PNG written to the temp folder serves as the file to pick.
        Dim zrodlo As String = Path.Combine(Path.GetTempPath(), "fc3pic.png")
        Using b As New Bitmap(4, 4)
            b.Save(zrodlo, Imaging.ImageFormat.Png)
        End Using
        TrzyOperacje()
        Wybierz("10 Cut")
        ' ChooseFile performs the click that opens the file dialog, answers it with zrodlo and
        ' returns a result that must be true.
        Assert.True(app.ChooseFile(Sub() ProgramFixture.Raise(f3.PictureBox1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)), zrodlo))
        ' The picked image is copied into the Images folder under the program root.
        Assert.True(File.Exists(Path.Combine(ProgramFixture.Root, "Images", "fc3pic.png")))
        ' The file name is shown in Label14, stored in cell 7 of the operation's row, and the
        ' image is loaded.
        Assert.Equal("fc3pic.png|fc3pic.png|True", app.Ui(Function() f3.Label14.Text & "|" & f3.DataGridView1.Rows(0).Cells(7).Value & "|" & (f3.PictureBox1.Image IsNot Nothing)))
        ' The menu item removes the picture, and all three places go back to empty.
        app.Ui(Sub() f3.ToolStripMenuItem1.PerformClick())
        Assert.Equal("||False", app.Ui(Function() f3.Label14.Text & "|" & f3.DataGridView1.Rows(0).Cells(7).Value & "|" & (f3.PictureBox1.Image IsNot Nothing)))
    End Sub

    <Fact>
    Public Sub NotesOfAnOpenedProjectAreWrittenAndReadBack()
        ' The project folder sits under Docs\FC3\01, which is where the local disk tree is
        ' expected to list it.
        Dim folder As String = Path.Combine(ProgramFixture.Root, "Docs", "FC3", "01")
        TrzyOperacje()
        Try
            Directory.CreateDirectory(folder)
            ' Empty H_FC, H_FMEA and H_CP text files are written next to the grid files saved just
            ' below. Together they make the folder a project that can be opened.
            For Each h As String In {"H_FC", "H_FMEA", "H_CP"}
                File.WriteAllText(Path.Combine(folder, h & ".txt"), "")
            Next
            app.Ui(Sub()
                       Dim f9 As Form9 = P.Forms.Form9
                       f9.SaveGridDataInFile(f3.DataGridView1, folder & "\FC.txt")
                       f9.SaveGridDataInFile(Siatka("Form4"), folder & "\PFMEA.txt")
                       f9.SaveGridDataInFile(Siatka("Form5"), folder & "\PCP.txt")
                   End Sub)
            app.NewProject()
            app.Ui(Sub()
                       ' The local disk tree is refreshed so it lists FC3\01, then the project is
                       ' opened by double-clicking that node.
                       app.Main.ZmianaOknaDyskLokalny()
                       app.Main.TreeView2.SelectedNode = app.Main.TreeView2.Nodes(0).Nodes("FC3").Nodes("01")
                       ProgramFixture.Raise(app.Main.TreeView2, "OnDoubleClick", EventArgs.Empty)
                   End Sub)
            ' Notes can be edited only once the project has been opened from disk.
            Assert.True(app.Ui(Function() f3.TextBox7.Enabled))
            Wybierz("20 Check")
            app.Ui(Sub()
                       f3.TextBox7.Focus()
                       ' Typing into the focused notes box writes the selected operation's note
                       ' file, named after its node text.
                       f3.TextBox7.Text = "Note of 20"
                   End Sub)
            Assert.Equal("Note of 20", File.ReadAllText(Path.Combine(folder, "20 Check.txt")))
            Wybierz("10 Cut")
            ' An operation without a note shows an empty box. Switching to it creates no file, as
            ' the last assert confirms.
            Assert.Equal("", app.Ui(Function() f3.TextBox7.Text))
            Wybierz("20 Check")
            Assert.Equal("Note of 20", app.Ui(Function() f3.TextBox7.Text))
            Assert.False(File.Exists(Path.Combine(folder, "10 Cut.txt")))
        Finally
            app.NewProject()
            ' Deletes the whole FC3 folder, the parent of folder, then refreshes the tree so it no
            ' longer lists the project.
            Directory.Delete(Path.GetDirectoryName(folder), True)
            app.Ui(Sub() app.Main.ZmianaOknaDyskLokalny())
        End Try
    End Sub

    <Fact>
    Public Sub ClickOnARowSelectsItsOperationInTheTree()
        TrzyOperacje()
        ' The event arguments give column 1 and row 2, the third row. Clicking it should select 30
        ' Move and load its number and name.
        app.Ui(Sub() ProgramFixture.Raise(f3.DataGridView1, "OnCellClick", New DataGridViewCellEventArgs(1, 2)))
        Assert.Equal("30 Move|30|Move", app.Ui(Function() app.Main.TreeView1.SelectedNode.Text & "|" & f3.TextBox1.Text & "|" & f3.TextBox2.Text))
    End Sub
End Class
