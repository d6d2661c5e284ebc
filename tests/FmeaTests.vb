Imports System.IO
Imports System.Reflection
Imports WindowsApplication1

''' <summary>The FMEA document (Form4) on a new project with operations 10 Cut and 20 Bend.</summary>
<Collection("Program")>
Public Class FmeaTests
    ''' <summary>
    ''' Shared fixture that drives the running program. All control access goes through its Ui call
    ''' on the UI thread.
    ''' </summary>
    Private ReadOnly app As ProgramFixture
    Private ReadOnly f4 As Form4
    ''' <summary>
    ''' The FMEA grid, read once on the UI thread in the constructor and used by every helper.
    ''' </summary>
    Private ReadOnly g As DataGridView

    Public Sub New(ByVal app As ProgramFixture)
        Me.app = app
        f4 = app.Form(Of Form4)("Form4")
        g = app.Ui(Function() f4.DatagridView1)
    End Sub

    Private Sub Projekt()
        app.NewProject()
        ' Each operation gets one FMEA row, so row 0 is 10 Cut and row 1 is 20 Bend, with Length
        ' and Angle in column 2.
        app.AddOperation("10", "Cut", func:="Length")
        app.AddOperation("20", "Bend", func:="Angle")
    End Sub

    ''' <summary>A second row of operation 10, inserted below its first, with "Crack" in column 3; current.</summary>
    Private Sub DrugiWiersz()
        Projekt()
        ' Inserts a row below row 0 and writes Crack into column 3 of that new row. The grid ends
        ' up as a blank row of 10, the Crack row of 10, and the row of 20, with the current cell
        ' on the Crack row.
        Na(3, 0)
        app.Ui(Sub() f4.ToolStripButton6.PerformClick())
        Wpisz(1, 3, "Crack")
        Na(3, 1)
    End Sub

    Private Sub Na(ByVal c As Integer, ByVal r As Integer)
        app.Ui(Sub() g.CurrentCell = g(c, r))
    End Sub

    ''' <summary>
    ''' kv holds column and value pairs for row r. For example, Wpisz(0, 9, "4", 12, "5") puts 4 in
    ''' column 9 and 5 in column 12 of the first row.
    ''' </summary>
    Private Sub Wpisz(ByVal r As Integer, ByVal ParamArray kv() As Object)
        app.Ui(Sub()
                   For i As Integer = 0 To kv.Length - 1 Step 2
                       g(kv(i), r).Value = kv(i + 1)
                   Next
               End Sub)
    End Sub

    Private Function Kolumna(ByVal c As Integer) As String()
        ' Empty cells come back as Nothing and cleared cells as "", and asserts rely on the
        ' difference.
        Return app.Ui(Function() g.Rows.Cast(Of DataGridViewRow).Select(Function(w) CStr(w.Cells(c).Value)).ToArray())
    End Function

    Private Function Komunikat() As String
        Return app.Ui(Function() app.Main.Komunikat.Text)
    End Function

    <Fact>
    Public Sub RatingsGiveTheRpnRedFromTheThresholdAndAnEmptyRatingClearsIt()
        Dim f7 As Form7 = app.Form(Of Form7)("Form7")
        ' The RPN threshold is saved so the Finally block can restore it for later tests.
        Dim prog As String = app.Ui(Function() f7.TextBox3.Text)
        Try
            Projekt()
            app.Ui(Sub() f7.TextBox3.Text = "140")
            Wpisz(0, 9, "4", 12, "5")
            Na(6, 0)
            app.Ui(Sub()
                       ' The rating cell is set through its combo box editor, as a user would.
                       ' With 4 and 5 already in columns 9 and 12, the expected RPN of 140 means
                       ' index 7 yields a rating of 7.
                       g.BeginEdit(True)
                       DirectCast(g.EditingControl, ComboBox).SelectedIndex = 7
                       g.EndEdit()
                   End Sub)
            ' At an RPN of 140 and a threshold of 140, the cell turns red.
            Assert.Equal({"140", "Red"}, app.Ui(Function() {CStr(g(13, 0).Value), g(13, 0).Style.BackColor.Name}))
            ' A threshold with text after its number counts by the number, in the FMEA and in the flow diagram's warning.
            app.Ui(Sub() f7.TextBox3.Text = "150x")
            ' With a threshold of 150, an RPN of 7×4×4 = 112 stays white.
            Wpisz(0, 12, "4")
            Assert.Equal("White", app.Ui(Function() g(13, 0).Style.BackColor.Name))
            Dim f3 As Form3 = app.Form(Of Form3)("Form3")
            ' Selecting operation 10 with a threshold of 100 makes Form3 show the RPN of 112 and
            ' its warning picture.
            Assert.Equal("112|True", app.Ui(Function()
                                                 f7.TextBox3.Text = "100x"
                                                 app.Main.TreeView1.SelectedNode = app.Main.TreeView1.Nodes(0).Nodes(1).Nodes(0)
                                                 Return f3.Label18.Text & "|" & f3.PictureBox3.Visible
                                             End Function))
            app.Ui(Sub() f7.TextBox3.Text = "140")
            Wpisz(0, 12, "4", 17, "2", 18, "3", 19, "10")
            ' The second triple 2×3×10 gives 60 in column 20. The first RPN of 112 stays white
            ' under the threshold of 140.
            Assert.Equal({"112", "White", "60"}, app.Ui(Function() {CStr(g(13, 0).Value), g(13, 0).Style.BackColor.Name, CStr(g(20, 0).Value)}))
            ' Emptying one rating of each triple clears both RPN values and leaves the first one
            ' white.
            Wpisz(0, 9, "", 18, "")
            Assert.Equal({Nothing, "White", Nothing}, app.Ui(Function() {CStr(g(13, 0).Value), g(13, 0).Style.BackColor.Name, CStr(g(20, 0).Value)}))
        Finally
            app.Ui(Sub() f7.TextBox3.Text = prog)
        End Try
    End Sub

    <Fact>
    Public Sub HoveringARatingShowsItsMeaningInTheStatusBar()
        Projekt()
        Wpisz(0, 6, "9", 9, "2")
        For Each c As Integer In {6, 9}
            app.Ui(Sub() app.Main.Komunikat.Text = "")
            ' The mouse is placed 5 px inside the cell. The status text should start with that
            ' column's name and its rating.
            Dim r As Rectangle = app.Ui(Function() g.GetCellDisplayRectangle(c, 0, False))
            app.Ui(Sub() ProgramFixture.Raise(g, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, r.X + 5, r.Y + 5, 0)))
            Assert.StartsWith(If(c = 6, "Severity = 9 ", "Occurrence 2 = "), Komunikat())
        Next
    End Sub

    <Fact>
    Public Sub RatingHeadersArePaintedRotated()
        Projekt()
        ' Rotated text starts 5 px above the header's bottom; the grid's own text is centred.
        Dim biale As Integer() = app.Ui(Function()
                                          ' The grid is drawn to a bitmap. In each header, a 14×6
                                          ' px window starting 5 px right of the left edge and 12
                                          ' px above the bottom is scanned, and pixels with red
                                          ' above 200 are counted.
                                          Dim b As New Bitmap(g.Width, g.Height)
                                          g.DrawToBitmap(b, New Rectangle(Point.Empty, b.Size))
                                          Return {6, 3}.Select(Function(c)
                                                                   Dim r As Rectangle = g.GetCellDisplayRectangle(c, -1, False)
                                                                   Return Enumerable.Range(r.X + 5, 14).Sum(Function(x) Enumerable.Range(r.Bottom - 12, 6).Count(Function(y) b.GetPixel(x, y).R > 200))
                                                               End Function).ToArray()
                                      End Function)
        ' Rating column 6 must have light pixels in that window, while column 3 must have none.
        Assert.True(biale(0) > 3 AndAlso biale(1) = 0, String.Join(",", biale))
    End Sub

    <Fact>
    Public Sub InsertRowAddsARowOfTheSameOperationBelow()
        Projekt()
        Na(3, 0)
        ' The inserted row copies the operation and its function from the row above.
        app.Ui(Sub() f4.ToolStripButton6.PerformClick())
        Assert.Equal({"10", "10", "20"}, Kolumna(0))
        Assert.Equal({"Length", "Length", "Angle"}, Kolumna(2))
        ' The copied operation cell has a white font.
        Assert.Equal("White", app.Ui(Function() g(0, 1).Style.ForeColor.Name))
    End Sub

    <Fact>
    Public Sub DemoVersionRefusesMoreThan25Rows()
        Projekt()
        Na(3, 0)
        ' The grid is grown to 26 rows. The next insert must then raise a message and leave the
        ' count at 26.
        Do While app.Ui(Function() g.Rows.Count) < 26
            app.Ui(Sub() f4.ToolStripButton6.PerformClick())
        Loop
        Assert.StartsWith("Dalmetro demo version limitation|", app.Answer(Sub() f4.ToolStripButton6.PerformClick(), "OK"))
        Assert.Equal(26, app.Ui(Function() g.Rows.Count))
    End Sub

    <Fact>
    Public Sub DeleteRowAndUndoRestoresIt()
        DrugiWiersz()
        ' Deletes the Crack row after confirming. The undo button restores it in place and
        ' disables itself.
        app.Answer(Sub() f4.ToolStripButton5.PerformClick(), "OK")
        Assert.DoesNotContain("Crack", Kolumna(3))
        app.Ui(Sub() f4.ToolStripButton12.PerformClick())
        Assert.Equal({Nothing, "Crack", Nothing}, Kolumna(3))
        Assert.False(app.Ui(Function() f4.ToolStripButton12.Enabled))
    End Sub

    <Fact>
    Public Sub TheLastRowOfAnOperationIsNotDeleted()
        Projekt()
        ' Row 1 is the only row of operation 20, so deleting it must be refused with a red
        ' message.
        Na(3, 1)
        app.Answer(Sub() f4.ToolStripButton5.PerformClick(), "OK")
        Assert.Equal({"10", "20"}, Kolumna(0))
        Assert.StartsWith("YOU CAN NOT DELETE THE ONLY ROW", Komunikat())
        Assert.Equal(Color.IndianRed, app.Ui(Function() app.Main.Komunikat.BackColor))
    End Sub

    <Fact>
    Public Sub CopyCutAndPasteARowWithinItsOperation()
        DrugiWiersz()
        ' Copying the Crack row and pasting with the current cell on it inserts a copy below, at
        ' row 2. That copy is then overwritten with Dent.
        app.Ui(Sub() f4.ToolStripButton4.PerformClick())
        app.Ui(Sub() f4.ToolStripButton11.PerformClick())
        Wpisz(2, 3, "Dent")
        Na(3, 2)
        ' Cuts the Dent row after confirming, then pastes below row 0. The order becomes blank,
        ' Dent, Crack, then operation 20.
        app.Answer(Sub() f4.ToolStripButton3.PerformClick(), "OK")
        Na(3, 0)
        app.Ui(Sub() f4.ToolStripButton11.PerformClick())
        Assert.Equal({Nothing, "Dent", "Crack", Nothing}, Kolumna(3))
        Assert.Equal({"10", "10", "10", "20"}, Kolumna(0))
        ' The paste button is disabled once a cut row has been pasted.
        Assert.False(app.Ui(Function() f4.ToolStripButton11.Enabled))
    End Sub

    <Fact>
    Public Sub PasteIntoAnotherOperationsBlockIsRefused()
        Projekt()
        Na(3, 0)
        app.Ui(Sub() f4.ToolStripButton4.PerformClick())
        Na(3, 1)
        ' Row 1 belongs to operation 20, so pasting operation 10's row there is refused and the
        ' row count stays the same.
        app.Ui(Sub() f4.ToolStripButton11.PerformClick())
        Assert.Equal({"10", "20"}, Kolumna(0))
        Assert.Equal("You can paste this row only to block of operation 10 Cut", Komunikat())
    End Sub

    <Fact>
    Public Sub ClearRowEmptiesItsCellsButKeepsTheOperation()
        Projekt()
        Wpisz(0, 3, "Crack", 6, "10", 9, "10", 12, "10", 14, "Check")
        Na(3, 0)
        app.Answer(Sub() f4.ToolStripButton1.PerformClick(), "OK")
        Assert.Equal({"10", "Cut", "Length"}, app.Ui(Function() {CStr(g(0, 0).Value), CStr(g(1, 0).Value), CStr(g(2, 0).Value)}))
        ' Columns 3 to 21 are emptied, while the operation number, name and function in columns 0
        ' to 2 stay.
        Assert.True(app.Ui(Function() Enumerable.Range(3, 19).All(Function(c) CStr(g(c, 0).Value) = "")))
        Assert.Equal("White", app.Ui(Function() g(13, 0).Style.BackColor.Name))
    End Sub

    <Fact>
    Public Sub FindAndFindNextSelectTheMatchingCells()
        Projekt()
        Wpisz(0, 8, "Burr")
        Wpisz(1, 10, "burr check")
        Na(0, 0)
        Try
            Assert.True(app.Ui(Function() f4.TextBox1.Width) >= 100)
            ' Typing searches at once and ignores case. BURR first selects Burr in row 0, column
            ' 8, and Find next moves to "burr check" in row 1, column 10.
            app.Ui(Sub() f4.TextBox1.Text = "BURR")
            Assert.Equal({0, 8}, app.Ui(Function() {g.CurrentCell.RowIndex, g.CurrentCell.ColumnIndex}))
            app.Ui(Sub() f4.ToolStripButton13.PerformClick())
            Assert.Equal({1, 10}, app.Ui(Function() {g.CurrentCell.RowIndex, g.CurrentCell.ColumnIndex}))
        Finally
            ' The search box is emptied again so other tests do not start with a search active.
            app.Ui(Sub() f4.TextBox1.Text = "")
        End Try
    End Sub

    <Fact>
    Public Sub AutoFitTogglesRowHeights()
        app.Ui(Sub() f4.ToolStripButton14.PerformClick())
        Assert.Equal(DataGridViewAutoSizeRowsMode.AllCells, app.Ui(Function() g.AutoSizeRowsMode))
        app.Ui(Sub() f4.ToolStripButton14.PerformClick())
        Assert.Equal(DataGridViewAutoSizeRowsMode.None, app.Ui(Function() g.AutoSizeRowsMode))
    End Sub

    <Fact>
    Public Sub RatingTablesShowOneAtATimeAboveTheGrid()
        ' Returns the visible child found 100 px inside PictureBox1's area, which is the control
        ' drawn on top there.
        Dim naWierzchu = Function() app.Ui(Function() f4.GetChildAtPoint(New Point(f4.PictureBox1.Left + 100, f4.PictureBox1.Top + 100), GetChildAtPointSkip.Invisible))
        app.Ui(Sub() f4.ToolStripButton9.PerformClick())
        Assert.Same(f4.PictureBox1, naWierzchu())
        app.Ui(Sub() f4.ToolStripButton8.PerformClick())
        Assert.Same(f4.PictureBox2, naWierzchu())
        ' Clicking the second rating table hides it, leaving the grid on top.
        app.Ui(Sub() ProgramFixture.Raise(f4.PictureBox2, "OnClick", EventArgs.Empty))
        Assert.Same(g, naWierzchu())
    End Sub

    <Fact>
    Public Sub DeletedCellContentCanBeRestored()
        Projekt()
        Wpisz(0, 8, "Burr")
        Na(8, 0)
        app.Ui(Sub() f4.UsuńToolStripMenuItem.PerformClick())
        Assert.Equal("", Kolumna(8)(0))
        Na(3, 1)
        ' Restoring with the current cell on another row still writes the value back to its own
        ' cell and disables the item.
        app.Ui(Sub() f4.PrzywrocDaneKomorki.PerformClick())
        Assert.Equal("Burr", Kolumna(8)(0))
        Assert.False(app.Ui(Function() f4.PrzywrocDaneKomorki.Enabled))
        ' A row inserted above it since does not move the value into another row.
        Wpisz(1, 8, "Dent")
        Na(8, 1)
        app.Ui(Sub() f4.UsuńToolStripMenuItem.PerformClick())
        Na(3, 0)
        app.Ui(Sub()
                   ' A row is inserted below row 0, which pushes Dent's row from index 1 to 2. The
                   ' restore must still follow the row, not its old index.
                   f4.ToolStripButton6.PerformClick()
                   f4.PrzywrocDaneKomorki.PerformClick()
               End Sub)
        Assert.Equal({"Burr", Nothing, "Dent"}, Kolumna(8))
    End Sub

    <Fact>
    Public Sub CtrlCCtrlVAndDeleteKeysCopyPasteAndEmptyACell()
        Projekt()
        Wpisz(0, 3, "Crack", 6, "7", 9, "4", 12, "5")
        Dim klawisz = Sub(k As Keys) app.Ui(Sub() ProgramFixture.Raise(g, "OnKeyDown", New KeyEventArgs(k)))
        Na(13, 0)
        klawisz(Keys.Control Or Keys.C)
        ' Copying the computed RPN copies its value, 7×4×5 = 140.
        Assert.Equal("140", app.Ui(Function() Clipboard.GetText()))
        Na(3, 0)
        klawisz(Keys.Control Or Keys.C)
        Assert.Equal("Crack", app.Ui(Function() Clipboard.GetText()))
        Na(4, 1)
        klawisz(Keys.Control Or Keys.V)
        Na(6, 1)
        klawisz(Keys.Control Or Keys.V)
        ' Pasting fills the text column 4. The rating column 6 does not take "Crack" and stays
        ' empty.
        Assert.Equal({"Crack", Nothing}, app.Ui(Function() {CStr(g(4, 1).Value), CStr(g(6, 1).Value)}))
        Na(4, 1)
        klawisz(Keys.Delete)
        Assert.Equal("", Kolumna(4)(1))
        ' Delete empties the cell and enables restoring its content.
        Assert.True(app.Ui(Function() f4.PrzywrocDaneKomorki.Enabled))
    End Sub

    <Fact>
    Public Sub ListOfEntriesShowsTheColumnsListAndADoubleClickFillsTheCell()
        Dim f7 As Form7 = app.Form(Of Form7)("Form7")
        Projekt()
        ' Adds an Fcause and an Feffect entry. Only the Fcause one should be offered for column 8.
        Dim wiersze As DataGridViewRow() = app.Ui(Function() {f7.DataGridView1.Rows(f7.DataGridView1.Rows.Add("Fcause", "Burr")), f7.DataGridView1.Rows(f7.DataGridView1.Rows.Add("Feffect", "Noise"))})
        Try
            Na(8, 0)
            app.Ui(Sub()
                       ' The context menu is shown at a point on the grid before its item is
                       ' clicked, then closed.
                       f4.ContextMenuStrip1.Show(g, New Point(50, 150))
                       f4.ListaWpisow.PerformClick()
                       f4.ContextMenuStrip1.Close()
                   End Sub)
            Dim lista As String() = app.Ui(Function() app.Main.ListBox1.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray())
            Assert.Contains("Burr", lista)
            Assert.DoesNotContain("Noise", lista)
            app.Ui(Sub() app.Main.ListBox1.SelectedItem = "Burr")
            app.Ui(Sub() ProgramFixture.Raise(app.Main.ListBox1, "OnDoubleClick", EventArgs.Empty))
            Assert.Equal("Burr", Kolumna(8)(0))
            Assert.True(app.Ui(Function() app.Main.TreeView1.Visible))
        Finally
            ' The two added rows are removed from the grid only, without saving Elements.txt.
            app.Ui(Sub() Array.ForEach(wiersze, Sub(w) f7.DataGridView1.Rows.Remove(w)))
        End Try
    End Sub

    <Fact>
    Public Sub AddToListOfEntriesSavesTheCellUnderItsKey()
        Dim f7 As Form7 = app.Form(Of Form7)("Form7")
        Dim plik As String = Path.Combine(ProgramFixture.Root, "Settings", "Elements.txt")
        ' The previous file content, or Nothing when the file was absent, lets the Finally block
        ' put the file back exactly.
        Dim bylo As String = If(File.Exists(plik), File.ReadAllText(plik), Nothing)
        Dim ile = Function() app.Ui(Function() f7.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(w) w.Cells(0).Value = "Fprevention" AndAlso w.Cells(1).Value = "Poka-yoke"))
        Try
            Projekt()
            Wpisz(0, 10, "Poka-yoke")
            Na(10, 0)
            app.Ui(Sub() f4.DodajDoListyWpisówToolStripMenuItem.PerformClick())
            Assert.Equal(1, ile())
            Assert.Contains("Fprevention~Poka-yoke~", File.ReadAllText(plik))
            ' Adding the same cell again adds no second row and reports that the text is already
            ' listed.
            app.Ui(Sub() f4.DodajDoListyWpisówToolStripMenuItem.PerformClick())
            Assert.Equal(1, ile())
            Assert.Equal("SELECTED TEXT EXIST ON THE LIST", Komunikat())
        Finally
            app.Ui(Sub()
                       For Each w As DataGridViewRow In f7.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(x) x.Cells(1).Value = "Poka-yoke").ToArray()
                           f7.DataGridView1.Rows.Remove(w)
                       Next
                   End Sub)
            If bylo Is Nothing Then File.Delete(plik) Else File.WriteAllText(plik, bylo)
        End Try
    End Sub

    <Fact>
    Public Sub ExportToExcelWritesTheGridsValues()
        Projekt()
        Wpisz(0, 3, "Crack", 6, "7", 9, "4", 12, "5")
        ' Lists the export files already in the working folder, so the new one can be found by
        ' difference. Single requires exactly one new file.
        Dim przed As String() = Directory.GetFiles(Directory.GetCurrentDirectory(), "Excel-*.txt")
        app.Answer(Sub() f4.ToolStripButton10.PerformClick(), "OK")
        Dim nowe As String() = Directory.GetFiles(Directory.GetCurrentDirectory(), "Excel-*.txt").Except(przed).ToArray()
        Try
            Dim linie As String() = File.ReadAllLines(Assert.Single(nowe))
            Assert.Contains("[History of Changes]", linie)
            Dim w As String() = linie.First(Function(l) l.StartsWith("10 Cut" & vbTab)).Split(vbTab)
            ' Operation number and name share the first field, so grid column c is field c−1.
            ' Column 2 gives Length in field 1, Crack is in field 2, the ratings 7, 4 and 5 are in
            ' fields 5, 8 and 11, and the RPN of 140 is in field 12.
            Assert.Equal({"Length", "Crack", "7", "4", "5", "140"}, {w(1), w(2), w(5), w(8), w(11), w(12)})
            Assert.Contains(linie, Function(l) l.StartsWith("20 Bend" & vbTab & "Angle" & vbTab))
            Assert.Equal("PROCESS FMEA EXPORT FINISHED", Komunikat())
        Finally
            Array.ForEach(nowe, AddressOf File.Delete)
        End Try
    End Sub

    <Fact>
    Public Sub EditingAComputedRpnRaisesNoError()
        Projekt()
        Wpisz(0, 6, "7", 9, "4", 12, "5", 17, "2", 18, "3", 19, "10")
        For Each k As Integer In {13, 20}
            ' Opening and closing an editor on each computed RPN must keep the values 140 and 60,
            ' and must write no errLog.txt.
            Na(k, 0)
            app.Ui(Sub()
                       g.BeginEdit(True)
                       g.EndEdit()
                   End Sub)
        Next
        Assert.Equal({"140", "60"}, app.Ui(Function() {CStr(g(13, 0).Value), CStr(g(20, 0).Value)}))
        Assert.False(File.Exists(Path.Combine(ProgramFixture.Root, "errLog.txt")))
    End Sub
End Class
