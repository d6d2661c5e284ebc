' Enforces the order of four combo-box picks and ties each pick to a row of DataGridView2.
' ComboBox3 needs ComboBox1 and ComboBox2 filled, and ComboBox4 also needs ComboBox3. A rejected
' pick is cleared, with a warning in Polish, or in English when CheckBox12 is checked. Button16
' unlocks TextBox18 and Button13.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Activation tries made with Button13.
    ''' </summary>
    Public IleProb As Integer

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged

        ' Index -1 means nothing is selected, as after a rejected pick is cleared, so no checks
        ' run.
        If ComboBox3.SelectedIndex <> -1 Then


            ' In VB an empty String equals Nothing, so an empty earlier box silently blocks the
            ' pick.
            If ComboBox1.Text = Nothing Or ComboBox2.Text = Nothing Then
                ComboBox3.Text = Nothing
                Exit Sub
            End If

            ' The item index is used as the grid row index, so picking item 2 checks cells 1 and 2
            ' of row 2. Combo items must stay in grid-row order.
            If DataGridView2.Rows(ComboBox3.SelectedIndex).Cells(1).Value = Nothing Or DataGridView2.Rows(ComboBox3.SelectedIndex).Cells(2).Value = Nothing Then
                If CheckBox12.Checked = False Then
                    MsgBox("Uzupełnij pola Imię i Nazwisko dla wskazanego Loginu", MsgBoxStyle.Exclamation, "Komunikat Programu")

                Else
                    MsgBox("Enter a name and surname for selected login", MsgBoxStyle.Exclamation, "Program message")
                End If
                ComboBox3.Text = Nothing
                Exit Sub
            End If

        End If

    End Sub


    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged

        If ComboBox4.SelectedIndex <> -1 Then


            ' This is the same rule as for ComboBox3, but all three earlier boxes must be filled.
            If ComboBox1.Text = Nothing Or ComboBox2.Text = Nothing Or ComboBox3.Text = Nothing Then
                ComboBox4.Text = Nothing
                Exit Sub
            End If

            If DataGridView2.Rows(ComboBox4.SelectedIndex).Cells(1).Value = Nothing Or DataGridView2.Rows(ComboBox4.SelectedIndex).Cells(2).Value = Nothing Then
                If CheckBox12.Checked = False Then
                    MsgBox("Uzupełnij pola Imię i Nazwisko dla wskazanego Loginu", MsgBoxStyle.Exclamation, "Komunikat Programu")

                Else
                    MsgBox("Enter a name and surname for selected login", MsgBoxStyle.Exclamation, "Program message")
                End If
                ComboBox4.Text = Nothing
                Exit Sub
            End If

        End If

    End Sub


    Private Sub Button16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button16.Click
        TextBox18.ForeColor = Color.Black
        TextBox18.Enabled = True
        ' Clearing PasswordChar shows the typed text unmasked.
        TextBox18.PasswordChar = Nothing
        Button13.Enabled = True
    End Sub

End Class
