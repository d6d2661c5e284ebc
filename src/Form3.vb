Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties the entry fields, the notes, the picture and the special characteristics table.
    ''' </summary>
    Public Sub Czysc()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ComboBox1.Text = ""
        Label14.Text = ""
        PictureBox1.Image = Nothing
        For Each Wiersz As DataGridViewRow In DataGridView2.Rows
            For Each Komorka As DataGridViewCell In Wiersz.Cells
                Komorka.Value = Nothing
            Next
        Next
    End Sub

    ''' <summary>
    ''' Marks red the number of every operation that has a special characteristic flagged "TRUE";
    ''' the flags stand in the columns added in Main_Load, every sixth one from column 11.
    ''' </summary>
    Public Sub AktualizacjaSC()
        For Each Wiersz As DataGridViewRow In DataGridView1.Rows
            Dim SC As Boolean = False
            For k As Integer = 11 To DataGridView1.Columns.Count - 1 Step DataGridView2.Columns.Count
                If Wiersz.Cells(k).Value = "TRUE" Then SC = True
            Next
            If SC Then
                Wiersz.Cells(0).Style.BackColor = Color.Red
            Else
                Wiersz.Cells(0).Style.BackColor = Color.White
            End If
        Next
    End Sub

End Class
