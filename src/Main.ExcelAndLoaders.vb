' Fills DataGridView controls on other open forms from two sources: fixed Excel workbooks read
' cell by cell through Office interop, and text files in either a line-per-row, tab-per-cell
' layout or a layout where every field ends with '~'. Most routines find their target form by name
' in Application.OpenForms, so that form must be open before the call. The flow-chart loaders also
' add one tree node per row under the second child of TreeView1's first node, choosing an image
' index from the row's type text. The FMEA loaders and the '~' CP loader turn repeated leading
' cells white, then call an update routine on Form4 or Form5.
Imports Microsoft.Office.Interop
Imports System.IO

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies sheet rows 55 to 131 into consecutive rows of Form5's DataGridView1, one grid row per
    ''' sheet row, so that grid must already hold at least 77 rows. Sheet columns 3 to 11 go to grid
    ''' cells 2 to 10, columns 12 and 13 merge into cell 11, and column 14 goes to cell 12.
    ''' </summary>
    Sub ExlCp()
        Dim nic1 As Integer
        Dim nic2 As Integer
        Dim nic3 As String
        Dim frm As Form5

        ' The lookup is by the form's Name; with no such form open, frm is Nothing and the first
        ' grid write raises an error.
        frm = Application.OpenForms().Item("Form5")

        Dim oExcel As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim oBooks As Microsoft.Office.Interop.Excel.Workbooks = Nothing
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim oSheets As Microsoft.Office.Interop.Excel.Sheets = Nothing
        Dim rg2 As Microsoft.Office.Interop.Excel.Range = Nothing

        'tworzymy instancej aplikacji Excela
        oExcel = New Microsoft.Office.Interop.Excel.Application

        'używamy instancji obiektu Excel w Visual Basic do tego celu nadajemy mu właściwość DisplayAlerts=False
        oExcel.DisplayAlerts = False

        'tworzymy zbiór obiektów Workbook oraz instancję obiektu Workbook wypełnioną otwartym plikiem programu EXcel
        oBooks = oExcel.Workbooks
        ' The path is fixed and this method has no error handler, so a missing or locked file
        ' raises an exception to the caller.
        oBook = oBooks.Open("C:\Users\user\Desktop\Control Plan_ed30.xls")
        ' Excel is shown, and the workbook stays open after the copy; this method neither closes
        ' it nor quits Excel.
        oExcel.Visible = True

        'przypisujemy do utworzonej instancji obiektu Worksheet pierwszy arkusz w otwartym pliku Excela
        oSheet = oBook.Sheets(1)

        Dim k As Int32 = 0
        ' k is the grid row and tracks nic1, the sheet row, starting at 0 for sheet row 55.
        For nic1 = 55 To 131
            For nic2 = 3 To 14
                Select Case nic2

                    ' Column 13 comes first in the merged text. Example: 'Gauge' in column 13 and
                    ' 'Spec 1' in column 12 give 'Gauge', CR, ' according to ', CR, 'Spec 1'.
                    Case 12
                        nic3 = oSheet.Cells(nic1, 13).value & Chr(13) & " according to " & Chr(13) & oSheet.Cells(nic1, 12).value
                        frm.DataGridView1.Rows(k).Cells(11).Value = nic3

                    ' Column 13 was already read by Case 12, so nothing is done here.
                    Case 13

                    Case 14
                        ' Reads .value, not the formatted .text, so a number or date arrives in
                        ' raw form. The offset is 2 because columns 12 and 13 share one grid cell.
                        nic3 = CType((oSheet.Cells(nic1, nic2).value), String)
                        frm.DataGridView1.Rows(k).Cells(nic2 - 2).Value = nic3

                    Case Else
                        ' Empty cells are skipped and the grid cell keeps its previous value; a
                        ' cell holding 0 is copied.
                        If (CStr(oSheet.Cells(nic1, nic2).value) <> "") Then
                            ' The emptiness check reads .value but the copy takes the displayed
                            ' .text; column 3 lands in cell 2, column 11 in cell 10.
                            nic3 = CType((oSheet.Cells(nic1, nic2).text), String)
                            frm.DataGridView1.Rows(k).Cells(nic2 - 1).Value = nic3
                        End If


                End Select
            Next
            ' k advances once per sheet row, even when every cell in that row was skipped.
            k = k + 1
        Next
    End Sub

    ''' <summary>
    ''' Copies sheet rows 6 to 129 of the first sheet into grid rows 0 to 123 of Form4's grid, which
    ''' must already hold that many rows. Columns map to grid cells in a non-sequential order, and
    ''' some pairs are merged into one cell.
    ''' </summary>
    Sub ExlFmea()
        Dim nic1 As Integer
        Dim nic2 As Integer
        Dim nic3 As String
        Dim nic4 As String
        Dim frm As Form4

        frm = Application.OpenForms().Item("Form4")

        Dim oExcel As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim oBooks As Microsoft.Office.Interop.Excel.Workbooks = Nothing
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim oSheets As Microsoft.Office.Interop.Excel.Sheets = Nothing
        Dim rg2 As Microsoft.Office.Interop.Excel.Range = Nothing

        'tworzymy instancej aplikacji Excela
        oExcel = New Microsoft.Office.Interop.Excel.Application

        'używamy instancji obiektu Excel w Visual Basic do tego celu nadajemy mu właściwość DisplayAlerts=False
        oExcel.DisplayAlerts = False

        'tworzymy zbiór obiektów Workbook oraz instancję obiektu Workbook wypełnioną otwartym plikiem programu EXcel
        oBooks = oExcel.Workbooks
        ' Fixed path with no error handler; a failed Open raises to the caller, and Excel is left
        ' visible afterwards.
        oBook = oBooks.Open("C:\Users\user\Desktop\Fmea_ed30.xlsx")
        oExcel.Visible = True

        'przypisujemy do utworzonej instancji obiektu Worksheet pierwszy arkusz w otwartym pliku Excela
        oSheet = oBook.Sheets(1)

        Dim k As Int32 = 0
        For nic1 = 6 To 129
            For nic2 = 4 To 30
                ' Columns with no Case (6, 7, 14 to 18, 21, 25 to 28 and 30) are not copied on
                ' their own; 6, 21 and 30 are read inside the merged cases.
                Select Case nic2

                    Case 4
                        ' Every copy here uses .text, the displayed string, so an empty sheet cell
                        ' overwrites the grid cell with empty text.
                        nic3 = CType(oSheet.Cells(nic1, nic2).text, String)
                        frm.datagridview1.Rows(k).Cells(nic2 - 1).Value = nic3

                    Case 5
                        nic3 = ""
                        nic4 = ""
                        ' Each client part is labelled only when its column has text. Example: 'A'
                        ' in column 5 and nothing in column 6 gives '[Next Client]', CR, 'A', CR;
                        ' both empty gives a lone CR.
                        If oSheet.Cells(nic1, 5).text <> "" Then nic3 = "[Next Client]" & vbCr & oSheet.Cells(nic1, 5).text
                        If oSheet.Cells(nic1, 6).text <> "" Then nic4 = "[Final Client]" & vbCr & oSheet.Cells(nic1, 6).text
                        frm.datagridview1.Rows(k).Cells(nic2 - 1).Value = nic3 + vbCr + nic4

                    ' Grid order differs from sheet order: columns 8, 9, 10, 11, 12 and 13 go to
                    ' cells 6, 7, 10, 11, 8 and 5.
                    Case 8
                        nic3 = CType(oSheet.Cells(nic1, nic2).text, String)
                        frm.datagridview1.Rows(k).Cells(6).Value = nic3

                    Case 9
                        nic3 = CType(oSheet.Cells(nic1, nic2).text, String)
                        frm.datagridview1.Rows(k).Cells(7).Value = nic3

                    Case 10
                        nic3 = CType(oSheet.Cells(nic1, nic2).text, String)
                        frm.datagridview1.Rows(k).Cells(10).Value = nic3

                    Case 11
                        nic3 = CType(oSheet.Cells(nic1, nic2).text, String)
                        frm.datagridview1.Rows(k).Cells(11).Value = nic3

                    Case 12
                        nic3 = CType(oSheet.Cells(nic1, nic2).text, String)
                        frm.datagridview1.Rows(k).Cells(8).Value = nic3

                    Case 13
                        nic3 = CType(oSheet.Cells(nic1, nic2).text, String)
                        frm.datagridview1.Rows(k).Cells(5).Value = nic3

                    Case 19
                        nic3 = CType(oSheet.Cells(nic1, nic2).text, String)
                        frm.datagridview1.Rows(k).Cells(13).Value = nic3

                    Case 20
                        ' Columns 20 and 21 are joined with a CR into cell 14.
                        nic3 = oSheet.Cells(nic1, 20).text & Chr(13) & oSheet.Cells(nic1, 21).text
                        frm.datagridview1.Rows(k).Cells(14).Value = nic3

                    ' Columns 22, 23 and 24 go to cells 18, 17 and 16, in reverse order.
                    Case 22
                        nic3 = CType(oSheet.Cells(nic1, nic2).text, String)
                        frm.datagridview1.Rows(k).Cells(18).Value = nic3

                    Case 23
                        nic3 = CType(oSheet.Cells(nic1, nic2).text, String)
                        frm.datagridview1.Rows(k).Cells(17).Value = nic3

                    Case 24
                        nic3 = CType(oSheet.Cells(nic1, nic2).text, String)
                        frm.datagridview1.Rows(k).Cells(16).Value = nic3

                    Case 29
                        ' Columns 29 and 30 are joined with a CR into cell 15.
                        nic3 = oSheet.Cells(nic1, 29).text & Chr(13) & oSheet.Cells(nic1, 30).text
                        frm.datagridview1.Rows(k).Cells(15).Value = nic3

                End Select
            Next
            ' One grid row per sheet row, whether or not any cell had text.
            k = k + 1
        Next

    End Sub

    ''' <summary>
    ''' Starts the FMEA worksheet import, which needs Form4 open with enough grid rows.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ExlFmea()

    End Sub

    ''' <summary>
    ''' Reads cell A1 of the first sheet of a fixed workbook and shows it in a message box; no data
    ''' is written to the workbook.
    ''' </summary>
    Public Sub ExportToExcel()
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        Dim strValue1 As String

        ' GetObject with a file path returns that file's Workbook object.
        oBook = GetObject("c:\temp\zeszyt1.xlsx")
        oSheet = oBook.Worksheets(1)
        ' CStr gives an empty A1 as no text.
        strValue1 = CStr(oSheet.Cells(1, 1).Value)

        MsgBox(strValue1)
        ' False closes without saving, so the workbook on disk is left as it was.
        oBook.Close(False)
        oExcel.Quit()

    End Sub

    ''' <summary>
    ''' Rebuilds ThisGrid from a text file with one row per line and tab-separated cells, and adds a
    ''' tree node per line from Form3's DataGridView1.
    ''' </summary>
    Sub Load_FC(ByRef ThisGrid As DataGridView, ByVal Filename As String)

        Dim str_processNumber As String
        Dim str_subprocNumber As String
        Dim str_subprocName As String
        Dim Linia As String
        Dim Separatory() As Char
        Dim Parametry() As String
        Dim Parametr As String
        Dim ThisRowNumber As Short
        Dim ImageNumber As Short
        Dim frm As Form3

        frm = Application.OpenForms().Item("Form3")

        ThisRowNumber = 0
        ' The grid is emptied before the existence check, so a missing file leaves it empty rather
        ' than unchanged.
        ThisGrid.Rows.Clear()
        If Not System.IO.File.Exists(Filename) Then Exit Sub

        Linia = My.Computer.FileSystem.ReadAllText(Filename)

        ReDim Separatory(0)
        ' Environment.NewLine is a string; only its first character, CR on Windows, fits in the
        ' Char slot, so lines split on CR and each piece has its LF removed below.
        Separatory(0) = Environment.NewLine

        ' Trimming trailing CR and LF first keeps a final line break from adding an empty row.
        ' Example: 'a', TAB, 'b', CRLF, 'c', CRLF gives rows [a, b] and [c].
        Parametry = Linia.TrimEnd(ControlChars.Cr, ControlChars.Lf).Split(Separatory)

        For Each Parametr In Parametry
            Parametr = Parametr.Replace(vbLf, "")
            ' Split on TAB gives one cell per field, filled into the columns from the left.
            ThisGrid.Rows.Add(Split(Parametr, vbTab))
            ' Node data comes from Form3's DataGridView1, not from ThisGrid, at index
            ' ThisRowNumber. That index starts at 0 and is set to that grid's row count after each
            ' line.
            str_processNumber = frm.DataGridView1.Rows(ThisRowNumber).Cells(0).Value
            str_subprocNumber = frm.DataGridView1.Rows(ThisRowNumber).Cells(1).Value
            str_subprocName = frm.DataGridView1.Rows(ThisRowNumber).Cells(2).Value
            ' 'Process' or empty gives image 7, 'Control' 8 and 'Transport' 9. Any other text
            ' keeps the previous row's image, or 0 on the first row.
            If str_subprocName = "Process" Then ImageNumber = 7
            If str_subprocName = "Control" Then ImageNumber = 8
            If str_subprocName = "Transport" Then ImageNumber = 9
            If str_subprocName = "" Then ImageNumber = 7
            ' The node key and text are both the process number, a space and the subprocess
            ' number, e.g. '10 2'.
            TreeView1.Nodes(0).Nodes(1).Nodes.Add(str_processNumber + " " + str_subprocNumber, str_processNumber + " " + str_subprocNumber, ImageNumber)
            ThisRowNumber = frm.DataGridView1.Rows.Count()
        Next
        TreeView1.Nodes(0).Nodes(1).ExpandAll()


    End Sub

    ''' <summary>
    ''' Fills ThisGrid from a file where each field ends with '~' and every ThisGrid.Columns.Count
    ''' fields form one record, adding a tree node per completed record.
    ''' </summary>
    Private Sub Load_FC_new(ByRef ThisGrid As DataGridView, ByRef fname As String)
        ' Any runtime error, such as an unopenable file or a first field shorter than two
        ' characters, jumps to L0; rows and nodes added so far remain.
        On Error GoTo L0

        Dim ColNum As Integer
        Dim RowNum_element As Integer
        Dim RowNum_column As Integer
        Dim str_processNumber As String
        Dim str_subprocNumber As String
        Dim str_subprocName As String
        Dim ImageNumber As Short
        Dim Podproces As String

        Dim respStream As New StreamReader(fname)
        ColNum = 0
        RowNum_element = 0
        RowNum_column = 0
        RowNum_column = 0

        Dim strresponse As String = respStream.ReadToEnd

        Dim index As Integer
        Dim oldindex As Integer
        Dim output As String

        Dim Wartosc As String
        Dim Str As String = ""

        ' InStr is 1-based and returns 0 when no further '~' exists, which ends the loop; text
        ' after the last '~' is never read.
        index = InStr(1, strresponse, "~")
        oldindex = 1
        Do While index <> 0

            ' A row is added when a record starts, but writes go to index RowNum_column counted
            ' from 0, so ThisGrid is expected to start with no data rows.
            If ColNum = 0 Then ThisGrid.Rows.Add()
            ' Mid takes the text between the previous '~' and this one; two adjacent '~' give an
            ' empty field.
            output = Mid(strresponse, oldindex, index - oldindex)            'obiekty wstawiane do siatki - table

            ' The first field of every record after the first loses its first two characters.
            ' Example with three columns: 'a~b~c~XYd~e~f~' fills row 0 with a, b, c and row 1 with
            ' d, e, f.
            If ColNum = 0 And RowNum_column <> 0 Then 'wstawiam element
                ThisGrid.Rows(RowNum_column).Cells(ColNum).Value = output.Substring(2)
            Else
                ThisGrid.Rows(RowNum_column).Cells(ColNum).Value = output
            End If
            ColNum = ColNum + 1
            ' The record is complete once every column has a field; the node is then built from
            ' that row's cells 0 to 2 with the same image rules as Load_FC.
            If ColNum = ThisGrid.Columns.Count Then
                str_processNumber = ThisGrid.Rows(RowNum_column).Cells(0).Value
                str_subprocNumber = ThisGrid.Rows(RowNum_column).Cells(1).Value
                str_subprocName = ThisGrid.Rows(RowNum_column).Cells(2).Value
                Podproces = str_processNumber + " " + str_subprocNumber
                If str_subprocName = "Process" Then ImageNumber = 7
                If str_subprocName = "Control" Then ImageNumber = 8
                If str_subprocName = "Transport" Then ImageNumber = 9
                If str_subprocName = "" Then ImageNumber = 7
                TreeView1.Nodes(0).Nodes(1).Nodes.Add(str_processNumber + " " + str_subprocNumber, str_processNumber + " " + str_subprocNumber, ImageNumber)
                ColNum = 0
                RowNum_column = RowNum_column + 1
            End If
            oldindex = index + 1
            index = InStr(oldindex, strresponse, "~")
        Loop

        ' Runs only when the loop finishes without error.
        TreeView1.Nodes(0).Nodes(1).ExpandAll()
        respStream.Close()
        Exit Sub
