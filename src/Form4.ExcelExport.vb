' Builds an Excel workbook from the open FMEA forms, then either exports it to PDF or leaves Excel
' open for the user. ExportXlsPdf reads header fields from Form6, option checkboxes from Form7 and
' change history from Form10's DataGridView2, and reads the analysis rows from this form's
' DatagridView1. The analysis goes on worksheet 2 and the change history on worksheet 1, while
' worksheet 3 is hidden. Main.Komunikat shows progress and result text in Polish or English
' depending on Form7.CheckBox12. Any runtime error jumps to one handler that logs it, quits Excel
' if it was started and resets the progress bar.
Imports Microsoft.Office.Interop.Excel
Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typ "PDF" writes StartupPath\Temp\PFMEA.pdf and closes Excel, and any other value shows the
    ''' workbook in a maximized Excel window. Form6, Form7 and Form10 are looked up by name among
    ''' the open forms, so their controls are only reachable while those forms are open.
    ''' </summary>
    Sub ExportXlsPdf(ByVal Typ As String)
        ' Every failure below, including COM errors from Excel, lands at L0 instead of reaching
        ' the caller.
        On Error GoTo L0

        Dim wiersz, wierszHis, i, colum As Integer
        Dim ZakresTabeli, ZakresTabeliHis As Microsoft.Office.Interop.Excel.Range
        Dim frm6 As Form6 = System.Windows.Forms.Application.OpenForms.Item("Form6")
        Dim frm7 As Form7 = System.Windows.Forms.Application.OpenForms.Item("Form7")
        Dim frm10 As Form10 = System.Windows.Forms.Application.OpenForms.Item("Form10")


        ' An empty grid stops the export before Excel is started, so the L0 cleanup and the
        ' progress bar are never touched on this path.
        If DatagridView1.Rows.Count = 0 Then
            Main.Komunikat.BackColor = Color.IndianRed
            Main.Timer1.Enabled = True
            If frm7.CheckBox12.Checked = False Then
                Main.Komunikat.Text = UCase("Brak dokumentu do wyświetlenia ")
            Else
                Main.Komunikat.Text = UCase("No document to export ")
            End If
            Exit Sub
        End If
        Main.Komunikat.BackColor = Color.Green
        If frm7.CheckBox12.Checked = False Then
            Main.Komunikat.Text = UCase("Eksport FMEA, proszę czekać...")
        Else
            Main.Komunikat.Text = UCase("FMEA document exporting, please wait...")
        End If
        ' Excel is started late-bound through its ProgID, and this instance is owned by the
        ' method: it is quit on the PDF path and on error, but stays running when shown to the
        ' user.
        Dim ExcelApp As Microsoft.Office.Interop.Excel.Application = CreateObject("Excel.Application") 'MS Excel objet variable
        ' DoEvents lets the "please wait" text repaint before Sleep blocks the UI thread for four
        ' seconds.
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(4000) 'czekaj 4 sekundy

        ExcelApp.DisplayAlerts = False 'found somewhere to disable those messages with overwriting id existing
        Dim excelWorkbooks As Microsoft.Office.Interop.Excel.Workbooks
        Dim excelWorkbook As Microsoft.Office.Interop.Excel.Workbook
        Dim TotalSheets As Short
        Dim XlSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim PgSetup As Microsoft.Office.Interop.Excel.PageSetup
        Dim FileName As String
        Dim FileTyp As Microsoft.Office.Interop.Excel.XlFixedFormatType

        'zmienne do arkusza HisCng
        Dim t, x, c As Integer


        excelWorkbooks = ExcelApp.Workbooks
        excelWorkbook = excelWorkbooks.Add
        ' A new workbook's default sheet count comes from the Excel installation, so it is
        ' measured before sheets are added.
        TotalSheets = excelWorkbook.Sheets.Count ' zliczamy ilość arkuszy przed dodaniem nowod


        ' Sheets are added until there are at least three, because worksheets 1, 2 and 3 are all
        ' addressed below. A count of three or more adds nothing.
        If TotalSheets = 1 Then 'dodawanie dodatkowych arkuszy do wymaganych 3
            excelWorkbook.Sheets.Add()
            excelWorkbook.Sheets.Add()
        End If
        If TotalSheets = 2 Then
            excelWorkbook.Sheets.Add()
        End If


        ' Worksheet 3 is not filled and is only hidden.
        XlSheet = excelWorkbook.Worksheets.Item(3)
        XlSheet.Visible = XlSheetVisibility.xlSheetHidden ' HideSheets
        ' Worksheet 2 holds the analysis table. Its 21 column widths match the grid layout, where
        ' 2 and 3 are the narrow columns whose headers are rotated later.
        XlSheet = excelWorkbook.Worksheets.Item(2) 'Activate sheet 1
        XlSheet.Activate()
        ExcelApp.ActiveWindow.DisplayGridlines = False
        XlSheet.Name = frm6.Label26.Text 'rename sheet 1
        XlSheet.Columns(1, Type.Missing).ColumnWidth = 9
        XlSheet.Columns(2, Type.Missing).ColumnWidth = 9
        XlSheet.Columns(3, Type.Missing).ColumnWidth = 9
        XlSheet.Columns(4, Type.Missing).ColumnWidth = 9
        XlSheet.Columns(5, Type.Missing).ColumnWidth = 9
        XlSheet.Columns(6, Type.Missing).ColumnWidth = 2
        XlSheet.Columns(7, Type.Missing).ColumnWidth = 3
        XlSheet.Columns(8, Type.Missing).ColumnWidth = 9
        XlSheet.Columns(9, Type.Missing).ColumnWidth = 2
        XlSheet.Columns(10, Type.Missing).ColumnWidth = 9
        XlSheet.Columns(11, Type.Missing).ColumnWidth = 9
        XlSheet.Columns(12, Type.Missing).ColumnWidth = 2

        XlSheet.Columns(13, Type.Missing).ColumnWidth = 3
        XlSheet.Columns(14, Type.Missing).ColumnWidth = 9
        XlSheet.Columns(15, Type.Missing).ColumnWidth = 9
        XlSheet.Columns(16, Type.Missing).ColumnWidth = 9
        XlSheet.Columns(17, Type.Missing).ColumnWidth = 2
        XlSheet.Columns(18, Type.Missing).ColumnWidth = 2
        XlSheet.Columns(19, Type.Missing).ColumnWidth = 2
        XlSheet.Columns(20, Type.Missing).ColumnWidth = 3
        XlSheet.Columns(21, Type.Missing).ColumnWidth = 9
        ' Columns 5 and 21 are only printed when their Form7 option is checked, and otherwise they
        ' are hidden.
        If frm7.CheckBox16.Checked = False Then
            XlSheet.Columns(5, Type.Missing).EntireColumn.Hidden = True
        End If
        If frm7.CheckBox18.Checked = False Then
            XlSheet.Columns(21, Type.Missing).EntireColumn.Hidden = True
        End If

        If frm7.CheckBox12.Checked = True Then
            XlSheet.Cells(1, 8) = UCase("Failure mode and effects analysis")
        Else
            XlSheet.Cells(1, 8) = "ANALIZA POTENCJALNYCH PRZYCZYN I SKUTKÓW WAD PROCESU"
        End If

        XlSheet.Cells(1, 8).FONT.size = 13
        XlSheet.Cells(1, 8).FONT.bold = True
        XlSheet.Cells(1, 8).FONT.Underline = True
        XlSheet.Cells(1, 8).HorizontalAlignment = XlHAlign.xlHAlignCenter
        XlSheet.Range("A2:S7").Font.Size = 9
        XlSheet.Range("C2:C7").Font.Underline = True
        XlSheet.Range("A2:A7").Font.Bold = True


        XlSheet.Cells(3, 1) = frm6.Label10.Text & " : "
        XlSheet.Cells(4, 1) = frm6.Label16.Text & " : "
        XlSheet.Cells(5, 1) = frm6.Label7.Text & " : "
        XlSheet.Cells(6, 1) = frm6.Label8.Text & " : "
        XlSheet.Cells(7, 1) = frm6.Label14.Text

        XlSheet.Cells(3, 3) = frm6.TextBox3.Text
        XlSheet.Cells(4, 3) = frm6.TextBox8.Text
        XlSheet.Cells(5, 3) = frm6.TextBox10.Text
        XlSheet.Cells(6, 3) = frm6.TextBox4.Text
        XlSheet.Cells(7, 3) = frm6.Label32.Text & " " & frm6.Label35.Text & " " & frm6.Label37.Text & " " & frm6.Label39.Text

        XlSheet.Cells(3, 6) = frm6.Label21.Text & " : "
        XlSheet.Cells(4, 6) = frm6.Label17.Text & " : "
        XlSheet.Cells(5, 6) = frm6.Label22.Text & " : "

        XlSheet.Cells(3, 9) = frm6.TextBox6.Text
        XlSheet.Cells(4, 9) = frm6.TextBox15.Text
        XlSheet.Cells(5, 9) = frm6.TextBox14.Text
        XlSheet.Cells(3, 9).HorizontalAlignment = XlHAlign.xlHAlignLeft ' wyrownany do lewej
        XlSheet.Cells(5, 9).HorizontalAlignment = XlHAlign.xlHAlignLeft
        XlSheet.Range("I2:I7").Font.Underline = True
        XlSheet.Range("F2:F7").Font.Bold = True

        XlSheet.Cells(3, 13) = frm6.Label11.Text & " : "
        XlSheet.Cells(4, 13) = frm6.Label3.Text & " : "
        XlSheet.Cells(5, 13) = "Status :"
        ' The Text format is set before the values are written, so Excel keeps them as typed
        ' strings instead of converting them to numbers.
        XlSheet.Cells(3, 15).NumberFormat = "@"
        XlSheet.Cells(4, 15).NumberFormat = "@"
        XlSheet.Cells(3, 15) = "FMEA_" & frm6.TextBox1.Text
        XlSheet.Cells(4, 15) = frm6.TextBox2.Text

        XlSheet.Cells(5, 15) = Label2.Text

        XlSheet.Range("O2:O7").Font.Underline = True
        XlSheet.Range("M2:M7").Font.Bold = True
        ' Only the exact text "NOT APPROVED" turns the status red, and any other status keeps the
        ' default colour.
        If Label2.Text = "NOT APPROVED" Then
            XlSheet.Cells(5, 15).font.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red)
        End If


        ' Grid column i is written to sheet column i, starting at 1, so grid column 0 has no
        ' column of its own. Its value is merged into column 1 of each data row.
        wiersz = 9
        For i = 1 To DatagridView1.Columns.Count - 1
            XlSheet.Cells(wiersz, i) = DatagridView1.Columns(i).HeaderText
            XlSheet.Cells(wiersz, i).HorizontalAlignment = XlHAlign.xlHAlignCenter
            XlSheet.Cells(wiersz, i).VerticalAlignment = XlHAlign.xlHAlignCenter
            XlSheet.Cells(wiersz, i).font.bold = True
            XlSheet.Cells(wiersz, i).font.size = 8
            ' The header row height is set on every pass, and the last value written is 70.
            XlSheet.Rows(wiersz, Type.Missing).RowHeight = 70
            XlSheet.Cells(wiersz, i).WrapText = True 'wielowiersz
            If frm7.CheckBox10.Checked = True Then
                XlSheet.Cells(wiersz, i).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Silver) ' wypełnienie naglowka
            End If
            ' These are the narrow columns with widths 2 and 3, so their header text is turned
            ' vertical to fit.
            If i = 6 Then
                XlSheet.Cells(wiersz, i).orientation = 90
            End If
            If i = 7 Then
                XlSheet.Cells(wiersz, i).orientation = 90
            End If
            If i = 9 Then
                XlSheet.Cells(wiersz, i).orientation = 90
            End If
            If i = 12 Then
                XlSheet.Cells(wiersz, i).orientation = 90
            End If
            If i = 17 Then
                XlSheet.Cells(wiersz, i).orientation = 90
            End If
            If i = 18 Then
                XlSheet.Cells(wiersz, i).orientation = 90
            End If
            If i = 19 Then
                XlSheet.Cells(wiersz, i).orientation = 90
            End If
            If i = 10 Then
                XlSheet.Cells(wiersz, i).font.size = 7
            End If
            If i = 11 Then
                XlSheet.Cells(wiersz, i).font.size = 7
            End If
        Next i


        ' Rows.Count is at least 1 here because of the empty check, so Maximum is at least 0 and
        ' each j from 0 to Count-1 stays within range.
        ProgressBar1.Maximum = DatagridView1.Rows.Count - 1
        ProgressBar1.Visible = True

        For j = 0 To DatagridView1.Rows.Count - 1
            ProgressBar1.Value = j
            ' The first data row lands on sheet row 10, directly under the header row.
            wiersz = wiersz + 1
            For colum = 1 To DatagridView1.Columns.Count - 1
                If colum = 1 Then
                    ' Column 1 joins grid cells 0 and 1 with a line break, so one sheet cell shows
                    ' both values.
                    XlSheet.Cells(wiersz, colum) = DatagridView1.Rows(j).Cells(0).Value & vbCrLf & DatagridView1.Rows(j).Cells(colum).Value
                    ' When the joined text equals the cell above, columns 1 and 2 get a white
                    ' font, which hides repeated values within a group while keeping them in the
                    ' cell. For the first data row the comparison is made against the header text
                    ' on row 9. Column 2's value is written later in the same pass and keeps the
                    ' white font.
                    If XlSheet.Cells(wiersz, colum).value = XlSheet.Cells(wiersz - 1, colum).value Then
                        XlSheet.Cells(wiersz, 1).font.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
                        XlSheet.Cells(wiersz, 2).font.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
                    End If
                Else
                    XlSheet.Cells(wiersz, colum) = DatagridView1.Rows(j).Cells(colum).Value
                End If

                If colum = 1 Then XlSheet.Cells(wiersz, colum).font.size = 7
                If colum = 1 Then XlSheet.Cells(wiersz, colum).font.bold = True
                If colum = 7 Then XlSheet.Cells(wiersz, colum).font.size = 6
                ' Colour fills for the three rating columns and their repeats (6/9/12 and
                ' 17/18/19) appear only when Form7.CheckBox10 is checked, the same option that
                ' fills the header row.
                If frm7.CheckBox10.Checked = True Then
                    If colum = 6 Then XlSheet.Cells(wiersz, colum).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Khaki)
                    If colum = 9 Then XlSheet.Cells(wiersz, colum).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.LightBlue)
                    If colum = 12 Then XlSheet.Cells(wiersz, colum).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.LightGreen)

                    If colum = 17 Then XlSheet.Cells(wiersz, colum).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Khaki)
                    If colum = 18 Then XlSheet.Cells(wiersz, colum).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.LightBlue)
                    If colum = 19 Then XlSheet.Cells(wiersz, colum).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.LightGreen)
                End If
            Next colum
        Next
        ProgressBar1.Visible = False
        ProgressBar1.Value = 0


        ' The table spans columns A to U whatever the grid's column count. For example, 5 data
        ' rows leave wiersz at 14, giving A9:U14 including the header.
        ZakresTabeli = XlSheet.Range("A9:U" & wiersz)
        With ZakresTabeli
            .Borders.LineStyle = 1
            .BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic)
            .HorizontalAlignment = XlHAlign.xlHAlignCenter
            .VerticalAlignment = XlHAlign.xlHAlignCenter
            .FONT.size = 8
            .WrapText = True
            ' AutoFit runs after WrapText and the 8-point font are set, so row heights follow the
            ' wrapped text. It can also override the header row's fixed height of 70.
            .Rows.AutoFit()
        End With
        XlSheet.PageSetup.LeftMargin = 30
        XlSheet.PageSetup.Orientation = XlPageOrientation.xlLandscape

        ' Worksheet 1 holds the change history and reuses the same Form6 header fields, shifted
        ' one column right to B, C, D and F.
        XlSheet = excelWorkbook.Worksheets.Item(1)

        If frm7.CheckBox12.Checked = True Then
            XlSheet.Name = "History of Changes"
        Else
            XlSheet.Name = "Historia Zmian"
        End If

        XlSheet.Columns(1, Type.Missing).ColumnWidth = 2
        XlSheet.Columns(2, Type.Missing).ColumnWidth = 16
        XlSheet.Columns(3, Type.Missing).ColumnWidth = 50
        XlSheet.Columns(4, Type.Missing).ColumnWidth = 14
        XlSheet.Columns(5, Type.Missing).ColumnWidth = 12
        XlSheet.Columns(6, Type.Missing).ColumnWidth = 12
        If frm7.CheckBox12.Checked = False Then
            XlSheet.Cells(1, 3) = "HISTORIA ZMIAN FMEA PROCESU"
        Else
            XlSheet.Cells(1, 3) = "PROCESS FMEA HISTORY OF CHANGES"
        End If
        XlSheet.Cells(1, 3).FONT.size = 13
        XlSheet.Cells(1, 3).FONT.bold = True
        XlSheet.Cells(1, 3).FONT.Underline = True
        XlSheet.Cells(1, 3).HorizontalAlignment = XlHAlign.xlHAlignCenter
        XlSheet.Range("A3:S7").Font.Size = 9

        XlSheet.Cells(3, 2) = frm6.Label10.Text & " : "
        XlSheet.Cells(4, 2) = frm6.Label16.Text & " : "
        XlSheet.Cells(5, 2) = frm6.Label7.Text & " : "
        XlSheet.Cells(6, 2) = frm6.Label8.Text & " : "
        XlSheet.Cells(7, 2) = frm6.Label14.Text

        XlSheet.Cells(3, 3) = frm6.TextBox3.Text
        XlSheet.Cells(4, 3) = frm6.TextBox8.Text
        XlSheet.Cells(5, 3) = frm6.TextBox10.Text
        XlSheet.Cells(6, 3) = frm6.TextBox4.Text
        XlSheet.Cells(7, 3) = frm6.Label32.Text & " " & frm6.Label35.Text & " " & frm6.Label37.Text & " " & frm6.Label39.Text

        XlSheet.Range("B2:B7").Font.Bold = True
        XlSheet.Range("C2:C7").Font.Underline = True

        XlSheet.Cells(3, 4) = frm6.Label11.Text & " : "
        XlSheet.Cells(4, 4) = frm6.Label3.Text & " : "

        XlSheet.Cells(3, 6).NumberFormat = "@"
        XlSheet.Cells(4, 6).NumberFormat = "@"
        XlSheet.Cells(3, 6) = "FMEA_" & frm6.TextBox1.Text
        XlSheet.Cells(4, 6) = frm6.TextBox2.Text


        XlSheet.Range("D2:D7").Font.Bold = True
        XlSheet.Range("F2:F7").Font.Underline = True

        wierszHis = 9
        ' Exactly five header cells are written, taken from the first five columns of
        ' Form10.DataGridView2 and placed in sheet columns B to F.
        For x = 1 To 5

            XlSheet.Cells(wierszHis, x + 1) = frm10.DataGridView2.Columns(x - 1).HeaderText
            XlSheet.Cells(wierszHis, x + 1).HorizontalAlignment = XlHAlign.xlHAlignCenter
            XlSheet.Cells(wierszHis, x + 1).VerticalAlignment = XlHAlign.xlHAlignCenter
            XlSheet.Cells(wierszHis, x + 1).font.bold = True
            XlSheet.Cells(wierszHis, x + 1).font.size = 11
            XlSheet.Rows(wierszHis, Type.Missing).RowHeight = 13
            If frm7.CheckBox10.Checked = True Then
                XlSheet.Cells(wierszHis, x + 1).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Silver) ' wypełnienie naglowka
            End If
        Next x

        ' Each history grid column c goes to sheet column c+2. The bordered range below is fixed
        ' at B to F, which matches the five headers. With no history rows, wierszHis stays 9 and
        ' only the header row is bordered.
        For t = 0 To frm10.DataGridView2.Rows.Count - 1
            wierszHis = wierszHis + 1
            XlSheet.Rows(wierszHis, Type.Missing).RowHeight = 22
            For c = 0 To frm10.DataGridView2.Columns.Count - 1

                XlSheet.Cells(wierszHis, c + 2) = frm10.DataGridView2.Rows(t).Cells(c).Value

                XlSheet.Cells(wierszHis, c + 2).HorizontalAlignment = XlHAlign.xlHAlignCenter
                XlSheet.Cells(wierszHis, c + 2).VerticalAlignment = XlHAlign.xlHAlignCenter
                XlSheet.Cells(wierszHis, c + 2).font.size = 10

            Next c
        Next t

        ZakresTabeliHis = XlSheet.Range("B9:F" & wierszHis)
        With ZakresTabeliHis
            .Borders.LineStyle = 1
            .BorderAround(, XlBorderWeight.xlMedium, XlColorIndex.xlColorIndexAutomatic)
        End With

        ' The history sheet is activated last, so it is the sheet that is open when Excel is
        ' shown. DisplayGridlines applies to the active sheet's window, which is why it is set
        ' again here.
        XlSheet.Activate()
        XlSheet.Cells(1, 1).select()
        ExcelApp.ActiveWindow.DisplayGridlines = False
        XlSheet.PageSetup.Orientation = XlPageOrientation.xlLandscape
        ' Focus goes back to the grid once all sheet work is done.
        DatagridView1.Focus()

        'Sciezka zapisu pliku 
        If Typ = "PDF" Then
            FileName = System.Windows.Forms.Application.StartupPath & "\Temp\PFMEA.pdf"
            FileTyp = XlFixedFormatType.xlTypePDF
            ' The arguments after the file name are quality, include document properties, ignore
            ' print areas, starting page 1, no end page, and open the PDF after publishing.
            excelWorkbook.ExportAsFixedFormat(FileTyp, FileName, XlFixedFormatQuality.xlQualityStandard, True, True, 1, , True, )
            ' Passing False closes the workbook without saving and without a save prompt.
            ' DisplayAlerts was turned off earlier, so Excel can then quit without dialogs.
            ExcelApp.ActiveWorkbook.Close(False) ' zapisu wyda nam jeśli false bez pytania podstanie domyślna akcja (nie zapisz)

            ExcelApp.Quit()
        Else
            ExcelApp.Visible = True
            ExcelApp.WindowState = XlWindowState.xlMaximized
        End If
        Main.Komunikat.BackColor = Color.Green
        ' Only the finished and empty-grid messages enable Main.Timer1, and the "please wait"
        ' message leaves it alone.
        Main.Timer1.Enabled = True
        If frm7.CheckBox12.Checked = False Then
            Main.Komunikat.Text = UCase("Eksport FMEA zakończony")
        Else
            Main.Komunikat.Text = UCase("Process FMEA export finished")
        End If

        Exit Sub
' On error, the Excel instance is quit if it was created, and the progress bar is hidden and reset
' so the form is ready for another attempt.
L0:
        Main.ErrLog(Err.Description, "Form4.ExportXlsPdf")
        If ExcelApp IsNot Nothing Then ExcelApp.Quit()
        ProgressBar1.Visible = False
        ProgressBar1.Value = 0
        TextBox1.Focus()

    End Sub
End Class
