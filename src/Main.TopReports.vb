' Two toolbar handlers on Main fill the open Form11's grid and chart with a "top N" list of rows
' from the FMEA grid on the open Form4, using settings from the open Form7. Each handler first
' gathers pairs of (sort key, source row index) from rows that have the needed values. It then
' sorts them in descending order with a bubble sort and copies the first N rows, where N comes
' from Form7.TextBox14, adding a status cell to each. Last, it gives every row the same height and
' plots one chart point per row. The first handler ranks by source column 13, charted as RPN. The
' second ranks by the integer part of source column 6, charted as Severity.
Imports System.Diagnostics.Process
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the TOP RPN report: rows are ranked by source column 13, and the chart shows that
    ''' value against the operation in column 1.
    ''' </summary>
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click

        ' Any runtime error jumps to ObslugaBledu, including one caused by Form4, Form7 or Form11
        ' not being open, because OpenForms then yields Nothing.
        On Error GoTo ObslugaBledu

        Dim DataGridAnalizyFMEA As Form4 = Application.OpenForms.Item("Form4")
        Dim Ustawienia As Form7 = Application.OpenForms.Item("Form7")

        Dim frm As Form11 = Application.OpenForms.Item("Form11")
        ' TablicaNumerow holds, for each qualifying row, the sort key in slot 0 and the Form4 row
        ' index in slot 1. Filling starts at index 1, so it holds at most 1000 rows, and a 1001st
        ' qualifying row sends control to the error handler.
        Dim TablicaNumerow(1000, 1), i, OD1, OD2, wsk1, wsk2 As Integer
        Dim Numer, Operacja, ProduktOp, Zalecenie, Odpowiedzialny, PodjeteDzialania As String
        Dim OcValue, LzValue, SpcValue As Object
        Dim ID As Integer
        Dim Severity, Occurrence, Detection, RpnPoDzialaniach As Object
        Dim LiczbaDataGridView1Row As Integer
        Dim wysokosc As Integer
        LicznikTimer = 999
        Form8.Hide()
        Form9.Hide()
        ' With an empty source grid the routine only shows the message and leaves, before the
        ' report form is touched.
        If DataGridAnalizyFMEA.DatagridView1.Rows.Count = 0 Then
            Komunikat.BackColor = Color.IndianRed
            Timer1.Enabled = True
            ' When CheckBox12 is unchecked the Polish text is used, and when it is checked the
            ' English text is used; every message and label below follows the same switch.
            If Ustawienia.CheckBox12.Checked = False Then
                Komunikat.Text = UCase("Dokument FMEA nie zawiera wpisów")
            Else
                Komunikat.Text = UCase("FMEA document has not got any record")
            End If
            Exit Sub
        End If
        frm.SuspendLayout()
        ' The form passes through Minimized before Maximized, so the state change still takes
        ' effect when the form was already maximized.
        frm.WindowState = FormWindowState.Minimized
        frm.BringToFront()
        frm.WindowState = FormWindowState.Maximized
        frm.DataGridView1.Rows.Clear()
        ' Rows size to their content while they are added, so each row's natural height can be
        ' measured below.
        frm.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

        For i = 0 To DataGridAnalizyFMEA.DatagridView1.Rows.Count - 1
            ' A row without a column-13 value is left out of the ranking, and the warning is shown
            ' instead. An empty string also counts as Nothing in this comparison. The loop goes
            ' on, so one blank row shows the warning but the report is still built.
            If DataGridAnalizyFMEA.DatagridView1.Rows(i).Cells(13).Value <> Nothing Then
                wsk1 = wsk1 + 1
                TablicaNumerow(wsk1, 0) = DataGridAnalizyFMEA.DatagridView1.Rows(i).Cells(13).Value
                TablicaNumerow(wsk1, 1) = i
            Else
                Komunikat.BackColor = Color.IndianRed
                Timer1.Enabled = True
                If Ustawienia.CheckBox12.Checked = False Then
                    Komunikat.Text = UCase("Uwaga! W dokumencie znajdując się nieuzupełnione wartości S,O,D !")
                Else
                    Komunikat.Text = UCase("Attention! Inside the document there are not filled S,O,D indicators !")
                End If
            End If
        Next

        ' This is a descending bubble sort over entries 1 to wsk1 that swaps only on a strict
        ' greater-than, so rows with equal keys keep their grid order. Example: keys 120, 300, 90
        ' become 300, 120, 90 after the first pass; the second pass makes no swap and stops.
        For n = wsk1 - 1 To 0 Step -1
            OD1 = 1
            For wsk2 = 1 To n
                If TablicaNumerow(wsk2 + 1, 0) > TablicaNumerow(wsk2, 0) Then
                    OD2 = TablicaNumerow(wsk2, 0)
                    ID = TablicaNumerow(wsk2, 1)
                    TablicaNumerow(wsk2, 0) = TablicaNumerow(wsk2 + 1, 0)
                    TablicaNumerow(wsk2, 1) = TablicaNumerow(wsk2 + 1, 1)
                    TablicaNumerow(wsk2 + 1, 0) = OD2
                    TablicaNumerow(wsk2 + 1, 1) = ID
                    OD1 = 0
                End If
            Next
            ' OD1 stays 1 only when a pass made no swap, which means the list is already ordered.
            If OD1 = 1 Then Exit For
        Next
        ' N is read from TextBox14. Val gives 0 for non-numeric text, and then no rows are copied.
        ' The check on j stops the loop early when fewer than N rows qualified.
        For j = 1 To Val(Ustawienia.TextBox14.Text)
            If j > wsk1 Then
                Exit For
            End If
            ' TablicaNumerow(j, 1) is the Form4 row index of the j-th ranked entry.
            Numer = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(0).Value
            Operacja = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(1).Value
            ProduktOp = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(3).Value
            SpcValue = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(6).Value
            OcValue = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(9).Value
            LzValue = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(12).Value
            ID = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(13).Value
            Zalecenie = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(14).Value
            Odpowiedzialny = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(15).Value
            PodjeteDzialania = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(16).Value
            Severity = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(17).Value
            Occurrence = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(18).Value
            Detection = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(19).Value
            RpnPoDzialaniach = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(20).Value
            Dim Status As String = ""
            ' A row counts as closed when it has a value in column 20, and as open otherwise.
            If RpnPoDzialaniach <> Nothing Then
                If Ustawienia.CheckBox12.Checked = False Then
                    Status = "Zamknięta"
                Else
                    Status = "Closed"
                End If
            Else
                If Ustawienia.CheckBox12.Checked = False Then
                    Status = "Otwarta"
                Else
                    Status = "Open"
                End If
            End If
            ' The 14 values fill report columns 0 to 13. The column-13 value (ID) lands in report
            ' column 6 and source column 6 in report column 3, and the status goes into column 14
            ' separately.
            LiczbaDataGridView1Row = frm.DataGridView1.Rows.Add(Numer, Operacja, ProduktOp, SpcValue, OcValue, LzValue, ID, Zalecenie, Odpowiedzialny, PodjeteDzialania, Severity, Occurrence, Detection, RpnPoDzialaniach)
            ' A closed row shows a green status. An open row shows a yellow status only if it has
            ' a recommendation in column 14; otherwise its status cell stays empty.
            If RpnPoDzialaniach <> Nothing Then
                frm.DataGridView1.Rows(LiczbaDataGridView1Row).Cells(14).Value = Status
                frm.DataGridView1.Rows(LiczbaDataGridView1Row).Cells(14).Style.BackColor = Color.Green
            Else
                If Zalecenie <> Nothing Then
                    frm.DataGridView1.Rows(LiczbaDataGridView1Row).Cells(14).Value = Status
                    frm.DataGridView1.Rows(LiczbaDataGridView1Row).Cells(14).Style.BackColor = Color.Yellow
                End If
            End If
            ' wysokosc keeps the tallest autosized row height, which is applied to every row after
            ' the loop.
            If frm.DataGridView1.Rows(LiczbaDataGridView1Row).Height > wysokosc Then
                wysokosc = frm.DataGridView1.Rows(LiczbaDataGridView1Row).Height
            End If
            ' Tag records which Form4 row this report row came from.
            frm.DataGridView1.Rows(LiczbaDataGridView1Row).Tag = TablicaNumerow(j, 1)
            ' When the column-13 value meets the threshold in TextBox3, its cell is marked red.
            ' Example: with a threshold of 100, a value of 120 is red and 99 is not. Non-numeric
            ' threshold text reads as 0.
            If ID >= Val(Ustawienia.TextBox3.Text) Then
                frm.DataGridView1.Rows(LiczbaDataGridView1Row).Cells(6).Style.BackColor = Color.Red
            End If

        Next
        ' Autosizing is switched off so that the uniform height set below is not recalculated.
        frm.DataGridView1.AutoSizeRowsMode = Windows.Forms.DataGridViewAutoSizeRowsMode.None
        frm.ResumeLayout()
        frm.Chart1.Series.Item(0).Points.Clear()
        Dim Czcionka As Short
        ' The font size depends on the row count less one. Example: 21 rows give 20, which is not
        ' above 20, so size 10 is used; 22 rows give size 7.
        If frm.DataGridView1.Rows.Count - 1 > 20 Then
            Czcionka = 7
        Else
            Czcionka = 10
        End If
        ' Points are cleared first, so Points(R) is the point just added for row R. X comes from
        ' the operation and Y from report column 6.
        For R = 0 To frm.DataGridView1.Rows.Count - 1
            frm.DataGridView1.Rows(R).Height = wysokosc
            frm.Chart1.Series(0).Points.AddXY(frm.DataGridView1.Item(1, R).Value, frm.DataGridView1.Item(6, R).Value)
            frm.Chart1.Series(0).IsValueShownAsLabel = True
            frm.Chart1.Series(0).Points(R).Font = New System.Drawing.Font("Times New Roman", Czcionka)
        Next
        frm.Chart1.Update()
        frm.Chart1.Visible = True
        frm.Chart1.ChartAreas(0).AxisY.Title = "RPN"

        ' Selects the first node of Main's TreeView1 and clears the grid selection before the row
        ' count is shown.
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        frm.DataGridView1.ClearSelection()
        If Ustawienia.CheckBox12.Checked = False Then
            frm.Label1.Text = "TOP RPN (Liczba wierszy : " + CStr(frm.DataGridView1.RowCount) + ")"
        Else
            frm.Label1.Text = "TOP RPN (Rows Number : " + CStr(frm.DataGridView1.RowCount) + ")"
        End If
        Exit Sub