' The error is logged with its description and a fixed tag, and the method returns normally.
L0:
        ErrLog(Err.Description, "Form1.LoadFcNew")
        ' The reader is Nothing when the file could not be opened.
        If respStream IsNot Nothing Then respStream.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds ThisGrid from a text file with one row per line and tab-separated cells, using the
    ''' same splitting as Load_FC but with no tree nodes or colouring.
    ''' </summary>
    Sub Load_CP(ByRef ThisGrid As DataGridView, ByVal Filename As String)

        Dim Separatory() As Char
        Dim Parametry() As String
        Dim Parametr As String
        Dim Linia As String
        Dim Ile As Integer
        Dim frm As Form5

        frm = Application.OpenForms().Item("Form5")


        ThisGrid.Rows.Clear()
        ' A missing file leaves the grid empty, because it was cleared just before.
        If Not System.IO.File.Exists(Filename) Then Exit Sub

        Linia = My.Computer.FileSystem.ReadAllText(Filename)

        ReDim Separatory(0)
        Separatory(0) = Environment.NewLine

        Parametry = Linia.TrimEnd(ControlChars.Cr, ControlChars.Lf).Split(Separatory)

        For Each Parametr In Parametry
            Ile = Ile + 1
            Parametr = Parametr.Replace(vbLf, "")
            ThisGrid.Rows.Add(Split(Parametr, vbTab))

        Next
    End Sub

    ''' <summary>
    ''' Reads the same '~' format as Load_FC_new into ThisGrid, with no tree nodes; rows repeating
    ''' the previous row's first cell get white text instead.
    ''' </summary>
    Private Sub Load_CP_new(ByRef ThisGrid As DataGridView, ByRef fname As String)
        On Error GoTo L0

        Dim frm As Form5
        frm = Application.OpenForms().Item("Form5")

        Dim ColNum As Integer
        Dim RowNum_element As Integer
        Dim RowNum_column As Integer
        Dim RowCounter As Integer

        Dim respStream As New StreamReader(fname)
        ColNum = 0
        RowNum_element = 0
        RowNum_column = 0
        RowNum_column = 0

        Dim strresponse As String = respStream.ReadToEnd()

        Dim index As Integer
        Dim oldindex As Integer
        Dim output As String

        Dim Wartosc As String
        Dim Str As String = ""

        index = InStr(1, strresponse, "~")
        oldindex = 1
        Do While index <> 0

            ' RowCounter counts rows added by this call, so RowCounter - 1 is the current row when
            ' the grid started empty.
            If ColNum = 0 Then
                ThisGrid.Rows.Add()
                RowCounter = RowCounter + 1
            End If
            output = Mid(strresponse, oldindex, index - oldindex)            'obiekty wstawiane do siatki - table

            If ColNum = 0 And RowNum_column <> 0 Then 'wstawiam element
                ThisGrid.Rows(RowNum_column).Cells(ColNum).Value = output.Substring(2)
            Else
                ThisGrid.Rows(RowNum_column).Cells(ColNum).Value = output
            End If
            ColNum = ColNum + 1
            If ColNum = ThisGrid.Columns.Count Then

                ' From the second record onwards, if the current row's cell 0 equals the previous
                ' row's, cells 0 to 2 of the current row get white text. Example: '10' in two
                ' consecutive rows whitens the second one.
                If RowCounter > 1 Then
                    If ThisGrid.Rows(RowCounter - 2).Cells(0).Value = ThisGrid.Rows(RowCounter - 1).Cells(0).Value Then
                        ThisGrid.Rows(RowCounter - 1).Cells(0).Style.ForeColor = Color.White
                        ThisGrid.Rows(RowCounter - 1).Cells(1).Style.ForeColor = Color.White
                        ThisGrid.Rows(RowCounter - 1).Cells(2).Style.ForeColor = Color.White
                    End If
                End If

                ColNum = 0
                RowNum_column = RowNum_column + 1
            End If
            oldindex = index + 1
            index = InStr(oldindex, strresponse, "~")
        Loop

        ' Form5's NumRowAktualizacja runs only on success; the L0 path skips it.
        frm.NumRowAktualizacja()
        respStream.Close()
        Exit Sub
