' Turns the working grids of other open forms into report views when toolbar buttons on the main
' form are clicked. The FMEA grid on Form4 feeds an RPN action list and chart on Form11. The
' process grid on Form3 feeds three different tables that share the one grid on Form13: special
' characteristics, process flow with cycle times, and process defectiveness. Forms are looked up
' by name in Application.OpenForms, and Form7's CheckBox12 picks English over Polish text
' throughout. Because Form13 is reused, each of its three builders sets which labels, text boxes
' and date pickers show before it fills rows, and any runtime error jumps to ErrLog with the
' handler's name.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports Excel = Microsoft.Office.Interop.Excel


Partial Public Class Main
    Inherits System.Windows.Forms.Form


#Region "Definicje funkcji"


    ''' <summary>
    ''' Fills Form11 with FMEA rows that carry both an RPN and a recommended action, sorts them by
    ''' RPN from highest down, and draws the same order as a chart.
    ''' </summary>
    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        On Error GoTo ErrHandler
        Dim wiersznumer As Integer
        ' wysokosc tracks the tallest auto-sized row so every row can be set to one height later;
        ' liczba counts the rows copied and feeds the heading.
        Dim wysokosc As Integer, liczba As Integer


        Dim Czcionka As Int16


        ' If Form4, Form7 or Form11 is not open, CType gives Nothing and the first member access
        ' jumps to ErrHandler.
        Dim f4 As Form4 = CType(Application.OpenForms("Form4"), Form4)
        Dim f7 As Form7 = CType(Application.OpenForms("Form7"), Form7)
        Dim f11 As Form11 = CType(Application.OpenForms("Form11"), Form11)

        LicznikTimer = 999 'ustawienie przeniesienia kursora myszy na 1 wiersz

        Form8.Hide()
        Form9.Hide()

        ' An empty FMEA grid shows a red message and enables Timer1 instead of building a list;
        ' Form11 is left as it was.
        If f4.DatagridView1.Rows.Count = 0 Then
            Komunikat.BackColor = System.Drawing.Color.IndianRed
            Timer1.Enabled = True
            If f7.CheckBox12.Checked = False Then
                Komunikat.Text = UCase("Dokument FMEA nie zawiera wpisów")
            Else
                Komunikat.Text = UCase("FMEA document has not got any record")
            End If
            Exit Sub
        End If

        ' Layout of the main form is suspended for the fill, and ErrHandler resumes it as well, so
        ' the suspend and resume stay paired when a row fails.
        Me.SuspendLayout()

        ' Setting Minimized before Maximized makes the maximize a real state change even when
        ' Form11 was already maximized.
        f11.WindowState = FormWindowState.Minimized
        f11.BringToFront()

        f11.WindowState = FormWindowState.Maximized
        ' Old rows are cleared so repeated clicks rebuild the list rather than append to it;
        ' AllCells sizing makes each new row fit its text while rows are added.
        f11.DataGridView1.Rows.Clear()
        f11.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells


        For wiersznumer = 0 To f4.DatagridView1.Rows.Count - 1

            ' Only rows with both a recommended action in cell 14 and an RPN in cell 13 are
            ' listed.
            If f4.DatagridView1.Rows(wiersznumer).Cells(14).Value <> Nothing And f4.DatagridView1.Rows(wiersznumer).Cells(13).Value <> Nothing Then
                liczba = liczba + 1

                Dim Numer As String = CType(f4.DatagridView1.Rows(wiersznumer).Cells(0).Value, String)
                Dim Operacja As String = CType(f4.DatagridView1.Rows(wiersznumer).Cells(1).Value, String)
                Dim ProduktOp As String = CType(f4.DatagridView1.Rows(wiersznumer).Cells(3).Value, String)
                Dim SpcValue As Object = f4.DatagridView1.Rows(wiersznumer).Cells(6).Value
                Dim OcValue As Object = f4.DatagridView1.Rows(wiersznumer).Cells(9).Value
                Dim LzValue As Object = f4.DatagridView1.Rows(wiersznumer).Cells(12).Value
                ' A non-numeric RPN text makes this conversion raise, which ends the whole fill
                ' through ErrHandler and leaves the list partly built; the layout is resumed there.
                Dim RpnValue As Integer = CType(f4.DatagridView1.Rows(wiersznumer).Cells(13).Value, Integer)
                Dim Zalecenie As String = CType(f4.DatagridView1.Rows(wiersznumer).Cells(14).Value, String)
                Dim Odpowiedzialny As String = CType(f4.DatagridView1.Rows(wiersznumer).Cells(15).Value, String)
                Dim PodjeteDzialania As String = CType(f4.DatagridView1.Rows(wiersznumer).Cells(16).Value, String)
                Dim Severity As Object = f4.DatagridView1.Rows(wiersznumer).Cells(17).Value
                Dim Occurrence As Object = f4.DatagridView1.Rows(wiersznumer).Cells(18).Value
                Dim Detection As Object = f4.DatagridView1.Rows(wiersznumer).Cells(19).Value
                Dim RpnPoDzialaniach As Object = f4.DatagridView1.Rows(wiersznumer).Cells(20).Value
                Dim Status As String

                ' An RPN after the actions in cell 20 marks the action closed, and none marks it open.
                If RpnPoDzialaniach <> Nothing Then
                    If f7.CheckBox12.Checked = False Then
                        Status = "Zamknięta"
                    Else
                        Status = "Closed"
                    End If
                Else
                    If f7.CheckBox12.Checked = False Then
                        Status = "Otwarta"
                    Else
                        Status = "Open"
                    End If
                End If

                ' Source cells are remapped here: Form4's RPN from cell 13 lands in column 6 and
                ' the post-action RPN from cell 20 in column 13, leaving column 14 for the status
                ' text set below.
                Dim index As Integer = f11.DataGridView1.Rows.Add(Numer, Operacja, ProduktOp, SpcValue, OcValue, LzValue, RpnValue, Zalecenie, Odpowiedzialny, PodjeteDzialania, Severity, Occurrence, Detection, RpnPoDzialaniach)
                ' Closed actions get a green status cell and open ones a yellow one.
                If RpnPoDzialaniach <> Nothing Then
                    f11.DataGridView1.Rows(index).Cells(14).Value = Status
                    f11.DataGridView1.Rows(index).Cells(14).Style.BackColor = System.Drawing.Color.Green
                Else
                    f11.DataGridView1.Rows(index).Cells(14).Value = Status
                    f11.DataGridView1.Rows(index).Cells(14).Style.BackColor = System.Drawing.Color.Yellow
                End If

                ' wysokosc keeps the largest height auto-sizing gave any row, e.g. rows of 22, 40
                ' and 31 pixels leave 40.
                If f11.DataGridView1.Rows(index).Height > wysokosc Then
                    wysokosc = f11.DataGridView1.Rows(index).Height
                End If

                'zapis wiersza z DataGridView1 na którym jest podwójny klik - potrzebne do przeniesienia kursora na właściwy wiersz na formatce 3 lub 4 po clikcu w Form11.DataGridView
                f11.DataGridView1.Rows(index).Tag = wiersznumer

                ' The RPN cell turns red when it reaches the threshold typed in Form7's TextBox3:
                ' with 100 there, RPN 120 and 100 are red and 99 is not. Val of empty text is 0,
                ' which would mark every listed row.
                If RpnValue >= Val(f7.TextBox3.Text) Then
                    f11.DataGridView1.Rows(index).Cells(6).Style.BackColor = System.Drawing.Color.Red
                End If

            End If
        Next


        ' Auto-sizing is switched off here so the common height set in the chart loop below is
        ' kept.
        f11.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        Dim col As DataGridViewColumn = f11.DataGridView1.Columns(6)
        ' Column 6 holds Integer values, so the descending sort is numeric (120 before 99); row
        ' Tags move with their rows and still point to the Form4 source rows.
        f11.DataGridView1.Sort(col, ListSortDirection.Descending)

        Me.ResumeLayout()

        ' Old points are removed so that Points(w) below addresses the point just added in the
        ' same pass.
        f11.Chart1.Series(0).Points.Clear()

        ' More than 21 rows switches the point labels to a smaller font: 22 rows gives 21 > 20 and
        ' size 7, while 21 rows gives 20 and size 10.
        If f11.DataGridView1.Rows.Count - 1 > 20 Then
            Czcionka = 7
        Else
            Czcionka = 10
        End If

        ' Rows are read after sorting, so the chart follows the grid from highest RPN down, with
        ' the operation name from column 1 as X and the RPN from column 6 as Y.
        For w = 0 To f11.DataGridView1.Rows.Count - 1
            f11.DataGridView1.Rows(w).Height = wysokosc

            f11.Chart1.Series(0).Points.AddXY(f11.DataGridView1.Item(1, w).Value, f11.DataGridView1.Item(6, w).Value)
            f11.Chart1.Series(0).IsValueShownAsLabel = True
            f11.Chart1.Series(0).Points(w).Font = New Font("Times New Roman", Czcionka)
        Next

        f11.Chart1.Update()
        ' The chart is made visible only after all points are in.
        f11.Chart1.Visible = True
        f11.Chart1.ChartAreas(0).AxisY.Title = "RPN"

        ' A zero count means no FMEA row had both values, so the heading names the empty
        ' Recommended Actions column instead of showing a count.
        If liczba <> 0 Then
            If f7.CheckBox12.Checked = False Then
                f11.Label1.Text = "Lista akcji redukujących wskaźnik RPN (Liczba wierszy = " & liczba & ")"
            Else
                f11.Label1.Text = "List of Actions which reduce RPN (Rows Number = " & liczba & ")"
            End If
        Else
            If f7.CheckBox12.Checked = False Then
                f11.Label1.Text = "Lista akcji redukujących wskaźnik RPN (Brak wpisów w kolumnie ""Zalecane działania"" dokumentu FMEA)"
            Else
                f11.Label1.Text = "List of Actions reducing RPN (No records in ""Recommended Actions "" column in FMEA document)"
            End If
        End If
        TreeView1.SelectedNode = TreeView1.Nodes(0)

        f11.DataGridView1.ClearSelection()

        Exit Sub
