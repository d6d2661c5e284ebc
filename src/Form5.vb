Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    Sub NumRowAktualizacja()
        On Error GoTo err_

        Dim a As Integer
        For b = 0 To DataGridView1.Rows.Count - 1
            a = b + 1
            DataGridView1.Rows(b).HeaderCell.Value = a.ToString
            ' Only the first row of each operation block shows columns 0-2.
            If b > 0 AndAlso DataGridView1.Rows(b).Cells(0).Value = DataGridView1.Rows(b - 1).Cells(0).Value Then
                DataGridView1.Rows(b).Cells(0).Style.ForeColor = Color.White
                DataGridView1.Rows(b).Cells(1).Style.ForeColor = Color.White
                DataGridView1.Rows(b).Cells(2).Style.ForeColor = Color.White
            Else
                DataGridView1.Rows(b).Cells(0).Style.ForeColor = Color.Black
                DataGridView1.Rows(b).Cells(1).Style.ForeColor = Color.Gray
                DataGridView1.Rows(b).Cells(2).Style.ForeColor = Color.Gray
            End If
        Next
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form5.NumRowAktualizacja")
    End Sub

End Class
