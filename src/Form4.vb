' A form around one DataGridView whose rows carry two groups of three ratings: columns 6, 9 and
' 12, and columns 17, 18 and 19. Editing any rating makes CellValueChanged write the group's
' product to column 13 or 20 and paint it red once it reaches the threshold typed in Form7.
' Hovering a cell in column 6, 9 or 12 puts a description of its rating on Main.Komunikat, and the
' rating and product headers are drawn rotated. Keyboard paste and delete save the overwritten
' value in DeleteCell so the restore menu item can put it back once. WstawWiersz inserts a row
' under the current one and discards the saved TabUndo row.
Imports System.Reflection

Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid's columns are addressed by index throughout: 0–2 are copied into inserted rows,
    ''' 6/9/12 feed 13, and 17/18/19 feed 20.
    ''' </summary>
    Friend WithEvents DatagridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrzywrocDaneKomorki As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column31 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private DeleteCell(,) As Object
    Public TabUndo() As Object

    Public Sub New()
        InitializeComponent()
        ' Row 1 of DeleteCell is the restore slot: value, row, column. TabUndo holds a removed
        ' row's 22 cells, then its index (23), kind (24) and colour (25); TabWytnij a cut row.
        ReDim DeleteCell(1, 2)
        ReDim TabUndo(25)
        ReDim TabWytnij(21)
    End Sub

    ''' <summary>
    ''' DoubleBuffered is a protected property of Control, so it is found by reflection with the
    ''' NonPublic and Instance flags on the grid's runtime type. If the lookup returned Nothing,
    ''' SetValue would throw here.
    ''' </summary>
    Public Sub DoubleBufferedd(ByVal dgv As System.Windows.Forms.DataGridView, ByVal setting As Boolean)
        Dim dgvType As Type = dgv.[GetType]()
        Dim pi As PropertyInfo = dgvType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi.SetValue(dgv, setting, Nothing)
    End Sub

    ''' <summary>
    ''' Double buffering is switched on before the grid is first shown, so the custom header
    ''' painting below is drawn in one pass.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call DoubleBufferedd(DatagridView1, True)
    End Sub


    ''' <summary>
    ''' Shows a text description of the rating under the mouse. It only rewrites Main.Komunikat and
    ''' enables Main.Timer1, and it never changes the grid.
    ''' </summary>
    Private Sub DatagridView1_CellMouseMove(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DatagridView1.CellMouseMove
        ' Jezeli wskazany obszar jest naglowkiem
        If e.RowIndex = -1 Then
            ' Header cells have RowIndex -1 and hold column titles, not ratings, so they get no
            ' description.
            Exit Sub
        End If

        With DatagridView1
            Dim Wartosc As Object
            ' The Case labels are strings. With an Integer selector they are converted to numbers,
            ' so "6" matches column 6. Columns 17–19 get no hover text.
            Select Case e.ColumnIndex
                Case "6"
                    Main.Timer1.Enabled = True
                    Main.Komunikat.BackColor = Color.RoyalBlue
                    Wartosc = DatagridView1.Item(e.ColumnIndex, e.RowIndex).Value
                    ' Each value from 1 to 10 has its own sentence. Any other value, including an
                    ' empty cell, matches no branch and leaves the previous text in
                    ' Main.Komunikat, though the timer is still enabled and the colour still set.
                    If Wartosc = "1" Then
                        Main.Komunikat.Text = "Severity = 1  Product: No effect. Process: No effect"
                    ElseIf Wartosc = "2" Then
                        Main.Komunikat.Text = "Severity = 2 Product: Annoyance. Process: Minor disruption"
                    ElseIf Wartosc = "3" Then
                        Main.Komunikat.Text = "Severity = 3 Product: Annoyance. Process: Moderate disruption"
                    ElseIf Wartosc = "4" Then
                        Main.Komunikat.Text = "Severity = 4 Product: Annoyance. Process: Moderate disruption"
                    ElseIf Wartosc = "5" Then
                        Main.Komunikat.Text = "Severity = 5 Product: Loss or Degradation of secondary function. Process: Moderate disruption"
                    ElseIf Wartosc = "6" Then
                        Main.Komunikat.Text = "Severity = 6 Product: Loss or Degradation of secondary function. Process: Moderate disruption"
                    ElseIf Wartosc = "7" Then
                        Main.Komunikat.Text = "Severity = 7 Product: Loss or Degradation of primary function. Process: Significant disruptions"
                    ElseIf Wartosc = "8" Then
                        Main.Komunikat.Text = "Severity = 8 Product: Loss or Degradation of primary function. Process: Major disruptions"
                    ElseIf Wartosc = "9" Then
                        Main.Komunikat.Text = "Severity = 9 Product,Process: Failure to Meet Safety and/or regulatory Requirements"
                    ElseIf Wartosc = "10" Then
                        Main.Komunikat.Text = "Severity = 10 Product,Process: Failure to Meet Safety and/or regulatory Requirements"
                    End If
                ' Column 9 uses the same scheme as column 6, but with likelihood wording.
                Case "9"
                    Main.Timer1.Enabled = True
                    Main.Komunikat.BackColor = Color.RoyalBlue
                    Wartosc = DatagridView1.Item(e.ColumnIndex, e.RowIndex).Value
                    If Wartosc = "1" Then
                        Main.Komunikat.Text = "Occurrence 1 = Likelihood of failure: Very Low. Failure is eliminated through preventive control"
                    ElseIf Wartosc = "2" Then
                        Main.Komunikat.Text = "Occurrence 2 = Likelihood of failure: Low. 1 in 1 000 000"
                    ElseIf Wartosc = "3" Then
                        Main.Komunikat.Text = "Occurrence 3 = Likelihood of failure: Low. 1 in 100 000"
                    ElseIf Wartosc = "4" Then
                        Main.Komunikat.Text = "Occurrence 4 = Likelihood of failure: Moderate. 1 in 10 000"
                    ElseIf Wartosc = "5" Then
                        Main.Komunikat.Text = "Occurrence 5 = Likelihood of failure: Moderate. 1 in 2000"
                    ElseIf Wartosc = "6" Then
                        Main.Komunikat.Text = "Occurrence 6 = Likelihood of failure: Moderate. 1 in 500"
                    ElseIf Wartosc = "7" Then
                        Main.Komunikat.Text = "Occurrence 7 = Likelihood of failure: High. 1 in 100"
                    ElseIf Wartosc = "8" Then
                        Main.Komunikat.Text = "Occurrence 8 = Likelihood of failure: High. 1 in 50"
                    ElseIf Wartosc = "9" Then
                        Main.Komunikat.Text = "Occurrence 9 = Likelihood of failure: High. 1 in 20"
                    ElseIf Wartosc = "10" Then
                        Main.Komunikat.Text = "Occurrence 10 = Likelihood of failure: Very High. >=1 in 10"
                    End If
                ' Column 12 uses the same scheme, with detection wording.
                Case "12"
                    Main.Timer1.Enabled = True
                    Main.Komunikat.BackColor = Color.RoyalBlue
                    Wartosc = DatagridView1.Item(e.ColumnIndex, e.RowIndex).Value
                    If Wartosc = "1" Then
                        Main.Komunikat.Text = "Detection = 1 Almost Certain, Error (Cause) prevention as a result of fixture design, machine design or part design. Discrepant parts can not be made because item has been error proofed by process/product design."
                    ElseIf Wartosc = "2" Then
                        Main.Komunikat.Text = "Detection = 2 Very high, Error (Cause) detection in-station by automated controls that will detect error and prevent discrepant part from being made."
                    ElseIf Wartosc = "3" Then
                        Main.Komunikat.Text = "Detection = 3 High, Failure Mode detection in-station by automated controls that will detect discrepant part and lock part to prevent further processing"
                    ElseIf Wartosc = "4" Then
                        Main.Komunikat.Text = "Detection = 4 Moderately High, Failure Mode detection post-processing by automated controls that will detect discrepant part and lock part to prevent further processing"
                    ElseIf Wartosc = "5" Then
                        Main.Komunikat.Text = "Detection = 5 Moderate, Failure Mode or error (Cause) detection in station by operator using of variable gauging or by automated controls in-station that will detect discrepant part and notify operator light,etc.).Gauging performed on set-up and first piece check (for set-up causes only)"
                    ElseIf Wartosc = "6" Then
                        Main.Komunikat.Text = "Detection = 6 Low, Failure Mode detection post-processing by operator through use of variable gauging or in-station by operator through use of attribute gauging (go/no-go), manual torque check/clicker wrench, etc.)"
                    ElseIf Wartosc = "7" Then
                        Main.Komunikat.Text = "Detection = 7 Very low, Failure Mode detection in-station by operator through visual/tactile/audible means or post-processing through use of attribute gauging (go/no-go), manual torque check/clicker wrench, etc.)"
                    ElseIf Wartosc = "8" Then
                        Main.Komunikat.Text = "Detection = 8 Remote, Failure Mode detection post-processing by operator through visual/tactile/audible means"
                    ElseIf Wartosc = "9" Then
                        Main.Komunikat.Text = "Detection = 9 Very Remote, Failure Mode and/or error (Cause) is not easily detected (e.g., random audits)"
                    ElseIf Wartosc = "10" Then
                        Main.Komunikat.Text = "Detection = 10 Almost Impossible, No current process control; Cannot detect or is not analyzed"
                    End If

            End Select
        End With

    End Sub

    ''' <summary>
    ''' Custom-draws the header cells of columns 6, 7, 9, 12, 17, 18 and 19 so their titles run
    ''' bottom to top. All other cells, and every body cell, fall through to the grid's default
    ''' painting because e.Handled stays False.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DatagridView1.CellPainting

        ' RowIndex -1 selects only the header row. Each block is the same, and only the column
        ' index differs.
        If e.RowIndex = -1 AndAlso e.ColumnIndex = 6 Then
            ' -- Zatrzymanie malującego sterownika
            e.PaintBackground(e.CellBounds, True)
            ' The origin moves to the cell's bottom-left corner, so after the rotation the text
            ' starts at the bottom and climbs upward.
            e.Graphics.TranslateTransform(e.CellBounds.Left, e.CellBounds.Bottom)
            ' A rotation of 270 degrees maps the text's x axis to screen up. The point (5, 5)
            ' drawn next lands 5 px right of the left edge and 5 px above the bottom.
            e.Graphics.RotateTransform(270)
            e.Graphics.DrawString(e.FormattedValue, e.CellStyle.Font, Brushes.White, 5, 5)
            ' Resetting the transform is needed because e.Graphics is shared with the painting of
            ' the remaining cells. Otherwise they would be drawn rotated too.
            e.Graphics.ResetTransform()
            ' Handled stops the grid from painting the horizontal title over the rotated one.
            e.Handled = True
        End If

        If e.RowIndex = -1 AndAlso e.ColumnIndex = 7 Then
            ' -- Zatrzymanie malującego sterownika
            e.PaintBackground(e.CellBounds, True)
            e.Graphics.TranslateTransform(e.CellBounds.Left, e.CellBounds.Bottom)
            e.Graphics.RotateTransform(270)
            e.Graphics.DrawString(e.FormattedValue, e.CellStyle.Font, Brushes.White, 5, 5)
            e.Graphics.ResetTransform()
            e.Handled = True
        End If

        If e.RowIndex = -1 AndAlso e.ColumnIndex = 9 Then
            ' -- Zatrzymanie malującego sterownika
            e.PaintBackground(e.CellBounds, True)
            e.Graphics.TranslateTransform(e.CellBounds.Left, e.CellBounds.Bottom)
            e.Graphics.RotateTransform(270)
            e.Graphics.DrawString(e.FormattedValue, e.CellStyle.Font, Brushes.White, 5, 5)
            e.Graphics.ResetTransform()
            e.Handled = True
        End If


        If e.RowIndex = -1 AndAlso e.ColumnIndex = 12 Then
            ' -- Zatrzymanie malującego sterownika
            e.PaintBackground(e.CellBounds, True)
            e.Graphics.TranslateTransform(e.CellBounds.Left, e.CellBounds.Bottom)
            e.Graphics.RotateTransform(270)
            e.Graphics.DrawString(e.FormattedValue, e.CellStyle.Font, Brushes.White, 5, 5)
            e.Graphics.ResetTransform()
            e.Handled = True
        End If

        ' The second rating group and its product column (20 is not included) are rotated the same
        ' way.
        If e.RowIndex = -1 AndAlso e.ColumnIndex = 17 Then
            ' -- Zatrzymanie malującego sterownika
            e.PaintBackground(e.CellBounds, True)
            e.Graphics.TranslateTransform(e.CellBounds.Left, e.CellBounds.Bottom)
            e.Graphics.RotateTransform(270)
            e.Graphics.DrawString(e.FormattedValue, e.CellStyle.Font, Brushes.White, 5, 5)
            e.Graphics.ResetTransform()
            e.Handled = True
        End If

        If e.RowIndex = -1 AndAlso e.ColumnIndex = 18 Then
            ' -- Zatrzymanie malującego sterownika
            e.PaintBackground(e.CellBounds, True)
            e.Graphics.TranslateTransform(e.CellBounds.Left, e.CellBounds.Bottom)
            e.Graphics.RotateTransform(270)
            e.Graphics.DrawString(e.FormattedValue, e.CellStyle.Font, Brushes.White, 5, 5)
            e.Graphics.ResetTransform()
            e.Handled = True
        End If

        If e.RowIndex = -1 AndAlso e.ColumnIndex = 19 Then
            ' -- Zatrzymanie malującego sterownika
            e.PaintBackground(e.CellBounds, True)
            e.Graphics.TranslateTransform(e.CellBounds.Left, e.CellBounds.Bottom)
            e.Graphics.RotateTransform(270)
            e.Graphics.DrawString(e.FormattedValue, e.CellStyle.Font, Brushes.White, 5, 5)
            e.Graphics.ResetTransform()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Handles Ctrl+V, Ctrl+C and Delete on the current cell. Any runtime error, such as the grid
    ''' having no current cell, jumps to ErrCtrlC and is logged instead of raised.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DatagridView1.KeyDown
        On Error GoTo ErrCtrlC
        Dim Kolumna As Integer
        ' This is read before any key is tested, so every key press with no current cell goes
        ' straight to the error log.
        Kolumna = DatagridView1.CurrentCell.ColumnIndex

        If e.KeyCode = Keys.V And e.Modifiers = Keys.Control Then
            ' Jezeli formularz jest pusty to przerwij
            Select Case DatagridView1.CurrentCell.ColumnIndex
                ' Pasting is refused in the first three columns, the rating columns 6, 9, 12, 17,
                ' 18, 19, column 7, and the product columns 13 and 20.
                Case 0, 1, 2, 6, 7, 9, 12, 13, 17, 18, 19, 20
                    GoTo PrzerwijWklejanie
            End Select

            ' Only one value is kept. A later paste or delete overwrites this slot, so restore
            ' gives back only the last change. The row object, not its index, is stored.
            DeleteCell(1, 0) = DatagridView1.CurrentCell.Value
            DeleteCell(1, 1) = DatagridView1.CurrentRow
            DeleteCell(1, 2) = DatagridView1.CurrentCell.ColumnIndex
            PrzywrocDaneKomorki.Enabled = True

            ' Assigning Value raises CellValueChanged like a typed edit. Because rating columns
            ' are excluded above, a paste never triggers the product recomputation.
            DatagridView1.CurrentCell.Value = Clipboard.GetText
        End If

        If e.KeyCode = Keys.C And e.Modifiers = Keys.Control Then
            ' Jezeli formularz jest pusty to przerwij
            If DatagridView1.CurrentCell.Value = "" Then GoTo PrzerwijWklejanie
            ' An empty cell, or one with no value (Nothing compares equal to "" here), jumps past
            ' this line, so the clipboard keeps its old content.
            Clipboard.SetText(DatagridView1.CurrentCell.Value.ToString)
        Else
' The label is an empty target. Jumping here skips the rest of the paste or copy handling and
' continues with the Delete check below.
PrzerwijWklejanie:
        End If

        If e.KeyCode = Keys.Delete Then
            ' Jezeli nie jest pierwsza kolumna
            If Not Kolumna = 0 And Not Kolumna = 1 And Not Kolumna = 2 And Not Kolumna = 13 And Not Kolumna = 20 Then
                ' A delete clears the cell to "" after saving it, so the restore item can bring it
                ' back. Clearing a rating column raises CellValueChanged, which blanks that
                ' group's product.
                If Not DatagridView1.CurrentCell.RowIndex = -1 Then
                    DeleteCell(1, 0) = DatagridView1.CurrentCell.Value
                    DeleteCell(1, 1) = DatagridView1.CurrentRow
                    DeleteCell(1, 2) = DatagridView1.CurrentCell.ColumnIndex
                    DatagridView1.CurrentCell.Value = ""
                    PrzywrocDaneKomorki.Enabled = True
                End If
            End If
        End If
        ' Exit Sub keeps the normal path from falling into the error handler.
        Exit Sub
ErrCtrlC:
        Main.ErrLog(Err.Description, "Form4.DataGridView1.KeyDown")
    End Sub

    Private Sub PrzywrocDaneKomorki_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrzywrocDaneKomorki.Click

        ' The row itself is kept, so rows inserted or removed since do not move the value to
        ' another row. Writing the old value back raises CellValueChanged, so the RPN for that
        ' row is recomputed.
        DeleteCell(1, 1).Cells.Item(DeleteCell(1, 2)).Value = DeleteCell(1, 0)
        ' Selecting the cell does not move CurrentCell, so the scroll below uses whatever row is
        ' current, which may differ from the restored one.
        DeleteCell(1, 1).Cells.Item(DeleteCell(1, 2)).Selected = True
        ' The slot is not cleared, but the menu item is disabled so the same value cannot be
        ' restored twice.
        PrzywrocDaneKomorki.Enabled = False

        DatagridView1.FirstDisplayedScrollingRowIndex = DatagridView1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Recomputes the product of a rating group whenever one of its three cells changes, and
    ''' colours the result against the Form7 threshold.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, _
ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DatagridView1.CellValueChanged
        On Error GoTo ErrCellValueChange

        Dim i, x As Integer
        Dim PN As String
        Dim SD As String
        Dim WK As String
        ' The open Form7 is found by its name. If it is not open, the reference is Nothing, and
        ' the threshold read fails into the error log.
        Dim Form7 As Form7 = Application.OpenForms.Item("Form7")
        With DatagridView1
            i = e.RowIndex
            ' A header change carries RowIndex -1 and has no row to compute.
            If i = -1 Then Exit Sub

            Select Case e.ColumnIndex
                ' Writing the result to column 13 or 20 raises CellValueChanged again, but those
                ' columns match no Case, so there is no recursion.
                Case 6, 9, 12
                    PN = DatagridView1.Item(6, i).Value
                    SD = DatagridView1.Item(9, i).Value
                    WK = DatagridView1.Item(12, i).Value
                    ' jezeli wszystkie kolumny nie maja wartosci null lub ""
                    If Not PN = Nothing And Not SD = Nothing And Not WK = Nothing Then
                        ' Int converts each text rating and drops any fraction. For example,
                        ' ratings 7, 4 and 5 give 140, which is stored as "140".
                        x = Int(PN) * Int(SD) * Int(WK)
                        DatagridView1.Item(13, i).Value = CStr(x)
                        ' Val reads the leading number of the threshold text in Form7, as the
                        ' reports do. Form7 must be open, or this fails and is logged.
                        If x >= Val(Form7.TextBox3.Text) Then
                            ' With a threshold of "100", the 140 above turns the cell red with
                            ' white text, while 99 would stay white. Selected cells keep black
                            ' text so they stay readable on the selection colour.
                            DatagridView1.Item(13, i).Style.BackColor = Color.Red
                            DatagridView1.Item(13, i).Style.ForeColor = Color.White
                            DatagridView1.Item(13, i).Style.SelectionForeColor = Color.Black
                        Else
                            DatagridView1.Item(13, i).Style.BackColor = Color.White
                            DatagridView1.Item(13, i).Style.ForeColor = Color.Black
                        End If
                    Else
                        ' If any of the three ratings is empty or unset, the product is cleared
                        ' and its colouring reset, so a stale red value never stays.
                        DatagridView1.Item(13, i).Value = Nothing
                        DatagridView1.Item(13, i).Style.BackColor = Color.White
                        DatagridView1.Item(13, i).Style.ForeColor = Color.Black
                    End If


                ' The second group repeats the same rule and writes its product into column 20.
                Case 17, 18, 19
                    PN = DatagridView1.Item(17, i).Value
                    SD = DatagridView1.Item(18, i).Value
                    WK = DatagridView1.Item(19, i).Value
                    ' jezeli wszystkie kolumny nie maja wartosci null lub ""
                    If Not PN = Nothing And Not SD = Nothing And Not WK = Nothing Then
                        x = Int(PN) * Int(SD) * Int(WK)
                        DatagridView1.Item(20, i).Value = CStr(x)
                        ' This is the same threshold as the first group, so both products are
                        ' judged against one value.
                        If x >= Val(Form7.TextBox3.Text) Then
                            DatagridView1.Item(20, i).Style.BackColor = Color.Red
                            DatagridView1.Item(20, i).Style.ForeColor = Color.White
                            DatagridView1.Item(20, i).Style.SelectionForeColor = Color.Black
                        Else
                            DatagridView1.Item(20, i).Style.BackColor = Color.White
                            DatagridView1.Item(20, i).Style.ForeColor = Color.Black
                        End If
                    Else
                        DatagridView1.Item(20, i).Value = Nothing
                        DatagridView1.Item(20, i).Style.BackColor = Color.White
                        DatagridView1.Item(20, i).Style.ForeColor = Color.Black
                    End If
            End Select
        End With
        Exit Sub
ErrCellValueChange:
        Main.ErrLog(Err.Description, "Form4.DataGridView1.CellValueChange")
    End Sub

    ''' <summary>
    ''' Inserts an empty row directly below the current row, unless the row limit below applies.
    ''' </summary>
    Public Sub WstawWiersz()
        On Error GoTo ErrWstawWiersz
        Dim Form2 As Form2 = Application.OpenForms.Item("Form2")
        Dim Form7 As Form7 = Application.OpenForms.Item("Form7")

        ' Rows.Count includes any new-row placeholder. Once it exceeds 25 and Form2.PelnaWersja is
        ' False, no row is added.
        If DatagridView1.Rows.Count > 25 And Form2.PelnaWersja = False Then
            ' Form7.CheckBox12 picks the message language, English when it is checked.
            If Form7.CheckBox12.Checked = False Then
                MsgBox("W wersji testowej programu Dalmetro nie możesz dodawać więcej wierszy do FMEA. Jeżeli jesteś zainteresowany pełną wersją naszego programu napiasz do nas na adres:" & vbNewLine & _
                    vbNewLine & "kontakt@firma.example", MsgBoxStyle.Information, "Ograniczenia wersji testowej - Dalmetro")
            Else
                MsgBox("Using demo version of Dalmetro you can not add more rows to the FMEA. If you are interested full version of Dalmetro software please contact:" & vbNewLine & _
                    vbNewLine & "kontakt@firma.example", MsgBoxStyle.Information, "Dalmetro demo version limitation")
            End If

            Exit Sub
        End If

        ' With no rows there is no current row to copy from, so nothing is inserted.
        If DatagridView1.RowCount = 0 Then Exit Sub
        ' The new row goes one position after the current row. For example, if the current index
        ' is 4, the new row is at index 5 and rows from 5 onward move down.
        Dim x = DatagridView1.CurrentRow.Index + 1
        ' Only columns 0–2 are copied from the row above. The ratings and products start empty, so
        ' no product is computed for the new row.
        Me.DatagridView1.Rows.Insert(x, DatagridView1.Item(0, x - 1).Value, DatagridView1.Item(1, x - 1).Value, DatagridView1.Item(2, x - 1).Value)

        x = DatagridView1.CurrentRow.Index + 1
        ' An insert shifts row indexes, so the removed row held in TabUndo, whose index is stored
        ' in slot 23, is wiped, and ToolStripButton12 is disabled with it.
        ToolStripButton12.Enabled = False

        System.Array.Clear(TabUndo, 0, TabUndo.Length)

        ' Focus goes back to the grid so keyboard editing can continue at once.
        DatagridView1.Focus()
        Exit Sub
ErrWstawWiersz:
        Main.ErrLog(Err.Description, "Form4.WstawWiersz")
    End Sub

End Class
