Partial Public Class Form6
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties the header fields of the project (TextBox3 to TextBox18) and its phase boxes.
    ''' </summary>
    Public Sub Czysc()
        For Each Pole As TextBox In New TextBox() {TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11,
                                                   TextBox12, TextBox13, TextBox14, TextBox15, TextBox16, TextBox17, TextBox18}
            Pole.Text = ""
        Next
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
    End Sub

End Class
