' Stand-in for the Excel automation library, which this machine does not have. It holds only the
' types and members that the program calls. Workbooks keep their cells in memory; every sheet is
' written as tab-separated text to the file named by ExportAsFixedFormat, and to a file in the
' working folder when Application.Visible is set True (its path is printed on the console).
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlSheetVisibility
        xlSheetHidden = 0
        xlSheetVisible = -1
    End Enum
    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignLeft = -4131
    End Enum
    Public Enum XlBorderWeight
        xlMedium = -4138
    End Enum
    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum
    Public Enum XlPageOrientation
        xlLandscape = 2
    End Enum
    Public Enum XlFixedFormatType
        xlTypePDF = 0
    End Enum
    Public Enum XlFixedFormatQuality
        xlQualityStandard = 0
    End Enum
    Public Enum XlWindowState
        xlMaximized = -4137
    End Enum

    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application
        Public Property DisplayAlerts As Boolean = True
        Public Property WindowState As XlWindowState
        Public ReadOnly Property Workbooks As Workbooks
        Public ReadOnly Property ActiveWindow As New Window

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        Private _visible As Boolean
        ''' <summary>Showing the application writes all its workbooks to a text file.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                If value Then
                    For Each b As Workbook In Workbooks.Items
                        Dim path As String = IO.Path.Combine(Directory.GetCurrentDirectory(), "Excel-" & Date.Now.ToString("yyyyMMdd-HHmmss-fff") & ".txt")
                        b.WriteText(path)
                        Console.WriteLine("Excel: " & path)
                    Next
                End If
            End Set
        End Property

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                If Workbooks.Items.Count = 0 Then Return Nothing
                Return Workbooks.Items(Workbooks.Items.Count - 1)
            End Get
        End Property

        ''' <summary>
        ''' This only empties the workbook list. Unlike Excel, nothing is closed, and the object
        ''' keeps working afterwards.
        ''' </summary>
        Public Sub Quit()
            Workbooks.Items.Clear()
        End Sub
    End Class

    Public Class Window
        Public Property DisplayGridlines As Boolean = True
    End Class

    Public Class Workbooks
        Friend ReadOnly Items As New List(Of Workbook)
        Private ReadOnly _app As Application

        Friend Sub New(ByVal app As Application)
            _app = app
        End Sub

        Public Function Add() As Workbook
            Dim b As New Workbook(_app)
            Items.Add(b)
            Return b
        End Function

        ''' <summary>Opens a tab-separated text file as the first sheet of a new workbook.</summary>
        Public Function Open(ByVal Filename As String) As Workbook
            Dim b As Workbook = Add()
            Dim r As Integer = 0
            For Each line As String In File.ReadAllLines(Filename)
                r += 1
                Dim fields() As String = line.Split(ControlChars.Tab)
                For c As Integer = 0 To fields.Length - 1
                    b.Sheets(1).Cells(r, c + 1) = fields(c)
                Next
            Next
            Return b
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Sheets As Sheets

        Friend Sub New(ByVal app As Application)
            Sheets = New Sheets()
            Sheets.Add()
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return Sheets
            End Get
        End Property

        Public Sub ExportAsFixedFormat(ByVal Type As XlFixedFormatType, Optional ByVal Filename As Object = Nothing, Optional ByVal Quality As Object = Nothing, Optional ByVal IncludeDocProperties As Object = Nothing, Optional ByVal IgnorePrintAreas As Object = Nothing, Optional ByVal From As Object = Nothing, Optional ByVal [To] As Object = Nothing, Optional ByVal OpenAfterPublish As Object = Nothing, Optional ByVal FixedFormatExtClassPtr As Object = Nothing)
            WriteText(CStr(Filename))
        End Sub

        ''' <summary>
        ''' The body is empty, so the workbook stays in Workbooks and is still written when Visible
        ''' is set True. In Excel, closing removes the workbook from the collection.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        End Sub

        ''' <summary>Every sheet under its name in brackets, one row a line, cells by tabs.</summary>
        Friend Sub WriteText(ByVal path As String)
            Dim sb As New StringBuilder
            For Each s As Worksheet In Sheets.Items
                sb.AppendLine("[" & s.Name & "]")
                sb.Append(s.ToText())
            Next
            File.WriteAllText(path, sb.ToString)
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly Items As New List(Of Worksheet)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>1-based, as in Excel.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                Return Items(CInt(Index) - 1)
            End Get
        End Property

        Public Function Add() As Worksheet
            Dim s As New Worksheet With {.Name = "Sheet" & (Items.Count + 1)}
            Items.Add(s)
            Return s
        End Function
    End Class

    Public Class PageSetup
        Public Property LeftMargin As Double
        Public Property Orientation As XlPageOrientation
    End Class

    Public Class Worksheet
        Public Property Name As String
        Public Property Visible As XlSheetVisibility = XlSheetVisibility.xlSheetVisible
        Public ReadOnly Property PageSetup As New PageSetup
        Friend ReadOnly Values As New Dictionary(Of Long, Object)

        Public Sub Activate()
        End Sub

        ''' <summary>Get gives the cell as a Range; Set writes the cell's value.</summary>
        Public Property Cells(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Object
            Get
                ' Each read builds a new Range, so Font, Interior, alignment and widths set on it
                ' are kept nowhere and never written out. Excel stores such formatting on the
                ' cells.
                Return New Range(Me, CInt(RowIndex), CInt(ColumnIndex), CInt(RowIndex), CInt(ColumnIndex))
            End Get
            Set(ByVal value As Object)
                SetValue(CInt(RowIndex), CInt(ColumnIndex), value)
            End Set
        End Property

        Public ReadOnly Property Columns(ByVal Index As Object, Optional ByVal Unused As Object = Nothing) As Range
            Get
                Return New Range(Me, 1, CInt(Index), 1048576, CInt(Index))
            End Get
        End Property

        Public ReadOnly Property Rows(ByVal Index As Object, Optional ByVal Unused As Object = Nothing) As Range
            Get
                Return New Range(Me, CInt(Index), 1, CInt(Index), 16384)
            End Get
        End Property

        ''' <summary>An A1 reference such as "A9:U14" or "C3".</summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object) As Range
            Get
                Dim parts() As String = CStr(Cell1).Split(":"c)
                Dim a() As Integer = ParseA1(parts(0))
                Dim b() As Integer = ParseA1(parts(parts.Length - 1))
                Return New Range(Me, a(0), a(1), b(0), b(1))
            End Get
        End Property

        Private Shared Function ParseA1(ByVal ref As String) As Integer()
            Dim col As Integer = 0
            Dim i As Integer = 0
            ref = ref.ToUpperInvariant()
            Do While i < ref.Length AndAlso Char.IsLetter(ref(i))
                col = col * 26 + (AscW(ref(i)) - AscW("A"c) + 1)
                i += 1
            Loop
            ' Absolute references such as "$A$1" are not accepted here because the "$" stops the
            ' letter scan, whereas Excel accepts them.
            Return New Integer() {CInt(ref.Substring(i)), col}
        End Function

        Friend Shared Function Key(ByVal row As Integer, ByVal col As Integer) As Long
            Return CLng(row) * 100000 + col
        End Function

        Friend Sub SetValue(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
            If TypeOf value Is Range Then value = DirectCast(value, Range).Value
            Values(Key(row, col)) = value
        End Sub

        Friend Function GetValue(ByVal row As Integer, ByVal col As Integer) As Object
            Dim v As Object = Nothing
            Values.TryGetValue(Key(row, col), v)
            Return v
        End Function

        Friend Function ToText() As String
            Dim maxRow As Integer = 0, maxCol As Integer = 0
            For Each k As Long In Values.Keys
                maxRow = Math.Max(maxRow, CInt(k \ 100000))
                maxCol = Math.Max(maxCol, CInt(k Mod 100000))
            Next
            Dim sb As New StringBuilder
            For r As Integer = 1 To maxRow
                Dim cells As New List(Of String)
                For c As Integer = 1 To maxCol
                    Dim v As Object = GetValue(r, c)
                    cells.Add(If(v Is Nothing, "", v.ToString.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(ControlChars.Tab, " ")))
                Next
                sb.AppendLine(String.Join(ControlChars.Tab, cells))
            Next
            Return sb.ToString
        End Function
    End Class

    Public Class Font
        Public Property Size As Object
        Public Property Bold As Object
        Public Property Underline As Object
        Public Property Color As Object
    End Class

    Public Class Interior
        Public Property Color As Object
    End Class

    Public Class Borders
        Public Property LineStyle As Object
    End Class

    ''' <summary>A rectangle of cells; its value is that of its top-left cell.</summary>
    Public Class Range
        Private ReadOnly _sheet As Worksheet
        Private ReadOnly _r1, _c1, _r2, _c2 As Integer

        Public Property Font As New Font
        Public Property Interior As New Interior
        Public Property Borders As New Borders
        Public Property HorizontalAlignment As Object
        Public Property VerticalAlignment As Object
        Public Property NumberFormat As Object
        Public Property WrapText As Object
        Public Property Orientation As Object
        Public Property ColumnWidth As Object
        Public Property RowHeight As Object
        Public Property Hidden As Object

        Friend Sub New(ByVal sheet As Worksheet, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            _sheet = sheet : _r1 = r1 : _c1 = c1 : _r2 = r2 : _c2 = c2
        End Sub

        Public Property Value As Object
            Get
                Return _sheet.GetValue(_r1, _c1)
            End Get
            Set(ByVal v As Object)
                ' Setting a multi-cell range writes only its top-left cell, whereas Excel writes
                ' the value into every cell of the range.
                _sheet.SetValue(_r1, _c1, v)
            End Set
        End Property

        Public ReadOnly Property Text As Object
            Get
                Dim v As Object = Value
                Return If(v Is Nothing, "", v.ToString)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                ' This returns the same range rather than its whole column, as Excel would, so
                ' Range("C3").EntireColumn still covers only C3.
                Return Me
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return Me
            End Get
        End Property

        Public Sub AutoFit()
        End Sub

        Public Sub [Select]()
        End Sub

        Public Sub BorderAround(Optional ByVal LineStyle As Object = Nothing, Optional ByVal Weight As Object = Nothing, Optional ByVal ColorIndex As Object = Nothing, Optional ByVal Color As Object = Nothing)
            Borders.LineStyle = LineStyle
        End Sub

        Public Overrides Function ToString() As String
            Return CStr(Text)
        End Function
    End Class
End Namespace
