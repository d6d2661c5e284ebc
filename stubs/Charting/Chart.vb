' Stand-in for the chart control of System.Windows.Forms.DataVisualization, whose Mono copy
' throws NotImplementedException. Only the members that the program calls are here: a chart
' keeps its series and points and paints each series as plain bars with their labels.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Column
        Bar
        Line
    End Enum

    Public Class LabelStyle
        Public Property ForeColor As Color = Color.Black
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property LabelStyle As New LabelStyle
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
    End Class

    Public Class DataPoint
        Public Property XValue As Object
        Public Property YValue As Double
        Public Property Font As Font
        Public Property Color As Color = Color.Empty
    End Class

    Public Class DataPointCollection
        Inherits Collections.ObjectModel.Collection(Of DataPoint)

        ''' <summary>Adds a point; a y value that is not a number counts as 0.</summary>
        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            Dim y As Double
            If yValue IsNot Nothing Then Double.TryParse(yValue.ToString, y)
            Add(New DataPoint With {.XValue = xValue, .YValue = y})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property IsValueShownAsLabel As Boolean
        Public Property Color As Color = Color.SteelBlue
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class SeriesCollection
        Inherits Collections.ObjectModel.Collection(Of Series)
    End Class

    Public Class ChartAreaCollection
        Inherits Collections.ObjectModel.Collection(Of ChartArea)
    End Class

    Public Class Chart
        Inherits Control

        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property ChartAreas As New ChartAreaCollection

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        ' Bars of every series side by side, scaled to the largest value, the x value under each.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim points As New List(Of DataPoint)
            Dim max As Double = 0
            For Each s As Series In Series
                points.AddRange(s.Points)
            Next
            For Each p As DataPoint In points
                max = Math.Max(max, p.YValue)
            Next
            ' Nothing is drawn when there are no points or no value above 0. ChartType,
            ' Series.Color, IsValueShownAsLabel and the axes are never read here, so every series
            ' is drawn as bars with its values shown. The library control, unlike this stub, draws
            ' each series by its chart type and shows value labels only when asked.
            If points.Count = 0 Or max <= 0 Then Exit Sub
            Dim bottom As Integer = Height - 20
            Dim width As Single = CSng(Me.Width) / points.Count
            For i As Integer = 0 To points.Count - 1
                Dim p As DataPoint = points(i)
                Dim h As Single = CSng((bottom - 20) * p.YValue / max)
                Using b As New SolidBrush(If(p.Color.IsEmpty, Color.SteelBlue, p.Color))
                    e.Graphics.FillRectangle(b, i * width + 2, bottom - h, width - 4, h)
                End Using
                e.Graphics.DrawString(CStr(p.YValue), If(p.Font, Font), Brushes.Black, i * width + 2, bottom - h - 15)
                e.Graphics.DrawString(If(p.XValue, "").ToString, Font, Brushes.Black, i * width + 2, bottom + 2)
            Next
        End Sub
    End Class
End Namespace
