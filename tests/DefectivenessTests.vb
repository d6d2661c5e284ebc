Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports WindowsApplication1

''' <summary>Operation details (Form14: attachments, list of controls, defectiveness) and Form13's defectiveness matrix.</summary>
<Collection("Program")>
Public Class DefectivenessTests
    Private ReadOnly app As ProgramFixture
    ''' <summary>
    ''' Attachments folder of project T9, the name Projekt gives the new project; Plik and Zalacznik
    ''' build their paths under it.
    ''' </summary>
    Private ReadOnly Zal As String = Path.Combine(ProgramFixture.Root, "Attachments", "T9")

    Public Sub New(ByVal app As ProgramFixture)
        Me.app = app
    End Sub

    ''' <summary>Form14's default instance: only on the UI thread, inside app.Ui.</summary>
    Private ReadOnly Property F14 As Form14
        Get
            Return WindowsApplication1.My.MyProject.Forms.Form14
        End Get
    End Property

    ''' <summary>New project T9 with operations 10 Cut and 20 Bend (targets in Form3 column 9), operation 10 chosen in the project tree.</summary>
    Private Sub Projekt(Optional ByVal Zakladka As Integer = 2)
        app.NewProject()
        ' Attachments left by earlier tests are deleted, so each tree listing sees only this
        ' test's files.
        If Directory.Exists(Zal) Then Directory.Delete(Zal, True)
        ' T9 matches the folder in Zal.
        app.Ui(Sub() CType(Application.OpenForms("Form6"), Form6).TextBox1.Text = "T9")
        app.AddOperation("10", "Cut")
        app.AddOperation("20", "Bend")
        ' Targets are set before the operation is chosen, so Form14 opens with 97.5 for operation
        ' 10.
        Cele("97.5", "99")
        Operacja(0)
        app.Ui(Sub()
                   ' Form14's default instance outlives each test, so the comment box, the
                   ' repaired box and the tree's choice are reset here.
                   F14.TextBox2.Text = ""
                   F14.CheckBox1.Checked = False
                   F14.TreeView1.SelectedNode = Nothing
                   ' The tab is first set to a different index, so the second setting is always a
                   ' change; e.g. tab 2 goes 0 then 2, and tab 0 goes 1 then 0.
                   F14.TabControl1.SelectedIndex = (Zakladka + 1) Mod 3
                   F14.TabControl1.SelectedIndex = Zakladka
               End Sub)
    End Sub

    Private Sub Cele(ByVal c10 As String, ByVal c20 As String)
        app.Ui(Sub()
                   Dim f3 As Form3 = Application.OpenForms("Form3")
                   ' Row 0 is operation 10 and row 1 is operation 20, in the order AddOperation
                   ' added them.
                   f3.DataGridView1.Rows(0).Cells(9).Value = c10
                   f3.DataGridView1.Rows(1).Cells(9).Value = c20
               End Sub)
    End Sub

    Private Sub Operacja(ByVal i As Integer)
        ' Index i picks an operation under the project tree's second branch: 0 for 10, 1 for 20.
        app.Ui(Sub() app.Main.TreeView1.SelectedNode = app.Main.TreeView1.Nodes(0).Nodes(1).Nodes(i))
    End Sub

    Private Sub Dodaj(ByVal data As String, ByVal zmiana As String, ByVal typ As String, ByVal bledy As String, ByVal kontrola As String)
        app.Ui(Sub()
                   ' Date, shift, defect type, defect count and controlled quantity are filled in,
                   ' then Button2 stores the record; the comment and repaired boxes keep whatever
                   ' they hold.
                   F14.DateTimePicker1.Value = CDate(data)
                   F14.ComboBox1.Text = zmiana
                   F14.ComboBox2.Text = typ
                   F14.TextBox3.Text = bledy
                   F14.TextBox1.Text = kontrola
                   F14.Button2.PerformClick()
               End Sub)
    End Sub

    Private Function Plik(ByVal ParamArray czesci() As String) As String
        ' The parts are joined first, so Plik("Instructions", "10 a.txt") is Zal, then
        ' Instructions, then 10 a.txt.
        Return Path.Combine(Zal, Path.Combine(czesci))
    End Function

    Private Function Zalacznik(ByVal kategoria As String, ByVal nazwa As String) As String
        ' The category folder is made first; the file holds only "x", because only its name
        ' matters.
        Directory.CreateDirectory(Plik(kategoria))
        File.WriteAllText(Plik(kategoria, nazwa), "x")
        Return Plik(kategoria, nazwa)
    End Function

    Private Function Kolumna(ByVal g As Func(Of DataGridView), ByVal k As Integer) As String()
        ' The grid is fetched by a function inside app.Ui, so Form14's default instance is only
        ' read on the UI thread.
        Return app.Ui(Function() g().Rows.Cast(Of DataGridViewRow)().Select(Function(w) CStr(w.Cells(k).Value)).ToArray())
    End Function

    Private Function Wykres() As String()
        ' Each point is X and Y joined by =, in the series' order, which the chart test compares.
        Return app.Ui(Function() F14.Chart1.Series(0).Points.Select(Function(p) CStr(p.XValue & "=" & p.YValue)).ToArray())
    End Function

    ''' <summary>A click on a button cell of a grid, as the grid raises it.</summary>
    Private Sub Kliknij(ByVal g As DataGridView, ByVal k As Integer, ByVal w As Integer)
        ' OnCellContentClick is protected; invoking it raises CellContentClick for column k, row
        ' w, so callers run it inside app.Ui.
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {New DataGridViewCellEventArgs(k, w)})
    End Sub

    Private Sub Tree(ByVal i As Integer)
        ' The tests use node 0 for Instructions, 2 for MSA reports, 5 for Annual Revalidation and
        ' 6 for all attachments.
        app.Ui(Sub() F14.TreeView1.SelectedNode = F14.TreeView1.Nodes(i))
    End Sub

    <Fact>
    Public Sub TreeListsTheOperationsFilesOfACategoryOrAllAttachments()
        Projekt(0)
        Zalacznik("Instructions", "10 a.txt")
        Zalacznik("Instructions", "20 b.txt")
        Zalacznik("MSA reports", "10 c.txt")
        Tree(0)
        ' Only operation 10's file shows; 20 b.txt is left out.
        Assert.Equal({"10 a.txt"}, Kolumna(Function() F14.DataGridView2, 1))
        Tree(2)
        Assert.Equal({"10 c.txt"}, Kolumna(Function() F14.DataGridView2, 1))
        Tree(5)
        ' Choosing a category whose folder is missing creates that folder.
        Assert.True(Directory.Exists(Plik("Annual Revalidation")))
        Tree(6)
        ' The all node lists every operation's files, with the category folder in column 4.
        Assert.Equal({"10 a.txt", "20 b.txt", "10 c.txt"}, Kolumna(Function() F14.DataGridView2, 1))
        Assert.Equal({"Instructions", "Instructions", "MSA reports"}, Kolumna(Function() F14.DataGridView2, 4))
    End Sub

    <Fact>
    Public Sub AddAttachmentCopiesTheChosenFileIntoTheCategoryUnderTheOperationNumber()
        Projekt(0)
        Dim zrodlo As String = Path.Combine(Path.GetTempPath(), "report.txt")
        File.WriteAllText(zrodlo, "report")
        Tree(6)
        ' With the all node chosen there is no category to copy into, so adding stops with a
        ' message.
        app.Ui(Sub() F14.ToolStripButton1.PerformClick())
        Assert.Equal("SELECT THE ATTACHMENT CATEGORY", app.Ui(Function() app.Main.Komunikat.Text))
        Tree(5)
        ' ChooseFile answers the file dialog with zrodlo; the copy gets the operation number and a
        ' space in front of its name.
        Assert.True(app.ChooseFile(Sub() F14.ToolStripButton1.PerformClick(), zrodlo))
        Assert.Equal("report", File.ReadAllText(Plik("Annual Revalidation", "10 report.txt")))
        Assert.Equal({"10 report.txt"}, Kolumna(Function() F14.DataGridView2, 1))
        Assert.Equal("THE ATTACHMENT HAS BEEN ADDED", app.Ui(Function() app.Main.Komunikat.Text))
    End Sub

    <Fact>
    Public Sub OpenStartsTheAttachment()
        Projekt(0)
        ' Mono starts an executable file itself; a script attachment shows that the file was started.
        Dim znak As String = Path.Combine(Path.GetTempPath(), "opened.txt")
        ' File.Delete doesn't throw for a missing file; removing an old marker keeps an earlier
        ' run from making this test pass.
        File.Delete(znak)
        File.WriteAllText(Zalacznik("Instructions", "10 open.sh"), "#!/bin/sh" & vbLf & "echo opened > '" & znak & "'" & vbLf)
        ' chmod +x is run to completion before the click.
        Process.Start(New ProcessStartInfo("chmod", "+x """ & Plik("Instructions", "10 open.sh") & """") With {.UseShellExecute = False}).WaitForExit()
        Tree(0)
        ' Column 2 of row 0 is the open button.
        app.Ui(Sub() Kliknij(F14.DataGridView2, 2, 0))
        ' The script runs apart from the test, so the marker is polled up to 100 times, 50 ms
        ' apart, which is five seconds.
        For i As Integer = 1 To 100
            If File.Exists(znak) Then Exit For
            Thread.Sleep(50)
        Next
        Assert.True(File.Exists(znak))
    End Sub

    <Fact>
    Public Sub RemoveDeletesTheAttachmentOnlyAfterConfirmation()
        Projekt(0)
        Dim z As String = Zalacznik("Instructions", "10 old.txt")
        Tree(0)
        ' Column 5 is the remove button; Cancel keeps the file.
        Assert.Equal("Attachment removing|Would you like to remove the attachment 10 old.txt ?", app.Answer(Sub() Kliknij(F14.DataGridView2, 5, 0), "Cancel"))
        Assert.True(File.Exists(z))
        app.Answer(Sub() Kliknij(F14.DataGridView2, 5, 0), "OK")
        Assert.False(File.Exists(z))
        Assert.Empty(Kolumna(Function() F14.DataGridView2, 1))
    End Sub

    <Fact>
    Public Sub AddDataStoresARecordAndShowsTheRecordsOfItsDate()
        Projekt()
        app.Ui(Sub()
                   F14.TextBox2.Text = "note"
                   F14.CheckBox1.Checked = True
               End Sub)
        ' Shift 2, type Scratch, 2 defects and 100 controlled, with the note and the repaired box
        ' set.
        Dodaj("2024-03-01", "2", "Scratch", "2", "100")
        app.Ui(Sub() F14.CheckBox1.Checked = False)
        ' Without a controlled quantity nothing is stored and this message shows.
        Dodaj("2024-03-02", "1", "Dent", "1", "")
        Assert.Equal("ENTER THE QUANTITY CONTROLLED AND THE QUANTITY OF DEFECTS", app.Ui(Function() app.Main.Komunikat.Text))
        Dodaj("2024-03-02", "1", "Dent", "1", "50")
        ' Records go to General\10.txt one per line in entry order: date, shift, type, defects,
        ' repaired, comment, 10, two empty fields, controlled and a trailing ~; the note stays on
        ' the second record because TextBox2 was not cleared.
        Assert.Equal("2024-03-01~2~Scratch~2~TRUE~note~10~~~100~" & vbCrLf & "2024-03-02~1~Dent~1~FALSE~note~10~~~50~" & vbCrLf, File.ReadAllText(Plik("General", "10.txt")))
        ' The grid shows only records of the picker's date, which is 2024-03-02 after the last
        ' add.
        Assert.Equal({"Dent"}, Kolumna(Function() F14.DataGridView3, 2))
        app.Ui(Sub() F14.DateTimePicker1.Value = #3/1/2024#)
        Assert.Equal({"Scratch"}, Kolumna(Function() F14.DataGridView3, 2))
    End Sub

    <Fact>
    Public Sub DeleteDataRemovesTheSelectedRecordFromTheFile()
        Projekt()
        Dodaj("2024-03-02", "1", "A", "1", "10")
        Dodaj("2024-03-01", "1", "B", "2", "10")
        Dodaj("2024-03-02", "1", "C", "3", "10")
        app.Ui(Sub()
                   F14.DataGridView3.Rows(1).Selected = True
                   F14.Button4.PerformClick()
               End Sub)
        ' Rows 0 and 1 were A and C, the 2024-03-02 records; deleting C leaves A on screen and
        ' leaves A and B in the file, in their order.
        Assert.Equal({"A"}, Kolumna(Function() F14.DataGridView3, 2))
        Assert.Equal("2024-03-02~1~A~1~FALSE~~10~~~10~" & vbCrLf & "2024-03-01~1~B~2~FALSE~~10~~~10~" & vbCrLf, File.ReadAllText(Plik("General", "10.txt")))
    End Sub

    <Fact>
    Public Sub ChartShowsDefectsPerTypeAsParetoOrInEntryOrder()
        Projekt()
        Dodaj("2024-03-01", "1", "A", "2", "100")
        Dodaj("2024-03-01", "1", "B", "5", "100")
        Dodaj("2024-03-01", "2", "A", "1", "100")
        Dodaj("2024-03-01", "2", "C", "4", "100")
        ' Per-type sums are A 2+1=3, B 5 and C 4; the Pareto order sorts them descending.
        Assert.Equal({"B=5", "C=4", "A=3"}, Wykres())
        app.Ui(Sub() F14.RadioButton2.Checked = True)
        Try
            ' RadioButton2 keeps the order of first entry: A, B, C.
            Assert.Equal({"A=3", "B=5", "C=4"}, Wykres())
        Finally
            ' Form14 outlives the test, so the Pareto choice is put back.
            app.Ui(Sub() F14.RadioButton1.Checked = True)
        End Try
    End Sub

    <Fact>
    Public Sub TargetLabelShowsTheOperationsTarget()
        Projekt()
        ' Operation 10's target, 97.5, set by Cele.
        Assert.Equal("97.5", app.Ui(Function() F14.ToolStripLabel2.Text))
    End Sub

    <Fact>
    Public Sub ExportRawDataPutsTheShownRecordsOnASheet()
        Projekt()
        Dodaj("2024-03-01", "1", "A", "2", "100")
        Dodaj("2024-03-01", "2", "B", "3", "90")
        ' Export files already in the working directory are noted first, so Single finds exactly
        ' the one file this click writes.
        Dim przed As String() = Directory.GetFiles(Directory.GetCurrentDirectory(), "Excel-*.txt")
        app.Ui(Sub() F14.ToolStripButton6.PerformClick())
        Dim arkusz As String = Directory.GetFiles(Directory.GetCurrentDirectory(), "Excel-*.txt").Except(przed).Single()
        Try
            ' The first line names the sheet; the rest are tab-separated, with three empty
            ' headings between Comment and Controlled, and each record's 10 sits under the first
            ' of them.
            Assert.Equal({"[Sheet1]", "Date" & vbTab & "Shift" & vbTab & "Defect type" & vbTab & "Defects quantity" & vbTab & "Repaired" & vbTab & "Comment" & vbTab & vbTab & vbTab & vbTab & "Controlled",
                          "2024-03-01" & vbTab & "1" & vbTab & "A" & vbTab & "2" & vbTab & "FALSE" & vbTab & vbTab & "10" & vbTab & vbTab & vbTab & "100",
                          "2024-03-01" & vbTab & "2" & vbTab & "B" & vbTab & "3" & vbTab & "FALSE" & vbTab & vbTab & "10" & vbTab & vbTab & vbTab & "90"}, File.ReadAllLines(arkusz))
        Finally
            ' The sheet is deleted even when an assertion fails.
            File.Delete(arkusz)
        End Try
    End Sub

    <Fact>
    Public Sub PreviousAndNextMoveToTheNeighbouringOperationAndRefreshEveryTab()
        Projekt(0)
        Zalacznik("Instructions", "10 a.txt")
        Zalacznik("Instructions", "20 b.txt")
        Tree(0)
        ' ToolStripButton3 moves to operation 20 on the attachments tab.
        app.Ui(Sub() F14.ToolStripButton3.PerformClick())
        Assert.Equal({"20 b.txt"}, Kolumna(Function() F14.DataGridView2, 1))
        ' At the last operation, next stays on 20 Bend.
        app.Ui(Sub() F14.ToolStripButton3.PerformClick())
        Assert.Equal("20 Bend", app.Ui(Function() F14.Label2.Text))
        app.Ui(Sub() F14.ToolStripButton2.PerformClick())
        Assert.Equal({"10 a.txt"}, Kolumna(Function() F14.DataGridView2, 1))
        app.Ui(Sub() F14.TabControl1.SelectedIndex = 1)
        ' On tab 1, ToolStripButton4 and ToolStripButton5 step next and previous; column 0 shows
        ' the operation number.
        app.Ui(Sub() F14.ToolStripButton4.PerformClick())
        Assert.Equal({"20"}, Kolumna(Function() F14.DataGridView1, 0))
        app.Ui(Sub() F14.ToolStripButton5.PerformClick())
        Assert.Equal({"10"}, Kolumna(Function() F14.DataGridView1, 0))
        app.Ui(Sub() F14.TabControl1.SelectedIndex = 2)
        ' A record dated today on operation 10.
        Dodaj(Format(Today, "yyyy-MM-dd"), "1", "A", "1", "10")
        ' ToolStripButton7 shows operation 20 with its target 99 and none of 10's records;
        ' ToolStripButton8 then returns to A.
        app.Ui(Sub() F14.ToolStripButton7.PerformClick())
        Assert.Equal({"20 Bend", "99"}, app.Ui(Function() {F14.Label2.Text, F14.ToolStripLabel2.Text}))
        Assert.Empty(Kolumna(Function() F14.DataGridView3, 2))
        app.Ui(Sub() F14.ToolStripButton8.PerformClick())
        Assert.Equal({"A"}, Kolumna(Function() F14.DataGridView3, 2))
    End Sub

    ''' <summary>
    ''' Operation 10: 2024-03-01 shift 1 controlled 80 then 100 (the last counts), defects 2+3; 2024-03-02 controlled 50, defects 1.
    ''' Operation 20: 2024-03-01 controlled 200, no defects; 2024-03-02 shifts 1 and 2 controlled 100 each, defects 4+1.
    ''' </summary>
    Private Sub Dane()
        Projekt()
        Dodaj("2024-03-01", "1", "A", "2", "80")
        Dodaj("2024-03-01", "1", "B", "3", "100")
        Dodaj("2024-03-02", "1", "A", "1", "50")
        Operacja(1)
        Dodaj("2024-03-01", "2", "A", "0", "200")
        Dodaj("2024-03-02", "1", "B", "4", "100")
        Dodaj("2024-03-02", "2", "B", "1", "100")
    End Sub

    ''' <summary>Opens the defectiveness matrix (FPY or PPM), refreshes it for the range and gives column 4.</summary>
    Private Function Macierz(ByVal od As Date, ByVal do_ As Date, ByVal fpy As Boolean) As String()
        ' Form7's radio buttons pick the measure before the matrix opens: RadioButton2 for FPY,
        ' RadioButton1 for PPM.
        Dim f7 As Form7 = app.Form(Of Form7)("Form7")
        Dim f13 As Form13 = app.Form(Of Form13)("Form13")
        app.Ui(Sub()
                   f7.RadioButton1.Checked = Not fpy
                   f7.RadioButton2.Checked = fpy
                   ' ToolStripButton15 on the main form opens the matrix; then the range is set
                   ' and Button2 recalculates.
                   app.Main.ToolStripButton15.PerformClick()
                   f13.DateTimePicker1.Value = od
                   f13.DateTimePicker2.Value = do_
                   f13.Button2.PerformClick()
               End Sub)
        Return Kolumna(Function() f13.DataGridView1, 4)
    End Function

    Private Sub Fpy()
        app.Ui(Sub() CType(Application.OpenForms("Form7"), Form7).RadioButton2.Checked = True)
    End Sub

    <Fact>
    Public Sub MatrixGivesFpyAndPpmForARangeOfOneDateAndOfBoth()
        Dane()
        Try
            ' On 2024-03-01, operation 10 counts the last controlled value of shift 1, 100,
            ' against 2+3=5 defects, giving 95; operation 20 has 200 controlled and no defects,
            ' giving 100.
            Assert.Equal({"95", "100"}, Macierz(#3/1/2024#, #3/1/2024#, True))
            ' Over both dates, operation 10 has 100+50=150 controlled and 6 defects, giving 96;
            ' operation 20 has 200+100+100=400 and 5, giving 98.75, written with CStr so it
            ' follows the culture's decimal separator.
            Assert.Equal({"96", CStr(98.75)}, Macierz(#3/1/2024#, #3/2/2024#, True))
            ' PPM is defects per million controlled: 5/100 gives 50000.
            Assert.Equal({"50000", "0"}, Macierz(#3/1/2024#, #3/1/2024#, False))
            ' 6/150 gives 40000 and 5/400 gives 12500.
            Assert.Equal({"40000", "12500"}, Macierz(#3/1/2024#, #3/2/2024#, False))
            Dim f13 As Form13 = app.Form(Of Form13)("Form13")
            ' The chart has one point per operation, with X the operation number and Y the PPM of
            ' the last refresh.
            Assert.Equal({"10=40000", "20=12500"}, app.Ui(Function() f13.Chart1.Series(0).Points.Select(Function(p) CStr(p.XValue & "=" & p.YValue)).ToArray()))
        Finally
            ' The last Macierz call leaves PPM chosen, so FPY is put back for later tests.
            Fpy()
        End Try
    End Sub

    <Fact>
    Public Sub EmptyRangeLeavesTheResultsAndTheChartEmpty()
        Dane()
        ' February holds no record, so column 4 is empty for both operations.
        Assert.Equal({"", ""}, Macierz(#2/1/2024#, #2/29/2024#, True))
        Dim f13 As Form13 = app.Form(Of Form13)("Form13")
        Assert.Equal(0, app.Ui(Function() f13.Chart1.Series(0).Points.Count))
    End Sub

    <Fact>
    Public Sub ResultWorseThanTheTargetIsRed()
        Dane()
        Dim f13 As Form13 = app.Form(Of Form13)("Form13")
        Dim Kolory As Func(Of Color()) = Function() app.Ui(Function() f13.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(w) w.Cells(4).Style.ForeColor).ToArray())
        Try
            ' FPY 95 is below the target of 96 and shows red; 100 reaches 99 and shows black.
            Cele("96", "99")
            Macierz(#3/1/2024#, #3/1/2024#, True)
            Assert.Equal({Color.Red, Color.Black}, Kolory())
            ' For PPM a higher value is worse: 40000 is under 60000 and black, while 12500 is
            ' above 0 and red.
            Cele("60000", "0")
            Macierz(#3/1/2024#, #3/2/2024#, False)
            Assert.Equal({Color.Black, Color.Red}, Kolory())
        Finally
            Fpy()
        End Try
    End Sub

    <Fact>
    Public Sub MoreFunctionsShowsAndDeletesTheChosenOperationsRecords()
        Projekt()
        ' X on 2024-03-01 and A on 2024-03-02 go to operation 10; ToolStripButton7 then moves
        ' Form14 to operation 20, which gets B.
        Dodaj("2024-03-01", "1", "X", "1", "10")
        Dodaj("2024-03-02", "1", "A", "1", "10")
        app.Ui(Sub() F14.ToolStripButton7.PerformClick())
        Dodaj("2024-03-02", "1", "B", "1", "10")
        ' Form3's ToolStripButton3, with operation 10 still chosen in the project tree, brings
        ' Form14 back to 10 with its target and A, the record of the picker's date.
        app.Ui(Sub() CType(Application.OpenForms("Form3"), Form3).ToolStrip1.Items("ToolStripButton3").PerformClick())
        Assert.Equal({"10 Cut", "97.5", "A"}, app.Ui(Function() {F14.Label2.Text, F14.ToolStripLabel2.Text, CStr(F14.DataGridView3.Rows(0).Cells(2).Value)}))
        app.Ui(Sub()
                   F14.DataGridView3.Rows(0).Selected = True
                   F14.Button4.PerformClick()
               End Sub)
        ' Deleting A leaves only X in 10.txt, and 20.txt keeps B.
        Assert.StartsWith("2024-03-01~1~X~", File.ReadAllText(Plik("General", "10.txt")))
        Assert.Single(File.ReadAllLines(Plik("General", "10.txt")))
        Assert.StartsWith("2024-03-02~1~B~", File.ReadAllText(Plik("General", "20.txt")))
    End Sub
End Class
