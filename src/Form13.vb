Partial Public Class Form13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Defectiveness matrix: column 4 of each operation gets its FPY (Form7.RadioButton2) or PPM over
    ''' DateTimePicker1..2 from the operation's defect records; the parts controlled count once per date
    ''' and shift (last record). Empty when nothing was controlled, red when worse than the target in
    ''' column 5. Chart1 shows the results.
    ''' </summary>
    Public Sub WypelnijTabele()
        On Error GoTo err_
        Dim f7 As Form7 = Application.OpenForms("Form7")
        Dim Od As String = Format(DateTimePicker1.Value, "yyyy-MM-dd")
        Dim Do_ As String = Format(DateTimePicker2.Value, "yyyy-MM-dd")
        Chart1.Series(0).Points.Clear()
        For Each Wiersz As DataGridViewRow In DataGridView1.Rows
            Dim Bledy As Double = 0
            Dim Skontrolowane As New Dictionary(Of String, Double)
            For Each Rekord As String() In Form14.WczytajDane(Wiersz.Cells(0).Value)
                If Rekord(0) >= Od And Rekord(0) <= Do_ Then
                    Bledy = Bledy + Val(Rekord(3))
                    Skontrolowane(Rekord(0) & "~" & Rekord(1)) = Val(Rekord(9))
                End If
            Next
            Dim Suma As Double = Skontrolowane.Values.Sum()
            Dim Wynik As Double
            Dim Gorszy As Boolean = False
            Wiersz.Cells(4).Value = ""
            If Suma > 0 Then
                If f7.RadioButton2.Checked = True Then
                    Wynik = Math.Round((Suma - Bledy) / Suma * 100, 2)
                    Gorszy = Wynik < Val(Wiersz.Cells(5).Value)
                Else
                    Wynik = Math.Round(Bledy / Suma * 1000000)
                    Gorszy = Wynik > Val(Wiersz.Cells(5).Value)
                End If
                Wiersz.Cells(4).Value = Wynik
                Chart1.Series(0).Points.AddXY(Wiersz.Cells(0).Value, Wynik)
            End If
            If Suma > 0 And Gorszy And Wiersz.Cells(5).Value & "" <> "" Then
                Wiersz.Cells(1).Style.ForeColor = Color.Red
                Wiersz.Cells(4).Style.ForeColor = Color.Red
            Else
                Wiersz.Cells(1).Style.ForeColor = Color.Black
                Wiersz.Cells(4).Style.ForeColor = Color.Black
            End If
        Next
        Chart1.Visible = True
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form13.WypelnijTabele")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        WypelnijTabele()
    End Sub

End Class
