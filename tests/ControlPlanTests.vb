Imports System.IO
Imports System.Reflection
Imports WindowsApplication1

''' <summary>The control plan's jobs (Form5), on operations added in the flow diagram.</summary>
<Collection("Program")>
Public Class ControlPlanTests
    Private ReadOnly app As ProgramFixture
    ''' <summary>
    ''' Filled by Plan; xUnit builds a fresh instance of the class for each test, so each test calls
    ''' Plan before any helper that reads the grid.
    ''' </summary>
    Private f5 As Form5

    Public Sub New(ByVal app As ProgramFixture)
        Me.app = app
    End Sub

    ''' <summary>
    ''' A new project with operations 10 and 20 added in the flow diagram and a second row of 10 as a
    ''' saved plan has it (the plan is not brought forward from the project tree: under Mono a maximized
    ''' document form makes opening a project later in the run very slow):
    ''' row 0 (10, "1", evaluation "Caliper"), row 1 (10, "2", "Gauge"), row 2 (20, "3").
    ''' </summary>
    Private Sub Plan()
        ' The two AddOperation calls give Form5 one row for operation 10 and one for operation 20,
        ' in that order.
        app.NewProject()
        app.AddOperation("10", "Cutting", machine:="Saw")
        app.AddOperation("20", "Welding", machine:="Robot")
        f5 = app.Form(Of Form5)("Form5")
        app.Ui(Sub()
                   ' Index 1 places the second operation-10 row between the rows of 10 and 20, so
                   ' operation 10's block is rows 0 and 1 and row 2 is 20's only row, which the
                   ' last-row test relies on.
                   f5.DataGridView1.Rows.Insert(1, "10", "Cutting", "Saw")
                   f5.NumRowAktualizacja()
                   ' Column 3 gets 1, 2, 3 and column 8 the evaluations of rows 0 and 1, so every
                   ' row differs and a moved or emptied row can be told apart in the Row0–Row2
                   ' strings.
                   f5.DataGridView1(3, 0).Value = "1"
                   f5.DataGridView1(8, 0).Value = "Caliper"
                   f5.DataGridView1(3, 1).Value = "2"
                   f5.DataGridView1(8, 1).Value = "Gauge"
                   f5.DataGridView1(3, 2).Value = "3"
               End Sub)
    End Sub

    Private Sub Pick(ByVal col As Integer, ByVal row As Integer)
        ' The toolbar jobs act on the current cell: on its row for row jobs and on the cell itself
        ' for cell jobs, which is why each test picks a cell first.
        app.Ui(Sub() f5.DataGridView1.CurrentCell = f5.DataGridView1(col, row))
    End Sub

    ''' <summary>Every row's cells joined by "|".</summary>
    Private Function Rows() As String()
        ' String.Join writes an empty cell as nothing between two bars, so the 15 columns give 14
        ' bars per row; rows come in grid order and the tests compare the whole array.
        Return app.Ui(Function() f5.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(
                          Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToArray())
    End Function

    Private Function Status() As String
        ' The status text and its colour's name, e.g. "RECORD WAS ADDED TO THE LIST|Green"; the
        ' refusals in these tests show IndianRed.
        Return app.Ui(Function() app.Main.Komunikat.Text & "|" & app.Main.Komunikat.BackColor.Name)
    End Function

    Private Sub Press(ByVal key As Keys)
        ' OnKeyDown is protected, so it is reached by reflection; it raises the grid's KeyDown as
        ' a real key would, with no need for the grid to have focus.
        app.Ui(Sub() GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f5.DataGridView1, {New KeyEventArgs(key)}))
    End Sub

    ''' <summary>
    ''' Rows as Plan leaves them: 15 columns, with the operation in 0–2, the number in 3 and the
    ''' evaluation in 8; e.g. Row0 has four empty cells between "1" and "Caliper" and six after it.
    ''' </summary>
    Private Const Row0 As String = "10|Cutting|Saw|1|||||Caliper||||||"
    Private Const Row1 As String = "10|Cutting|Saw|2|||||Gauge||||||"
    Private Const Row2 As String = "20|Welding|Robot|3|||||||||||"

    <Fact>
    Public Sub ClearRowEmptiesAllButTheOperationColumnsAfterOk()
        Plan()
        Pick(8, 1)
        ' Cancel must leave row 1 whole; the expected answer pairs the question's title and text,
        ' joined by a bar.
        Assert.Equal("Row clearing|Would you like to clear selected row?", app.Answer(Sub() f5.ToolStripButton1.PerformClick(), "Cancel"))
        Assert.Equal(Row1, Rows()(1))
        app.Answer(Sub() f5.ToolStripButton1.PerformClick(), "OK")
        ' After OK, columns 3 to 14 of row 1 are empty while Cutting and Saw stay, and rows 0 and
        ' 2 are untouched.
        Assert.Equal({Row0, "10|Cutting|Saw||||||||||||", Row2}, Rows())
    End Sub

    <Fact>
    Public Sub InsertRowBelowAddsARowOfTheSameOperation()
        Plan()
        Pick(3, 0)
        ' With row 0 current, the new row lands at index 1 carrying only operation 10's three
        ' cells, and the former row 1 moves to index 2.
        app.Ui(Sub() f5.ToolStripButton6.PerformClick())
        Assert.Equal({Row0, "10|Cutting|Saw||||||||||||", Row1, Row2}, Rows())
        ' The new row's header reads 2 and its first cell's text colour is White, checked straight
        ' after the insert.
        Assert.Equal({"2", "White"}, app.Ui(Function() New String() {f5.DataGridView1.Rows(1).HeaderCell.Value, f5.DataGridView1(0, 1).Style.ForeColor.Name}))
    End Sub

    <Fact>
    Public Sub UndoPutsBackADeletedOrCutRowAndTheCutRowCanNoLongerBePasted()
        Plan()
        Pick(3, 0)
        ' Row 0 is one of two rows of operation 10, so the delete goes through and the undo button
        ' turns on.
        Assert.Equal("Row deleting|Would you like to delete selected row?", app.Answer(Sub() f5.ToolStripButton5.PerformClick(), "OK"))
        Assert.Equal({Row1, Row2}, Rows())
        Assert.True(app.Ui(Function() f5.ToolStripButton12.Enabled))
        app.Ui(Sub() f5.ToolStripButton12.PerformClick())
        ' Undo puts the deleted row back at its old index 0, not at the end.
        Assert.Equal({Row0, Row1, Row2}, Rows())

        Pick(3, 1)
        ' Row 1 is again a second row of operation 10, so the cut is allowed.
        Assert.Equal("Row cutting|Would you like to cut selected row?", app.Answer(Sub() f5.ToolStripButton3.PerformClick(), "OK"))
        Assert.Equal({Row0, Row2}, Rows())
        app.Ui(Sub() f5.ToolStripButton12.PerformClick())
        Assert.Equal({Row0, Row1, Row2}, Rows())
        ' Undoing the cut turns off both paste and undo, so the row that came back can't also be
        ' pasted.
        Assert.Equal({False, False}, app.Ui(Function() New Boolean() {f5.ToolStripButton11.Enabled, f5.ToolStripButton12.Enabled}))
    End Sub

    <Fact>
    Public Sub CopiedOrCutRowIsPastedOnceAndOnlyIntoItsOwnOperationsBlock()
        Plan()
        Pick(3, 0)
        ' Copies row 0 without removing it.
        app.Ui(Sub() f5.ToolStripButton4.PerformClick())
        Pick(3, 2)
        ' Row 2 belongs to operation 20, so the paste is refused: rows stay as they were and the
        ' status names the source operation.
        app.Ui(Sub() f5.ToolStripButton11.PerformClick())
        Assert.Equal({Row0, Row1, Row2}, Rows())
        Assert.Equal("YOU CAN PASTE THIS ROW ONLY TO BLOCK OF OPERATION 10 CUTTING|IndianRed", Status())
        Pick(3, 1)
        ' Inside operation 10's block the copy is added below the current row, at index 2, so Row0
        ' appears twice.
        app.Ui(Sub() f5.ToolStripButton11.PerformClick())
        Assert.Equal({Row0, Row1, Row0, Row2}, Rows())

        Pick(3, 0)
        ' Cutting row 0 leaves {Row1, Row0, Row2} and turns paste on.
        app.Answer(Sub() f5.ToolStripButton3.PerformClick(), "OK")
        Assert.True(app.Ui(Function() f5.ToolStripButton11.Enabled))
        Pick(3, 1)
        app.Ui(Sub() f5.ToolStripButton11.PerformClick())
        ' Pasted below the current row 1, the cut row lands at index 2; both buttons then go off,
        ' so it can't be pasted a second time.
        Assert.Equal({Row1, Row0, Row0, Row2}, Rows())
        Assert.Equal({False, False}, app.Ui(Function() New Boolean() {f5.ToolStripButton11.Enabled, f5.ToolStripButton12.Enabled}))
    End Sub

    <Fact>
    Public Sub LastRowOfAnOperationIsNeitherDeletedNorCut()
        Plan()
        ' The first element of TabWytnij is read before and after, so a refused cut shows by
        ' leaving it as it was.
        Dim clip As Object = app.Ui(Function() f5.TabWytnij(0))
        Pick(3, 2)
        ' Row 2 is operation 20's only row, so the delete is refused with this message.
        app.Answer(Sub() f5.ToolStripButton5.PerformClick(), "OK")
        Assert.Equal("YOU CAN NOT DELETE THE ONLY ROW FOR THIS OPERATION. GO TO THE PROCESS FLOW DIAGRAM TO DELETE OPERATION|IndianRed", Status())
        ' The cut of the same row is refused too: the rows and TabWytnij(0) stay unchanged.
        app.Answer(Sub() f5.ToolStripButton3.PerformClick(), "OK")
        Assert.Equal({Row0, Row1, Row2}, Rows())
        Assert.Equal(clip, app.Ui(Function() f5.TabWytnij(0)))
    End Sub

    <Fact>
    Public Sub DeletedCellContentIsRestoredAndOperationCellsAreKept()
        Plan()
        Pick(1, 0)
        ' Column 1 holds the operation name, so emptying it does nothing and row 0 stays Row0.
        app.Ui(Sub() f5.UsuńToolStripMenuItem.PerformClick())
        Pick(8, 1)
        ' Column 8 of row 1 is emptied; this Gauge is what the restore item gives back.
        app.Ui(Sub() f5.UsuńToolStripMenuItem.PerformClick())
        Assert.Equal({Row0, "10|Cutting|Saw|2|||||||||||", Row2}, Rows())
        app.Ui(Sub() f5.PrzywrocDaneKomorki.PerformClick())
        Assert.Equal({Row0, Row1, Row2}, Rows())
        ' One restore uses up the kept content, so the item turns off.
        Assert.False(app.Ui(Function() f5.PrzywrocDaneKomorki.Enabled))
        ' A row inserted above it since does not move the value into another row.
        Pick(8, 1)
        app.Ui(Sub() f5.UsuńToolStripMenuItem.PerformClick())
        Pick(3, 0)
        app.Ui(Sub()
                   f5.ToolStripButton6.PerformClick()
                   f5.PrzywrocDaneKomorki.PerformClick()
               End Sub)
        ' Gauge returns to index 2, where its row now is, and the new row at index 1 stays empty.
        Assert.Equal({Row0, "10|Cutting|Saw||||||||||||", Row1, Row2}, Rows())
    End Sub

    <Fact>
    Public Sub CtrlCCtrlVAndDeleteWorkOnCellsButNotOnTheOperationColumns()
        Plan()
        Pick(8, 0)
        ' Copies Caliper from (8,0).
        Press(Keys.Control Or Keys.C)
        Pick(11, 2)
        ' Pasted into column 11 of row 2, a free column of operation 20.
        Press(Keys.Control Or Keys.V)
        Pick(1, 2)
        ' Paste and Delete on column 1 of row 2 leave Welding as it was.
        Press(Keys.Control Or Keys.V)
        Press(Keys.Delete)
        Pick(8, 1)
        ' Delete empties Gauge, and the restore below brings it back, so the key keeps the content
        ' for restoring as the menu item does.
        Press(Keys.Delete)
        ' Row 2 gains Caliper at index 11: eight bars after "3", then three empty cells.
        Assert.Equal({Row0, "10|Cutting|Saw|2|||||||||||", "20|Welding|Robot|3||||||||Caliper|||"}, Rows())
        app.Ui(Sub() f5.PrzywrocDaneKomorki.PerformClick())
        Assert.Equal("Gauge", app.Ui(Function() f5.DataGridView1(8, 1).Value))
    End Sub

    ''' <summary>Clicks the middle of the find box and types the text into the control there, as a user does.</summary>
    Private Sub Szukaj(ByVal tekst As String)
        app.Ui(Sub()
                   ' TextBox1's Bounds are in ToolStrip1's coordinates, so the centre of the box
                   ' finds the control ToolStrip1 holds there, which is the one that is focused
                   ' and typed into.
                   Dim b As Rectangle = f5.TextBox1.Bounds
                   Dim Pole As Control = f5.ToolStrip1.GetChildAtPoint(New Point(b.X + b.Width \ 2, b.Y + b.Height \ 2))
                   Pole.Focus()
                   For Each znak As Char In tekst
                       ' Each character goes to TextBox's protected WndProc as a message with its
                       ' code in wParam, so the search starts from the typing itself, with no
                       ' button pressed.
                       GetType(TextBox).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Pole, {Message.Create(Pole.Handle, &H102, New IntPtr(AscW(znak)), IntPtr.Zero)})
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub FindAndFindNextSelectVisibleCellsContainingTheText()
        Plan()
        app.Ui(Sub()
                   ' A lowercase and an uppercase match are planted; the find ignores case, yet
                   ' (12,0) is never selected although it comes first in row order.
                   f5.DataGridView1(12, 0).Value = "gauge sheet"
                   f5.DataGridView1(11, 2).Value = "GAUGE check"
               End Sub)
        Dim cell As Func(Of String) = Function() app.Ui(Function() f5.DataGridView1.CurrentCell.ColumnIndex & "," & f5.DataGridView1.CurrentCell.RowIndex)
        Try
            Szukaj("gauge")
            ' The first match is Gauge at (8,1).
            Assert.Equal("8,1", cell())
            app.Ui(Sub() f5.ToolStripButton13.PerformClick())
            Assert.Equal("11,2", cell())
            app.Ui(Sub() f5.ToolStripButton13.PerformClick())
            ' At the last match, find next leaves the selection where it is rather than going back
            ' to (8,1).
            Assert.Equal("11,2", cell())
        Finally
            ' The text is cleared in Finally, so a test that follows doesn't start with this text
            ' in the box.
            app.Ui(Sub() f5.TextBox1.Text = "")
        End Try
    End Sub

    <Fact>
    Public Sub AutoFitTogglesRowsSizedToTheirContent()
        Plan()
        Dim mode As Func(Of DataGridViewAutoSizeRowsMode) = Function() app.Ui(Function() f5.DataGridView1.AutoSizeRowsMode)
        Dim before As DataGridViewAutoSizeRowsMode = mode()
        ' The expected mode comes from the starting one: AllCells goes to None and any other mode
        ' to AllCells, and a second click goes back.
        app.Ui(Sub() f5.ToolStripButton14.PerformClick())
        Assert.Equal(If(before = DataGridViewAutoSizeRowsMode.AllCells, DataGridViewAutoSizeRowsMode.None, DataGridViewAutoSizeRowsMode.AllCells), mode())
        app.Ui(Sub() f5.ToolStripButton14.PerformClick())
        Assert.Equal(before, mode())
    End Sub

    <Fact>
    Public Sub CellTextIsAddedToItsColumnsEntryListOnceAndPickedFromIt()
        Plan()
        Dim f7 As Form7 = app.Form(Of Form7)("Form7")
        Const Wpis As String = "Every shift (CP test)"
        Dim opening As Func(Of Boolean) =
            Function() app.Ui(Function()
                                  ' OnOpening is protected; invoking it runs the menu's Opening
                                  ' handlers, which set the two items' Enabled for the current
                                  ' cell.
                                  GetType(ToolStripDropDown).GetMethod("OnOpening", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f5.ContextMenuStrip1, {New ComponentModel.CancelEventArgs()})
                                  ' Both items must be on; And evaluates both sides.
                                  Return f5.ListaWpisow.Enabled And f5.DodajDoListyWpisówToolStripMenuItem.Enabled
                              End Function)
        Try
            Pick(9, 0)
            ' Column 9 gives false and column 10 gives true.
            Assert.False(opening())
            Pick(10, 1)
            Assert.True(opening())
            app.Ui(Sub() f5.DodajDoListyWpisówToolStripMenuItem.PerformClick())
            ' Adding from the empty cell (10,1) is refused.
            Assert.Equal("YOU CAN NOT ADD EMPTY CELL TO THE LIST|IndianRed", Status())
            app.Ui(Sub() f5.DataGridView1(10, 1).Value = Wpis)
            app.Ui(Sub() f5.DodajDoListyWpisówToolStripMenuItem.PerformClick())
            Assert.Equal("RECORD WAS ADDED TO THE LIST|Green", Status())
            ' A second add of the same text is refused.
            app.Ui(Sub() f5.DodajDoListyWpisówToolStripMenuItem.PerformClick())
            Assert.Equal("SELECTED TEXT EXIST ON THE LIST|IndianRed", Status())
            ' After two adds of the same text, Form7's list holds it once.
            Assert.Equal(1, app.Ui(Function() f7.DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Cells(1).Value = Wpis)))
            ' The entry is also saved to the settings file, prefixed by Cfrequency and set off by
            ' ~.
            Assert.Contains("Cfrequency~" & Wpis & "~", File.ReadAllText(Path.Combine(ProgramFixture.Root, "Settings", "Elements.txt")))

            Pick(10, 2)
            app.Ui(Sub() f5.ListaWpisow.PerformClick())
            ' The list opened from (10,2) is shown in the main form under column 10's list name.
            Assert.Equal("Defined list (Frequency)", app.Ui(Function() app.Main.ToolStripLabel5.Text))
            app.Ui(Sub()
                       app.Main.ListBox1.SelectedItem = Wpis
                       ' OnDoubleClick is protected; a double-click on the selected item writes it
                       ' into the current cell and hides the list.
                       GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app.Main.ListBox1, {EventArgs.Empty})
                   End Sub)
            Assert.Equal(Wpis, app.Ui(Function() f5.DataGridView1(10, 2).Value))
            Assert.False(app.Ui(Function() app.Main.ListBox1.Visible))
        Finally
            app.Ui(Sub()
                       ' ToList copies the matches first, so removing rows doesn't change the
                       ' collection being walked.
                       For Each r As DataGridViewRow In f7.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(x) x.Cells(1).Value = Wpis).ToList()
                           f7.DataGridView1.Rows.Remove(r)
                       Next
                       ' Saving the cleaned grid takes the test entry back out of Elements.txt for
                       ' later runs.
                       WindowsApplication1.My.MyProject.Forms.Form9.SaveGridDataInFile(f7.DataGridView1, Path.Combine(ProgramFixture.Root, "Settings", "Elements.txt"))
                   End Sub)
        End Try
    End Sub
End Class
