Imports System.IO
Imports System.Reflection
Imports WindowsApplication1

''' <summary>Saving a project through Form9 and opening it again from the "Open Project" tree.</summary>
<Collection("Program")>
Public Class ProjectTests
    ''' <summary>
    ''' The one running program that xUnit shares across every class in the "Program" collection, so
    ''' each test begins by resetting what it needs, usually with NewProject.
    ''' </summary>
    Private ReadOnly app As ProgramFixture

    Public Sub New(ByVal app As ProgramFixture)
        Me.app = app
    End Sub

    ''' <summary>
    ''' Default form instances are per thread, so this is called only inside app.Ui lambdas; called
    ''' from the test thread it would reach a different Form9 from the one the program shows.
    ''' </summary>
    Private Shared Function F9() As Form9
        Return WindowsApplication1.My.MyProject.Forms.Form9
    End Function

    ''' <summary>
    ''' Must run on the UI thread like F9; the name lookup yields Nothing for a form that is not
    ''' open, which DirectCast passes through.
    ''' </summary>
    Private Shared Function F(Of T As Form)(ByVal name As String) As T
        Return DirectCast(Application.OpenForms(name), T)
    End Function

    ''' <summary>Opens the save dialog from the main tool strip; returns the status message.</summary>
    Private Function OpenDialog() As String
        ' Click and read happen in one UI call, so the status text returned is the one this click
        ' left, before anything else on the message loop can change it.
        Return app.Ui(Function()
                          app.Main.ToolStripButton1.PerformClick()
                          Return app.Main.Komunikat.Text
                      End Function)
    End Function

    ''' <summary>Presses "Save documents"; returns the status message.</summary>
    Private Function Save() As String
        Return app.Ui(Function()
                          F9().Button1.PerformClick()
                          Return app.Main.Komunikat.Text
                      End Function)
    End Function

    ''' <summary>
    ''' Saved documents land in Root\Docs\number\revision, e.g. Docs("P-100", "01") gives
    ''' Root\Docs\P-100\01.
    ''' </summary>
    Private Function Docs(ByVal number As String, ByVal revision As String) As String
        Return Path.Combine(ProgramFixture.Root, "Docs", number, revision)
    End Function

    ''' <summary>A new project with operation 10 saved through the dialog as the given number, revision 01.</summary>
    Private Sub SavedProject(ByVal number As String)
        ' Starts from an empty project so earlier tests' operations do not end up in the saved
        ' files.
        app.NewProject()
        app.AddOperation("10", "Cięcie", "Process", "Ciąć", "Piła")
        OpenDialog()
        ' Only the number is typed; the revision stays at the preselected "01" that the first test
        ' checks.
        app.Ui(Sub() F9().TextBox1.Text = number)
        Assert.Equal("PROJECT DOCUMENTS HAVE BEEN SAVED", Save())
    End Sub

    ''' <summary>
    ''' One string per grid: rows without the new-row placeholder, cells joined by "~", rows by a
    ''' line feed; CStr turns empty cells into "", so a row 10, Cięcie, empty, Zadzior reads
    ''' "10~Cięcie~~Zadzior".
    ''' </summary>
    Private Shared Function Cells(ByVal g As DataGridView) As String
        Return String.Join(vbLf, g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(
                           Function(r) String.Join("~", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))))
    End Function

    ''' <summary>Everything the project files hold, as the forms show it.</summary>
    Private Function Documents() As String()
        ' A snapshot of all documents taken in one UI call; comparing the snapshot before saving
        ' with one after reopening proves the round trip.
        Return app.Ui(Function()
                          Dim f6 As Form6 = F(Of Form6)("Form6")
                          Dim f10 As Form10 = F(Of Form10)("Form10")
                          ' Second child of the explorer tree's root, whose children are the
                          ' operations (a later test selects "10 Cięcie" there).
                          Dim tree As TreeNode = app.Main.TreeView1.Nodes(0).Nodes(1)
                          ' Range(3, 16) yields TextBox3 to TextBox18, the same boxes the test
                          ' fills; Find searches nested controls and (0) takes the first match.
                          Return {Cells(F(Of Form3)("Form3").DataGridView1), Cells(F(Of Form4)("Form4").DatagridView1), Cells(F(Of Form5)("Form5").DataGridView1),
                                  Cells(f10.DataGridView1), Cells(f10.DataGridView2), Cells(f10.DataGridView3),
                                  String.Join("|", Enumerable.Range(3, 16).Select(Function(k) f6.Controls.Find("TextBox" & k, True)(0).Text)),
                                  f6.CheckBox1.Checked & "|" & f6.CheckBox2.Checked & "|" & f6.CheckBox3.Checked,
                                  String.Join("|", tree.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))}
                      End Function)
    End Function

    <Fact>
    Public Sub SavedProjectOpensFromTheTreeWithAllItsDocuments()
        app.NewProject()
        app.AddOperation("10", "Cięcie", "Process", "Ciąć pręt", "Piła")
        app.AddOperation("20", "Kontrola", "Control", "Zmierzyć", "Suwmiarka")
        app.AddOperation("30", "Transport", "Transport", "Przewieźć", "Wózek")
        app.Ui(Sub()
                   Dim f4 As Form4 = F(Of Form4)("Form4")
                   Dim f5 As Form5 = F(Of Form5)("Form5")
                   Dim f6 As Form6 = F(Of Form6)("Form6")
                   Dim f10 As Form10 = F(Of Form10)("Form10")
                   ' Cells are written by column index straight into the grids, so the saved files
                   ' cover more than the operation columns filled in by AddOperation.
                   f4.DatagridView1.Rows(0).Cells(3).Value = "Zadzior"
                   f4.DatagridView1.Rows(0).Cells(6).Value = "7"
                   f4.DatagridView1.Rows(0).Cells(9).Value = "3"
                   f4.DatagridView1.Rows(0).Cells(12).Value = "4"
                   f4.DatagridView1.Rows(0).Cells(13).Value = "84"
                   f5.DataGridView1.Rows(1).Cells(4).Value = "Długość"
                   f5.DataGridView1.Rows(1).Cells(7).Value = "100±0,1"
                   f10.DataGridView1.Rows.Add("2024-05-02", "Pierwsze wydanie", "Z1", "CA1", "01")
                   f10.DataGridView3.Rows.Add("2024-05-03", "Plan", "Z2", "", "01")
                   For k As Integer = 3 To 18
                       f6.Controls.Find("TextBox" & k, True)(0).Text = "Pole " & k
                   Next
                   f6.CheckBox2.Checked = True
               End Sub)
        ' Captured before the dialog opens, so saving itself must not alter what the forms show.
        Dim before As String() = Documents()

        OpenDialog()
        ' A first save opens on the new-project option with CheckBox1 disabled and revision "01"
        ' preselected.
        Assert.True(app.Ui(Function() F9().Visible AndAlso F9().CheckBox3.Checked AndAlso Not F9().CheckBox1.Enabled AndAlso F9().ComboBox1.Text = "01"))
        app.Ui(Sub() F9().TextBox1.Text = "P-100")
        Assert.Equal("PROJECT DOCUMENTS HAVE BEEN SAVED", Save())
        Assert.Equal({"False", "P-100", "01", "Number: P-100", "Revision: 01", "[ Process Flow Diagram ] FC_P-100 Revision: 01", "[ Process Control Plan ] CP_P-100 Revision: 01", "01"},
                     app.Ui(Function() {CStr(F9().Visible), F(Of Form6)("Form6").TextBox1.Text, F(Of Form6)("Form6").TextBox2.Text, app.Main.ToolStripLabel4.Text,
                                        app.Main.ToolStripLabel7.Text, F(Of Form3)("Form3").Label1.Text, F(Of Form5)("Form5").Label1.Text, F(Of Form10)("Form10").Label5.Text}))
        ' All seven files must exist: the three documents, three headers and Header.txt.
        For Each name As String In {"FC.txt", "PFMEA.txt", "PCP.txt", "H_FC.txt", "H_FMEA.txt", "H_CP.txt", "Header.txt"}
            Assert.True(File.Exists(Path.Combine(Docs("P-100", "01"), name)), name)
        Next

        ' NewProject empties the diagram first, so matching snapshots after reopening can only
        ' come from the files.
        app.NewProject()
        Assert.Equal("", app.Ui(Function() Cells(F(Of Form3)("Form3").DataGridView1)))
        ' Nodes(key) looks the revision up by folder name; the same node object is reused for both
        ' opens below.
        Dim revision As TreeNode = app.Ui(Function() app.Main.TreeView2.Nodes(0).Nodes("P-100").Nodes("01"))
        ' Kept as a function so the same double-click can be repeated after files are deleted;
        ' Raise calls the protected OnDoubleClick, since no real mouse is used.
        Dim openRevision As Func(Of String) =
            Function() app.Ui(Function()
                                  app.Main.TreeView2.SelectedNode = revision
                                  ProgramFixture.Raise(app.Main.TreeView2, "OnDoubleClick", EventArgs.Empty)
                                  Return app.Main.Komunikat.Text
                              End Function)
        Assert.Equal("DOCUMENTS HAVE BEEN LOADED CORRECTLY", openRevision())
        Assert.Equal(before, Documents())
        Assert.Equal({"P-100", "01", "Number: P-100", "[ Process FMEA ] FMEA_P-100 Revision: 01"},
                     app.Ui(Function() {F(Of Form6)("Form6").TextBox1.Text, F(Of Form6)("Form6").TextBox2.Text, app.Main.ToolStripLabel4.Text, F(Of Form4)("Form4").Label1.Text}))
        ' The opened revision stays the selected node of the "Open Project" tree.
        Assert.Same(revision, app.Ui(Function() app.Main.TreeView2.SelectedNode))
        ' The fixture deleted errLog.txt before starting, so its absence shows this load wrote no
        ' error entry.
        Assert.False(File.Exists(Path.Combine(ProgramFixture.Root, "errLog.txt")))

        ' A revision without its documents is not left half open.
        For Each name As String In {"FC.txt", "PFMEA.txt", "PCP.txt"}
            ' The headers stay and only the three documents go, so the load fails partway into the
            ' revision.
            File.Delete(Path.Combine(Docs("P-100", "01"), name))
        Next
        app.NewProject()
        ' Compared exactly, including the message's trailing space.
        Assert.Equal("THE PROBLEM WITH SHARED FOLDER ACCESS OCCURRED, DOCUMENTS HAS NOT BEEN LOADED CORRECTLY! ", openRevision())
        ' File.Delete does not fail when the file is absent; this keeps the earlier errLog
        ' assertion valid the next time it runs.
        File.Delete(Path.Combine(ProgramFixture.Root, "errLog.txt"))
    End Sub

    <Fact>
    Public Sub NewRevisionIsSavedBesideTheFirstAndNotTwice()
        SavedProject("P-200")
        OpenDialog()
        ' The revision after the current one is preselected; the options exclude each other.
        Assert.True(app.Ui(Function() F9().CheckBox1.Checked AndAlso F9().ComboBox1.Text = "02"))
        ' Raising OnClick runs the program's click handling, which clears the other options;
        ' setting Checked directly would not raise Click.
        app.Ui(Sub() ProgramFixture.Raise(F9().CheckBox2, "OnClick", EventArgs.Empty))
        Assert.Equal({False, True, False}, app.Ui(Function() {F9().CheckBox1.Checked, F9().CheckBox2.Checked, F9().CheckBox3.Checked}))
        Assert.Equal("PROJECT DOCUMENTS HAVE BEEN SAVED", Save())
        Assert.True(File.Exists(Path.Combine(Docs("P-200", "02"), "FC.txt")))
        Assert.True(File.Exists(Path.Combine(Docs("P-200", "01"), "FC.txt")))
        ' Sorted before comparing, because only the set of revisions under P-200 is asserted, not
        ' their order in the tree.
        Assert.Equal({"02", "01|02"}, app.Ui(Function() {F(Of Form6)("Form6").TextBox2.Text,
                                                         String.Join("|", app.Main.TreeView2.Nodes(0).Nodes("P-200").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).OrderBy(Function(t) t))}))

        ' Once more onto the revision just saved, then as a new number onto a saved one: both refused.
        OpenDialog()
        ' Option 2 with revision "01" points at a revision already on disk, so the save must be
        ' refused.
        app.Ui(Sub()
                   ProgramFixture.Raise(F9().CheckBox2, "OnClick", EventArgs.Empty)
                   F9().ComboBox1.Text = "01"
               End Sub)
        Assert.Equal("PROJECT P-200 REVISION 01 ALREADY EXISTS, CHOOSE ANOTHER NUMBER OR REVISION", Save())
        ' As a new number, P-200 with revision "02" also collides, now with the folder saved
        ' above.
        app.Ui(Sub()
                   ProgramFixture.Raise(F9().CheckBox3, "OnClick", EventArgs.Empty)
                   F9().TextBox1.Text = "P-200"
                   F9().ComboBox1.Text = "02"
               End Sub)
        Assert.Equal("PROJECT P-200 REVISION 02 ALREADY EXISTS, CHOOSE ANOTHER NUMBER OR REVISION", Save())
        ' A refused save keeps the dialog open and leaves Form6's revision at "02".
        Assert.True(app.Ui(Function() F9().Visible AndAlso F(Of Form6)("Form6").TextBox2.Text = "02"))
        ' Button2 dismisses the dialog, so the next test does not find it open.
        app.Ui(Sub() F9().Button2.PerformClick())
        Assert.False(app.Ui(Function() F9().Visible))
    End Sub

    <Fact>
    Public Sub EmptyNewNumberIsRefused()
        app.NewProject()
        app.AddOperation("10", "Cięcie")
        OpenDialog()
        Assert.Equal("ENTER THE DOCUMENTS NUMBER OF THE NEW PROJECT", Save())
        Assert.Equal({"True", ""}, app.Ui(Function() {CStr(F9().Visible), F(Of Form6)("Form6").TextBox1.Text}))
        ' Path.Combine skips an empty segment, so a save with an empty number would have landed in
        ' Docs\01; its absence shows nothing was written.
        Assert.False(Directory.Exists(Path.Combine(ProgramFixture.Root, "Docs", "01")))
        app.Ui(Sub() F9().Button2.PerformClick())
    End Sub

    <Fact>
    Public Sub EmptyDiagramAndApprovedServerProjectAreRefusedBeforeTheDialog()
        app.NewProject()
        Assert.Equal("A PROCESS FLOW DIAGRAM HAS NOT GOT ANY OPERATION, YOU CAN NOT SAVE EMPTY PROJECT", OpenDialog())
        Assert.False(app.Ui(Function() F9().Visible))

        ' A throwaway server root under the temp folder, with a random name so runs cannot
        ' collide.
        Dim server As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(server, "Docs", "P-300", "01"))
        ' An "approved" file in a revision folder marks that revision as approved by the team; its
        ' contents are not checked here.
        File.WriteAllText(Path.Combine(server, "Docs", "P-300", "01", "approved"), "2024-05-04")
        Dim f7 As Form7 = app.Form(Of Form7)("Form7")
        ' Kept so the Finally block can restore the shared program's server path.
        Dim path_ As String = app.Ui(Function() f7.TextBox1.Text)
        Try
            app.AddOperation("10", "Cięcie")
            ' Form6 is pointed at the approved P-300 revision on the temporary server, with server
            ' saving switched on.
            app.Ui(Sub()
                       f7.TextBox1.Text = server
                       f7.CheckBox4.Checked = True
                       F(Of Form6)("Form6").TextBox1.Text = "P-300"
                       F(Of Form6)("Form6").TextBox2.Text = "01"
                   End Sub)
            Assert.Equal("SAVING PROJECT WHICH WAS APPROVED BY THE TEAM IS NOT ALLOWED", OpenDialog())
            Assert.False(app.Ui(Function() F9().Visible))
            ' The approval lock holds only while saving to the server.
            app.Ui(Sub() f7.CheckBox4.Checked = False)
            OpenDialog()
            Assert.True(app.Ui(Function() F9().Visible))
        Finally
            ' Runs even when an assertion fails, hiding the dialog opened above and undoing the
            ' server settings before the folder is removed.
            app.Ui(Sub()
                       F9().Hide()
                       f7.CheckBox4.Checked = False
                       f7.TextBox1.Text = path_
                   End Sub)
            Directory.Delete(server, True)
        End Try
    End Sub

    <Fact>
    Public Sub TheCellBeingEditedIsSavedWithoutLeavingIt()
        app.NewProject()
        app.AddOperation("10", "Cięcie")
        app.Ui(Sub()
                   Dim g As DataGridView = F(Of Form4)("Form4").DatagridView1
                   ' Leaves the cell in edit mode with uncommitted text, so the save itself must
                   ' commit the edit.
                   g.CurrentCell = g(3, 0)
                   g.BeginEdit(True)
                   g.EditingControl.Text = "Zadzior"
               End Sub)
        OpenDialog()
        app.Ui(Sub() F9().TextBox1.Text = "P-400")
        Assert.Equal("PROJECT DOCUMENTS HAVE BEEN SAVED", Save())
        ' Columns 0 to 3 of the first PFMEA row: number, name, an empty column and the typed text.
        Assert.StartsWith("10~Cięcie~~Zadzior~", File.ReadAllText(Path.Combine(Docs("P-400", "01"), "PFMEA.txt")))
    End Sub

    <Fact>
    Public Sub NotesCanBeWrittenAfterTheFirstSave()
        SavedProject("P-500")
        ' Selecting the operation's node makes the note box belong to operation 10 before text is
        ' typed.
        app.Ui(Sub()
                   Dim f3 As Form3 = F(Of Form3)("Form3")
                   app.Main.TreeView1.Focus()
                   app.Main.TreeView1.SelectedNode = app.Main.TreeView1.Nodes(0).Nodes(1).Nodes("10 Cięcie")
                   f3.TextBox7.Focus()
                   f3.TextBox7.Text = "Uwaga"
               End Sub)
        ' Read right after the UI call returns, so the note file must already be written by the
        ' text change, named after the operation and saved in the revision folder.
        Assert.Equal("Uwaga", File.ReadAllText(Path.Combine(Docs("P-500", "01"), "10 Cięcie.txt")))
    End Sub
End Class