ErrHandler:
        ' The error text and the handler name go to ErrLog; rows added before the failure stay in
        ' Form11.
        ErrLog(Err.Description, "Form1.ToolStripButton13_Click")
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Builds the special characteristics matrix on Form13 from Form3's grid, one output row per
    ''' cell whose value equals "TRUE"; a Form3 row with several such cells gives several matrix
    ''' rows.
    ''' </summary>
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        On Error GoTo ErrHandler

        ' wynik is Int16, so a new row index above 32767 raises an overflow and ends the fill in
        ' ErrHandler.
        Dim wynik As Int16

        Dim w1 As Integer
        Dim k As Integer


        Dim f3 As Form3 = CType(Application.OpenForms("Form3"), Form3)
        Dim f6 As Form6 = CType(Application.OpenForms("Form6"), Form6)
        Dim f7 As Form7 = CType(Application.OpenForms("Form7"), Form7)
        Dim f13 As Form13 = CType(Application.OpenForms("Form13"), Form13)

        Dim imgcell As New DataGridViewImageCell


        LicznikTimer = 999 'ustawienie przeniesienia kursora myszy na 1 wiersz

        Form8.Hide()
        Form9.Hide()

        ' Form13 is shared with the other two matrix builders, so this one hides the chart and the
        ' date pickers and shows the document header boxes that the defectiveness view hides.
        f13.Chart1.Visible = False
        f13.WindowState = FormWindowState.Normal
        f13.BringToFront()
        f13.WindowState = FormWindowState.Maximized
        f13.DataGridView1.Rows.Clear()

        f13.Label7.Visible = True
        f13.Label9.Visible = True
        f13.Label8.Visible = True
        f13.TextBox1.Visible = True
        f13.TextBox2.Visible = True
        f13.TextBox3.Visible = True
        f13.TextBox4.Visible = True
        f13.TextBox5.Visible = True

        f13.DateTimePicker1.Visible = False
        f13.DateTimePicker2.Visible = False

        f13.Button2.Visible = False

        If f7.CheckBox12.Checked = False Then
            f13.DataGridView1.Columns(0).HeaderText = "Numer Operacji"
            f13.DataGridView1.Columns(1).HeaderText = "Nazwa Operacji"
            f13.DataGridView1.Columns(2).HeaderText = "Typ"
            f13.DataGridView1.Columns(3).HeaderText = "Nazwa Charakterystyki Specjalnej"
            f13.DataGridView1.Columns(4).HeaderText = "Oznaczenie"
            f13.DataGridView1.Columns(5).HeaderText = "Poziom"

            f13.Label1.Text = "Tabela Charakterystyk Specjalnych"
            f13.Label5.Text = "Numer Tabeli"
            f13.Label9.Text = "Rewizja dokumentu"
            f13.Label8.Text = "Nazwa wyrobu"
            f13.Label7.Text = "Numery wyrobów"
            f13.Label6.Text = "Przygotowany przez"

        Else

            f13.DataGridView1.Columns(0).HeaderText = "Operation Number"
            f13.DataGridView1.Columns(1).HeaderText = "Operation Name"
            f13.DataGridView1.Columns(2).HeaderText = "Type"
            f13.DataGridView1.Columns(3).HeaderText = "Special Characteristic Name"
            f13.DataGridView1.Columns(4).HeaderText = "Mark"
            f13.DataGridView1.Columns(5).HeaderText = "Level"

            f13.Label1.Text = "Special Characteristics Matrix"
            f13.Label5.Text = "Matrix Number"
            f13.Label9.Text = "Document Revision"
            f13.Label8.Text = "Product Name"
            f13.Label7.Text = "Product Number(s)"
            f13.Label6.Text = "Prepared by"
        End If

        f13.DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.DarkSlateGray
        f13.DataGridView1.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        ' The matrix number is Form6's TextBox1 text with a "TSC " prefix.
        f13.TextBox1.Text = "TSC " & f6.TextBox1.Text

        ' Every column of every Form3 row is scanned, not only fixed positions.
        For w1 = 0 To f3.DataGridView1.Rows.Count - 1
            For k = 0 To f3.DataGridView1.Columns.Count - 1
                ' The cell holding "TRUE" acts as a marker: its left neighbour gives the
                ' characteristic name and the next two cells the mark and level. A marker in
                ' column 0, or in either of the last two columns, puts k - 1 or k + 2 out of range
                ' and ends the fill in ErrHandler.
                If f3.DataGridView1.Rows(w1).Cells(k).Value = "TRUE" Then

                    Dim z1 As Object = f3.DataGridView1.Rows(w1).Cells(0).Value  'numer opercji
                    Dim z2 As Object = f3.DataGridView1.Rows(w1).Cells(1).Value  'nazwa operacji
                    Dim z3 As Object = f3.DataGridView1.Rows(w1).Cells(k - 1).Value 'nazwa CS
                    Dim z4 As Object = f3.DataGridView1.Rows(w1).Cells(k + 1).Value 'oznaczenie CS
                    Dim z5 As Object = f3.DataGridView1.Rows(w1).Cells(k + 2).Value 'poziom
                    Dim z6 As Object = f3.DataGridView1.Rows(w1).Cells(2).Value 'typ

                    ' Values are added in output order, so the type from Form3 cell 2 moves to
                    ' column 2, ahead of the characteristic name.
                    wynik = f13.DataGridView1.Rows.Add(z1, z2, z6, z3, z4, z5)

                    ' The type is also stored on the row's Tag, so it stays with the row if the
                    ' grid is sorted.
                    f13.DataGridView1.Rows(wynik).Tag = f3.DataGridView1.Rows(w1).Cells(2).Value 'tag=typ

                End If
            Next k
        Next w1

        f13.DataGridView1.ClearSelection()
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        Exit Sub
ErrHandler:

        ErrLog(Err.Description, "Form1.ToolStripButton11_Click")

    End Sub

    ''' <summary>
    ''' Builds the process flow matrix: each Form3 row becomes one Form13 row with its responsible
    ''' person, cycle time and target, and times above target are shown in red.
    ''' </summary>
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        On Error GoTo ErrHandler

        Dim wynik As Int16
        Dim w1 As Integer


        Dim f3 As Form3 = CType(Application.OpenForms("Form3"), Form3)
        Dim f6 As Form6 = CType(Application.OpenForms("Form6"), Form6)
        Dim f7 As Form7 = CType(Application.OpenForms("Form7"), Form7)
        Dim f13 As Form13 = CType(Application.OpenForms("Form13"), Form13)

        Dim imgcell As New DataGridViewImageCell


        LicznikTimer = 999 'ustawienie przeniesienia kursora myszy na 1 wiersz

        Form8.Hide()
        Form9.Hide()

        ' Form13 gets the same reset as the special characteristics matrix, followed below by a
        ' blue header and an "FC " number prefix.
        f13.Chart1.Visible = False

        f13.WindowState = FormWindowState.Normal
        f13.BringToFront()
        f13.WindowState = FormWindowState.Maximized

        f13.DataGridView1.Rows.Clear()

        f13.Label7.Visible = True
        f13.Label9.Visible = True
        f13.Label8.Visible = True
        f13.TextBox1.Visible = True
        f13.TextBox2.Visible = True
        f13.TextBox3.Visible = True
        f13.TextBox4.Visible = True
        f13.TextBox5.Visible = True

        f13.DateTimePicker1.Visible = False
        f13.DateTimePicker2.Visible = False

        f13.Button2.Visible = False

        If f7.CheckBox12.Checked = False Then
            f13.DataGridView1.Columns(0).HeaderText = "Numer Operacji"
            f13.DataGridView1.Columns(1).HeaderText = "Nazwa Operacji"
            f13.DataGridView1.Columns(2).HeaderText = "Typ"
            f13.DataGridView1.Columns(3).HeaderText = "Osoba odpowiedzialna za proces"
            f13.DataGridView1.Columns(4).HeaderText = "Czas operacji na wyrób (s)"
            f13.DataGridView1.Columns(5).HeaderText = "Cel czasu operacji (s)"

            f13.Label1.Text = "Matryca Diagramu Procesu - Odpowiedzialni za proces / czas operacji"
            f13.Label5.Text = "Numer Diagramu"
            f13.Label9.Text = "Rewizja dokumentu"
            f13.Label8.Text = "Nazwa wyrobu"
            f13.Label7.Text = "Numery wyrobów"
            f13.Label6.Text = "Przygotowany przez"
        Else
            f13.DataGridView1.Columns(0).HeaderText = "Operation Number"
            f13.DataGridView1.Columns(1).HeaderText = "Operation Name"
            f13.DataGridView1.Columns(2).HeaderText = "Type"
            f13.DataGridView1.Columns(3).HeaderText = "Process Responsible"
            f13.DataGridView1.Columns(4).HeaderText = "Cycle Time (s)"
            f13.DataGridView1.Columns(5).HeaderText = "Cycle Target (s)"

            f13.Label1.Text = "Process Flow Matrix - Process Responsibility / Operation Time"
            f13.Label5.Text = "Process Diagram Number"
            f13.Label9.Text = "Document Revision"
            f13.Label8.Text = "Product Name"

            f13.Label7.Text = "Product Number(s)"
            f13.Label6.Text = "Prepared by"


        End If

        f13.DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.RoyalBlue
        f13.DataGridView1.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        f13.TextBox1.Text = "FC " & f6.TextBox1.Text
        ' Every Form3 row is copied, with no filter on type or content.
        For w1 = 0 To f3.DataGridView1.Rows.Count - 1
            Dim z1 As Object = f3.DataGridView1.Rows(w1).Cells(0).Value  'numer opercji
            Dim z2 As Object = f3.DataGridView1.Rows(w1).Cells(1).Value  'nazwa operacji
            Dim z3 As Object = f3.DataGridView1.Rows(w1).Cells(5).Value 'odpowiedzialny
            Dim z4 As Object = f3.DataGridView1.Rows(w1).Cells(6).Value 'czas operacji
            Dim z5 As Object = f3.DataGridView1.Rows(w1).Cells(8).Value 'cel operacji
            Dim z6 As Object = f3.DataGridView1.Rows(w1).Cells(2).Value 'typ

            wynik = f13.DataGridView1.Rows.Add(z1, z2, z6, z3, z4, z5)

            f13.DataGridView1.Rows(wynik).Tag = f3.DataGridView1.Rows(w1).Cells(2).Value 'tag=typ

            ' Val reads the leading number of each value, so "45 s" against "40" gives 45 > 40 and
            ' turns the operation name and cycle time red. An empty target reads as 0, so any
            ' positive time is red.
            If Val(z4) > Val(z5) Then
                f13.DataGridView1.Rows(wynik).Cells(1).Style.ForeColor = System.Drawing.Color.Red
                f13.DataGridView1.Rows(wynik).Cells(4).Style.ForeColor = System.Drawing.Color.Red

            End If

        Next w1

        f13.DataGridView1.ClearSelection()
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        Exit Sub
ErrHandler:

        ErrLog(Err.Description, "Form1.ToolStripButton9_Click")

    End Sub

    ''' <summary>
    ''' Builds the defectiveness matrix for a date range: the document header boxes are hidden and
    ''' two date pickers with Button2 take their place, then Form13.WypelnijTabele is called once
    ''' the rows exist.
    ''' </summary>
    Private Sub ToolStripButton15_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click
        On Error GoTo ErrHandler

        Dim wynik As Int16
        Dim w1 As Integer

        Dim f3 As Form3 = CType(Application.OpenForms("Form3"), Form3)
        Dim f6 As Form6 = CType(Application.OpenForms("Form6"), Form6)
        Dim f7 As Form7 = CType(Application.OpenForms("Form7"), Form7)
        Dim f13 As Form13 = CType(Application.OpenForms("Form13"), Form13)

        Dim imgcell As New DataGridViewImageCell


        LicznikTimer = 999 'ustawienie przeniesienia kursora myszy na 1 wiersz

        Form8.Hide()
        Form9.Hide()
        f13.WindowState = FormWindowState.Normal

        f13.WindowState = FormWindowState.Maximized
        f13.BringToFront()

        f13.DataGridView1.Rows.Clear()

        f13.Label7.Visible = False
        f13.Label9.Visible = False
        f13.Label8.Visible = False
        f13.TextBox1.Visible = False
        f13.TextBox2.Visible = False
        f13.TextBox3.Visible = False
        f13.TextBox4.Visible = False
        f13.TextBox5.Visible = False

        f13.DateTimePicker1.Visible = True
        f13.DateTimePicker2.Visible = True

        f13.Button2.Visible = True

        ' The pickers take the left positions of TextBox1 and TextBox5, and Button2 sits 10 pixels
        ' to the right of the first picker.
        f13.DateTimePicker1.Left = f13.TextBox1.Left
        f13.DateTimePicker2.Left = f13.TextBox5.Left
        f13.Button2.Left = f13.DateTimePicker1.Left + f13.DateTimePicker1.Width + 10
        ' The range spans the number of days in Form7's TextBox22, ending today: with 7, the start
        ' is today minus 6 days, so both ends count.
        f13.DateTimePicker1.Value = DateAndTime.Today.AddDays(-(Val(f7.TextBox22.Text) - 1))
        f13.DateTimePicker2.Value = DateAndTime.Today

        If f7.CheckBox12.Checked = False Then
            f13.DataGridView1.Columns(0).HeaderText = "Numer Operacji"
            f13.DataGridView1.Columns(1).HeaderText = "Nazwa Operacji"
            f13.DataGridView1.Columns(2).HeaderText = "Typ"
            f13.DataGridView1.Columns(3).HeaderText = "Odpowiedzialny"
            ' RadioButton2 on Form7 picks FPY wording for the result and target columns, otherwise
            ' PPM wording is used; only headings change, and the data read below is the same.
            If f7.RadioButton2.Checked = True Then
                f13.DataGridView1.Columns(4).HeaderText = "Wynik FPY"
                f13.DataGridView1.Columns(5).HeaderText = "Cel FPY"
                f13.Label1.Text = "Matryca wadliwości procesów (wskaźnik FPY)"
            Else
                f13.DataGridView1.Columns(4).HeaderText = "Wynik PPM"
                f13.DataGridView1.Columns(5).HeaderText = "Cel PPM"
                f13.Label1.Text = "Matryca wadliwości procesów (wskaźnik PPM)"

            End If
            f13.Label5.Text = "Data początkowa :"
            f13.Label6.Text = "Data końcowa :"

        Else
            f13.DataGridView1.Columns(0).HeaderText = "Operation Number"
            f13.DataGridView1.Columns(1).HeaderText = "Operation Name"
            f13.DataGridView1.Columns(2).HeaderText = "Type"
            f13.DataGridView1.Columns(3).HeaderText = "Responsible"
            If f7.RadioButton2.Checked = True Then
                f13.DataGridView1.Columns(4).HeaderText = "FPY result"
                f13.DataGridView1.Columns(5).HeaderText = "FPY target"
                f13.Label1.Text = "Defectiveness of Processes (FPY indicator)"
            Else
                f13.DataGridView1.Columns(4).HeaderText = "PPM result"
                f13.DataGridView1.Columns(5).HeaderText = "PPM target"
                f13.Label1.Text = "Defectiveness of Processes (PPM indicator)"

            End If
            f13.Label5.Text = "Start date :"
            f13.Label6.Text = "End date :"


        End If

        f13.DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.Maroon
        f13.DataGridView1.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        ' Column 4 is left as empty text, and column 5 takes the PPM target from Form3 cell 9
        ' whichever indicator is chosen.
        For w1 = 0 To f3.DataGridView1.Rows.Count - 1
            Dim z1 As Object = f3.DataGridView1.Rows(w1).Cells(0).Value  'numer opercji
            Dim z2 As Object = f3.DataGridView1.Rows(w1).Cells(1).Value  'nazwa operacji
            Dim z3 As Object = f3.DataGridView1.Rows(w1).Cells(5).Value  'odpowiedzialny
            Dim z4 As Object = f3.DataGridView1.Rows(w1).Cells(6).Value  'czas operacji
            Dim z5 As Object = f3.DataGridView1.Rows(w1).Cells(8).Value  'cel operacji
            Dim z6 As Object = f3.DataGridView1.Rows(w1).Cells(2).Value  'typ
            Dim z7 As Object = f3.DataGridView1.Rows(w1).Cells(9).Value  'cel ppm


            wynik = f13.DataGridView1.Rows.Add(z1, z2, z6, z3, "", z7)

            f13.DataGridView1.Rows(wynik).Tag = f3.DataGridView1.Rows(w1).Cells(2).Value 'tag=typ

        Next w1

        f13.DataGridView1.ClearSelection()
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        ' WypelnijTabele runs last, after the rows and both picker dates are set.
        f13.WypelnijTabele() 'aktualizacja daty w polach Od, Do
        Exit Sub
ErrHandler:

        ' The error is logged under this handler's name, and rows already added stay in Form13.
        ErrLog(Err.Description, "Form1.ToolStripButton15_Click")

    End Sub


#End Region


End Class