' The error is logged with the routine's name, and layout is resumed because the error may occur
' after SuspendLayout.
ObslugaBledu: ErrLog(Err.Description, "Form1.ToolStripButton10_Click")
        frm.ResumeLayout()

    End Sub


    ''' <summary>
    ''' Builds the TOP Severity report with the same steps as the RPN report, except for the ranking
    ''' key, the chart value and the titles.
    ''' </summary>
    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click
        On Error GoTo ObslugaBledu
        Dim DataGridAnalizyFMEA As Form4 = Application.OpenForms.Item("Form4")
        Dim Ustawienia As Form7 = Application.OpenForms.Item("Form7")

        Dim frm As Form11 = Application.OpenForms.Item("Form11")
        Dim TablicaNumerow(1000, 1), i, OD1, OD2, wsk1, wsk2 As Integer
        Dim Numer, Operacja, ProduktOp, Zalecenie, Odpowiedzialny, PodjeteDzialania As String
        Dim OcValue, LzValue, SpcValue As Object
        Dim ID As Integer
        Dim Severity, Occurrence, Detection, RpnPoDzialaniach As Object
        Dim LiczbaDataGridView1Row As Integer
        Dim wysokosc As Integer
        LicznikTimer = 999
        Form8.Hide()
        Form9.Hide()
        If DataGridAnalizyFMEA.DatagridView1.Rows.Count = 0 Then
            Komunikat.BackColor = Color.IndianRed
            Timer1.Enabled = True
            If Ustawienia.CheckBox12.Checked = False Then
                Komunikat.Text = UCase("Dokument FMEA nie zawiera wpisów")
            Else
                Komunikat.Text = UCase("FMEA document has not got any record")
            End If
            Exit Sub
        End If
        frm.SuspendLayout()
        frm.WindowState = FormWindowState.Minimized
        frm.BringToFront()
        frm.WindowState = FormWindowState.Maximized
        frm.DataGridView1.Rows.Clear()
        frm.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

        For i = 0 To DataGridAnalizyFMEA.DatagridView1.Rows.Count - 1
            ' A row qualifies only when both column 6 and column 13 have values. And evaluates
            ' both sides, so both cells are read for every row.
            If DataGridAnalizyFMEA.DatagridView1.Rows(i).Cells(6).Value <> Nothing And DataGridAnalizyFMEA.DatagridView1.Rows(i).Cells(13).Value <> Nothing Then
                wsk1 = wsk1 + 1
                ' The key is the integer part of column 6; for example, a cell holding 7.6 ranks
                ' as 7.
                TablicaNumerow(wsk1, 0) = Int(DataGridAnalizyFMEA.DatagridView1.Rows(i).Cells(6).Value)
                TablicaNumerow(wsk1, 1) = i
            Else
                Komunikat.BackColor = Color.IndianRed
                Timer1.Enabled = True
                If Ustawienia.CheckBox12.Checked = False Then
                    Komunikat.Text = UCase("Uwaga! W dokumencie znajdując się nieuzupełnione wartości S,O,D !")
                Else
                    Komunikat.Text = UCase("Attention! Inside the document there are not filled S,O,D indicators !")
                End If
            End If
        Next

        ' OD1 is set here but not tested, so every pass runs. The resulting order is the same as
        ' with an early exit, only with more comparisons.
        For n = wsk1 - 1 To 0 Step -1
            OD1 = 1
            For wsk2 = 1 To n
                If TablicaNumerow(wsk2 + 1, 0) > TablicaNumerow(wsk2, 0) Then
                    OD2 = TablicaNumerow(wsk2, 0)
                    ID = TablicaNumerow(wsk2, 1)
                    TablicaNumerow(wsk2, 0) = TablicaNumerow(wsk2 + 1, 0)
                    TablicaNumerow(wsk2, 1) = TablicaNumerow(wsk2 + 1, 1)
                    TablicaNumerow(wsk2 + 1, 0) = OD2
                    TablicaNumerow(wsk2 + 1, 1) = ID
                    OD1 = 0
                End If
            Next
        Next
        ' Copying, status colouring and row tagging follow the RPN report exactly, so the same
        ' column layout in Form11 applies.
        For j = 1 To Val(Ustawienia.TextBox14.Text)
            If j > wsk1 Then
                Exit For
            End If
            Numer = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(0).Value
            Operacja = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(1).Value
            ProduktOp = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(3).Value
            SpcValue = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(6).Value
            OcValue = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(9).Value
            LzValue = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(12).Value
            ID = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(13).Value
            Zalecenie = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(14).Value
            Odpowiedzialny = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(15).Value
            PodjeteDzialania = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(16).Value
            Severity = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(17).Value
            Occurrence = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(18).Value
            Detection = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(19).Value
            RpnPoDzialaniach = DataGridAnalizyFMEA.DatagridView1.Rows(TablicaNumerow(j, 1)).Cells(20).Value
            Dim Status As String = ""
            If RpnPoDzialaniach <> Nothing Then
                If Ustawienia.CheckBox12.Checked = False Then
                    Status = "Zamknięta"
                Else
                    Status = "Closed"
                End If
            Else
                If Ustawienia.CheckBox12.Checked = False Then
                    Status = "Otwarta"
                Else
                    Status = "Open"
                End If
            End If
            LiczbaDataGridView1Row = frm.DataGridView1.Rows.Add(Numer, Operacja, ProduktOp, SpcValue, OcValue, LzValue, ID, Zalecenie, Odpowiedzialny, PodjeteDzialania, Severity, Occurrence, Detection, RpnPoDzialaniach)
            If RpnPoDzialaniach <> Nothing Then
                frm.DataGridView1.Rows(LiczbaDataGridView1Row).Cells(14).Value = Status
                frm.DataGridView1.Rows(LiczbaDataGridView1Row).Cells(14).Style.BackColor = Color.Green
            Else
                If Zalecenie <> Nothing Then
                    frm.DataGridView1.Rows(LiczbaDataGridView1Row).Cells(14).Value = Status
                    frm.DataGridView1.Rows(LiczbaDataGridView1Row).Cells(14).Style.BackColor = Color.Yellow
                End If
            End If
            If frm.DataGridView1.Rows(LiczbaDataGridView1Row).Height > wysokosc Then
                wysokosc = frm.DataGridView1.Rows(LiczbaDataGridView1Row).Height
            End If
            frm.DataGridView1.Rows(LiczbaDataGridView1Row).Tag = TablicaNumerow(j, 1)
            ' The red threshold still applies to the column-13 value in report column 6, not to
            ' the severity key.
            If ID >= Val(Ustawienia.TextBox3.Text) Then
                frm.DataGridView1.Rows(LiczbaDataGridView1Row).Cells(6).Style.BackColor = Color.Red
            End If

        Next
        frm.DataGridView1.AutoSizeRowsMode = Windows.Forms.DataGridViewAutoSizeRowsMode.None
        frm.ResumeLayout()
        frm.Chart1.Series.Item(0).Points.Clear()
        Dim Czcionka As Short
        If frm.DataGridView1.Rows.Count - 1 > 20 Then
            Czcionka = 7
        Else
            Czcionka = 10
        End If
        For R = 0 To frm.DataGridView1.Rows.Count - 1
            frm.DataGridView1.Rows(R).Height = wysokosc
            ' Y is taken from report column 3, which holds source column 6, the same value the
            ' rows were ranked by.
            frm.Chart1.Series(0).Points.AddXY(frm.DataGridView1.Item(1, R).Value, frm.DataGridView1.Item(3, R).Value)
            frm.Chart1.Series(0).IsValueShownAsLabel = True
            frm.Chart1.Series(0).Points(R).Font = New System.Drawing.Font("Times New Roman", Czcionka)
        Next
        frm.Chart1.Update()
        frm.Chart1.Visible = True
        frm.Chart1.ChartAreas(0).AxisY.Title = "Severity"

        TreeView1.SelectedNode = TreeView1.Nodes(0)
        frm.DataGridView1.ClearSelection()
        If Ustawienia.CheckBox12.Checked = False Then
            frm.Label1.Text = "TOP Severity (Liczba wierszy : " + CStr(frm.DataGridView1.RowCount) + ")"
        Else
            frm.Label1.Text = "TOP Severity (Rows Number : " + CStr(frm.DataGridView1.RowCount) + ")"
        End If
        Exit Sub
' The error is logged under this routine's name, and layout is resumed as in the RPN report.
ObslugaBledu: ErrLog(Err.Description, "Form1.ToolStripButton14_Click")
        frm.ResumeLayout()

    End Sub

End Class