L0:
        ErrLog(Err.Description, "Form1.LoadCpNew")
        If respStream IsNot Nothing Then respStream.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds ThisGrid from a line-per-row, tab-per-cell file, whitens the first three cells of
    ''' rows that repeat the previous row's first cell, then runs Form4's RPNaktualizacja.
    ''' </summary>
    Sub Load_FMEA(ByRef ThisGrid As DataGridView, ByVal Filename As String)

        Dim frm As Form4
        frm = Application.OpenForms().Item("Form4")

        Dim NewRowNumber As Integer
        Dim Separatory() As Char
        Dim Parametry() As String
        Dim Parametr As String
        Dim Linia As String
        Dim Ile As Integer = 0

        ThisGrid.Rows.Clear()

        ' A missing file exits with the grid cleared and without calling RPNaktualizacja.
        If Not System.IO.File.Exists(Filename) Then Exit Sub

        Linia = My.Computer.FileSystem.ReadAllText(Filename)

        ReDim Separatory(0)
        Separatory(0) = Environment.NewLine

        Parametry = Linia.TrimEnd(ControlChars.Cr, ControlChars.Lf).Split(Separatory)

        For Each Parametr In Parametry
            Ile = Ile + 1
            Parametr = Parametr.Replace(vbLf, "")
            NewRowNumber = ThisGrid.Rows.Add(Split(Parametr, vbTab))

            ' The grid was cleared, so Ile - 1 is the row just added and Ile - 2 the one before
            ' it.
            If Ile > 1 Then
                If ThisGrid.Rows(Ile - 2).Cells(0).Value = ThisGrid.Rows(Ile - 1).Cells(0).Value Then
                    ThisGrid.Rows(Ile - 1).Cells(0).Style.ForeColor = Color.White
                    ThisGrid.Rows(Ile - 1).Cells(1).Style.ForeColor = Color.White
                    ThisGrid.Rows(Ile - 1).Cells(2).Style.ForeColor = Color.White
                End If
            End If

        Next
        ' Runs once, after every line has been added.
        frm.RPNaktualizacja()

    End Sub

    ''' <summary>
    ''' Same parsing and white colouring as Load_CP_new, finishing with Form4's RPNaktualizacja
    ''' rather than Form5's routine.
    ''' </summary>
    Private Sub Load_FMEA_new(ByRef ThisGrid As DataGridView, ByRef fname As String)
        On Error GoTo L0
        Dim frm As Form4
        frm = Application.OpenForms().Item("Form4")

        Dim ColNum As Integer
        Dim RowNum_element As Integer
        Dim RowNum_column As Integer
        Dim RowCounter As Integer

        Dim respStream As New StreamReader(fname)
        ColNum = 0
        RowNum_element = 0
        RowNum_column = 0
        RowNum_column = 0

        Dim strresponse As String = respStream.ReadToEnd()

        Dim index As Integer
        Dim oldindex As Integer
        Dim output As String

        Dim Wartosc As String
        Dim Str As String = ""

        index = InStr(1, strresponse, "~")
        oldindex = 1
        Do While index <> 0

            If ColNum = 0 Then
                ThisGrid.Rows.Add()
                RowCounter = RowCounter + 1
            End If
            output = Mid(strresponse, oldindex, index - oldindex)            'obiekty wstawiane do siatki - table

            If ColNum = 0 And RowNum_column <> 0 Then 'wstawiam element
                ThisGrid.Rows(RowNum_column).Cells(ColNum).Value = output.Substring(2)
            Else
                ThisGrid.Rows(RowNum_column).Cells(ColNum).Value = output
            End If
            ColNum = ColNum + 1
            If ColNum = ThisGrid.Columns.Count Then

                If RowCounter > 1 Then
                    If ThisGrid.Rows(RowCounter - 2).Cells(0).Value = ThisGrid.Rows(RowCounter - 1).Cells(0).Value Then
                        ThisGrid.Rows(RowCounter - 1).Cells(0).Style.ForeColor = Color.White
                        ThisGrid.Rows(RowCounter - 1).Cells(1).Style.ForeColor = Color.White
                        ThisGrid.Rows(RowCounter - 1).Cells(2).Style.ForeColor = Color.White
                    End If
                End If

                ColNum = 0
                RowNum_column = RowNum_column + 1
            End If
            oldindex = index + 1
            index = InStr(oldindex, strresponse, "~")
        Loop

        ' Skipped when an error sends control to L0.
        frm.RPNaktualizacja()
        respStream.Close()
        Exit Sub
L0:
        ErrLog(Err.Description, "Form1.LoadFmeaNew")
        If respStream IsNot Nothing Then respStream.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds ThisGrid from a line-per-row, tab-per-cell file with the same splitting as Load_CP;
    ''' a missing file leaves the grid empty.
    ''' </summary>
    Sub Load_Historia(ByRef ThisGrid As DataGridView, ByVal Filename As String)

        Dim frmHistoria As Form10
        frmHistoria = Application.OpenForms().Item("Form10")

        Dim Separatory() As Char
        Dim Parametry() As String
        Dim Parametr As String
        Dim Linia As String

        ThisGrid.Rows.Clear()

        If Not System.IO.File.Exists(Filename) Then Exit Sub

        Linia = My.Computer.FileSystem.ReadAllText(Filename)

        ReDim Separatory(0)
        Separatory(0) = Environment.NewLine

        Parametry = Linia.TrimEnd(ControlChars.Cr, ControlChars.Lf).Split(Separatory)

        For Each Parametr In Parametry
            Parametr = Parametr.Replace(vbLf, "")
            ThisGrid.Rows.Add(Split(Parametr, vbTab))

        Next
    End Sub

End Class
