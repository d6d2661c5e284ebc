' Settings window that reshapes the grids of other open forms and manages where project data and
' the user list are stored. Its handlers reach Form4, Form5, Form6 and Form14 by name through
' Application.OpenForms, so a handler that names a form needs it to be open when the handler runs.
' CheckBox3 and CheckBox4 work as a pair that picks local-disk or server storage, and in server
' mode the folder in TextBox1 holds Settings\data, the file behind the user grid DataGridView2.
' Clicking a user row fills the edit fields, and the save and reset buttons then read those
' fields. Where a message is picked here, an unchecked CheckBox12 gives the Polish text and a
' checked one gives English, and status results go to Main.Komunikat with Main.Timer1 started.
Imports System.IO

Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its text becomes the header of column 14 in both the Form5 and Form14 grids, the same column
    ''' CheckBox19 shows or hides.
    ''' </summary>
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Toggles column 2 of the Form4 grid between its minimum width and a fixed width.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Dim frm4 As Form4 = Application.OpenForms.Item("Form4")
        If CheckBox2.Checked = True Then
            ' The narrowest width allowed: a width below MinimumWidth throws under Mono.
            frm4.DatagridView1.Columns.Item(2).Width = frm4.DatagridView1.Columns.Item(2).MinimumWidth
        Else
            ' Unchecking brings back a fixed width of 100 pixels, not whatever width the column
            ' had before.
            frm4.DatagridView1.Columns.Item(2).Width = 100
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides column 5 of the Form4 grid, following the check state.
    ''' </summary>
    Private Sub CheckBox16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox16.CheckedChanged
        Dim frm4 As Form4 = Application.OpenForms.Item("Form4")
        If CheckBox16.Checked = True Then
            frm4.DatagridView1.Columns(5).Visible = True
        Else
            frm4.DatagridView1.Columns(5).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps column 12 in the Form5 and Form14 grids in step, so both forms must be open.
    ''' </summary>
    Private Sub CheckBox17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckedChanged
        Dim frm5 As Form5 = Application.OpenForms.Item("Form5")
        Dim frm14 As Form14 = Application.OpenForms.Item("Form14")
        If CheckBox17.Checked = True Then
            frm5.DataGridView1.Columns.Item(12).Visible = True
            frm14.DataGridView1.Columns.Item(12).Visible = True
        Else
            frm5.DataGridView1.Columns.Item(12).Visible = False
            frm14.DataGridView1.Columns.Item(12).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Column 21 of the Form4 grid is the one whose header TextBox23 renames.
    ''' </summary>
    Private Sub CheckBox18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox18.CheckedChanged
        Dim frm4 As Form4 = Application.OpenForms.Item("Form4")
        If CheckBox18.Checked = True Then
            frm4.DatagridView1.Columns(21).Visible = True
        Else
            frm4.DatagridView1.Columns(21).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Column 14 is toggled in both Form5 and Form14 so the two grids show the same columns.
    ''' </summary>
    Private Sub CheckBox19_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox19.CheckedChanged
        Dim frm5 As Form5 = Application.OpenForms.Item("Form5")
        Dim frm14 As Form14 = Application.OpenForms.Item("Form14")
        If CheckBox19.Checked = True Then
            frm5.DataGridView1.Columns.Item(14).Visible = True
            frm14.DataGridView1.Columns.Item(14).Visible = True
        Else
            frm5.DataGridView1.Columns.Item(14).Visible = False
            frm14.DataGridView1.Columns.Item(14).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Every keystroke renames the column at once, so an empty box leaves the header blank.
    ''' </summary>
    Private Sub TextBox23_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox23.TextChanged
        Dim frm4 As Form4 = Application.OpenForms.Item("Form4")
        frm4.DatagridView1.Columns.Item(21).HeaderText = TextBox23.Text
    End Sub

    Private Sub TextBox24_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox24.TextChanged
        Dim frm5 As Form5 = Application.OpenForms.Item("Form5")
        Dim frm14 As Form14 = Application.OpenForms.Item("Form14")
        frm5.DataGridView1.Columns.Item(14).HeaderText = TextBox24.Text
        frm14.DataGridView1.Columns.Item(14).HeaderText = TextBox24.Text
    End Sub

    ''' <summary>
    ''' Label5 holds the startup folder, and CheckBox4_Click compares TextBox1 with it to tell a
    ''' real server path from the program's own folder.
    ''' </summary>
    Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label5.Text = Application.StartupPath
    End Sub

    ''' <summary>
    ''' Click is raised after the box has already toggled, so the handler sees the new state and has
    ''' to undo it itself when the user cancels.
    ''' </summary>
    Private Sub CheckBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.Click
        Dim MyValue As String
        Dim frm6 As Form6 = Application.OpenForms.Item("Form6")
        ' The warning appears only while Form6.TextBox1 has text, which the warning wording ties
        ' to a project being edited.
        If frm6.TextBox1.Text <> "" Then
            If CheckBox12.Checked = False Then
                MyValue = MessageBox.Show("Zmiana ścieżki zapisu projektów w momencie edycji otwartego projektu może powodować nieoczekiwane problemy. Zmiana lokalizacji rekomendowana jest w momencie otwarcia nowego, niezapisanego jeszcze projektu." & vbCr & "Czy chcesz kontynuować?", "Zmiana ścieżki zapisu Projektów", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            Else
                MyValue = MessageBox.Show("Changing location path when the project is being editing may cause unexpected troubles. It is recommended to perform such action for a new, unsaved project." & vbCr & "Would you like to continue?", "Changing location path of the Projects", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            End If
            ' Cancel inverts the check state, which reverts the toggle the click already made, and
            ' leaves the storage mode untouched.
            If MyValue = DialogResult.Cancel Then
                If CheckBox4.Checked = True Then
                    CheckBox4.Checked = False
                Else
                    CheckBox4.Checked = True
                End If
                Exit Sub
            End If
        End If
        ' Server mode stays off when no path is set or when the path is just the startup folder,
        ' because both mean the local folder.
        If TextBox1.Text = "" Then
            CheckBox4.Checked = False
        ElseIf TextBox1.Text = Label5.Text Then
            CheckBox4.Checked = False
        Else
            ' Turning server mode on turns local mode off, which keeps the two boxes exclusive
            ' before Main.ZmianaOknaSerwer switches the window.
            CheckBox4.Checked = True
            CheckBox3.Checked = False
            Main.ZmianaOknaSerwer()
        End If
    End Sub

    ''' <summary>
    ''' Local-disk mode is the counterpart of CheckBox4, with the same cancel handling.
    ''' </summary>
    Private Sub CheckBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.Click
        Dim MyValue As String
        Dim frm6 As Form6 = Application.OpenForms.Item("Form6")
        If frm6.TextBox1.Text <> "" Then
            If CheckBox12.Checked = False Then
                MyValue = MessageBox.Show("Zmiana ścieżki zapisu projektów w momencie edycji otwartego projektu może powodować nieoczekiwane problemy. Zmiana lokalizacji rekomendowana jest w momencie otwarcia nowego, niezapisanego jeszcze projektu." & vbCr & "Czy chcesz kontynuować?", "Zmiana ścieżki zapisu Projektów", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            Else
                MyValue = MessageBox.Show("Changing location path when the project is being editing may cause unexpected troubles. It is recommended to perform such action for a new, unsaved project." & vbCr & "Would you like to continue?", "Changing location path of the Projects", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            End If
            If MyValue = DialogResult.Cancel Then
                If CheckBox3.Checked = True Then
                    CheckBox3.Checked = False
                Else
                    CheckBox3.Checked = True
                End If
                Exit Sub
            End If
        End If
        ' Unlike CheckBox4, this path needs no check, so local mode always ends checked with
        ' server mode cleared.
        CheckBox3.Checked = True
        CheckBox4.Checked = False
        Main.ZmianaOknaDyskLokalny()
    End Sub

    ''' <summary>
    ''' Only digits, control keys such as Backspace, and the dot get through, and every other key is
    ''' dropped by setting Handled.
    ''' </summary>
    Private Sub TextBox2_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim allowedChar As String = "."
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And allowedChar.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter as TextBox2, so the value can be read with Val.
    ''' </summary>
    Private Sub TextBox3_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim allowedChar As String = "."
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And allowedChar.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same digit-and-dot filter as the other numeric boxes.
    ''' </summary>
    Private Sub TextBox14_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox14.KeyPress
        Dim allowedChar As String = "."
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And allowedChar.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Pasted text bypasses KeyPress, so the range is enforced here and any bad value falls back to
    ''' 80. For example, "250" gives Val 250, which is over 200 and becomes 80. Text starting with
    ''' "0" also becomes 80.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If Mid(TextBox2.Text, 1, 1) = "0" Then
            TextBox2.Text = 80
        End If
        ' Mid on an empty string returns "", so the zero test misses empty text and this check
        ' catches it.
        If TextBox2.Text = "" Then
            TextBox2.Text = 80
        End If
        ' Setting Text raises TextChanged again, but 80 passes all three checks, so the nested
        ' call changes nothing and the cycle ends there.
        If Val(TextBox2.Text) < 1 Or Val(TextBox2.Text) > 200 Then
            TextBox2.Text = 80
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as TextBox2, but the range is 1 to 1000 and the fallback is 100. For example,
    ''' "1500" becomes 100.
    ''' </summary>
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        If Mid(TextBox3.Text, 1, 1) = "0" Then
            TextBox3.Text = 100
        End If
        If TextBox3.Text = "" Then
            TextBox3.Text = 100
        End If
        If Val(TextBox3.Text) < 1 Or Val(TextBox3.Text) > 1000 Then
            TextBox3.Text = 100
        End If
    End Sub

    ''' <summary>
    ''' Applies the TextBox2 value as the height of every row in the Form4 and Form5 grids. Rows
    ''' added later keep their own height.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm4 As Form4 = Application.OpenForms.Item("Form4")
        Dim frm5 As Form5 = Application.OpenForms.Item("Form5")
        For I = 0 To frm4.DatagridView1.Rows.Count - 1
            frm4.DatagridView1.Rows(I).Height = Val(TextBox2.Text)
        Next
        For I = 0 To frm5.DataGridView1.Rows.Count - 1
            frm5.DataGridView1.Rows(I).Height = Val(TextBox2.Text)
        Next
    End Sub

    ''' <summary>
    ''' Saves the edit fields back into the selected user row, then rewrites the whole Settings\data
    ''' file in the TextBox1 folder.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo L0
        If CheckBox4.Checked = True Then
            ' TextBox4 is filled only by DataGridView2_CellClick, so an empty value means no row
            ' has been picked yet.
            If DataGridView2.Rows.Count = 0 Or TextBox4.Text = "" Then
                Main.Komunikat.BackColor = Color.IndianRed
                Main.Timer1.Enabled = True
                If CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Zaznacz wiersz których chcesz edytować")
                Else
                    Main.Komunikat.Text = UCase("Select row for editing")
                End If
                Exit Sub
            Else
                Dim row As Integer
                row = DataGridView2.CurrentRow.Index
                ' Column 0 is never written back, so the row key shown in TextBox4 cannot be
                ' changed here. Columns 1 and 2 are stored upper-cased.
                DataGridView2.Rows(row).Cells(1).Value = UCase(TextBox5.Text)
                DataGridView2.Rows(row).Cells(2).Value = UCase(TextBox6.Text)
                DataGridView2.Rows(row).Cells(3).Value = TextBox7.Text
                DataGridView2.Rows(row).Cells(4).Value = CheckBox6.Checked
                DataGridView2.Rows(row).Cells(5).Value = CheckBox7.Checked
                DataGridView2.Rows(row).Cells(6).Value = CheckBox8.Checked
                DataGridView2.Rows(row).Cells(7).Value = CheckBox9.Checked
                ' The fields are cleared, so a second click without picking a row again fails the
                ' TextBox4 check.
                TextBox4.Text = ""
                TextBox5.Text = ""
                TextBox6.Text = ""
                TextBox7.Text = ""
                TextBox8.Text = ""
                TextBox9.Text = ""
                DataGridView2.ClearSelection()
                ' The file is deleted first, so the StreamWriter opened in append mode writes the
                ' list from scratch instead of adding to old lines.
                If File.Exists(TextBox1.Text & "\Settings\data") Then
                    Kill(TextBox1.Text & "\Settings\data")
                End If
                Dim writer As New System.IO.StreamWriter(TextBox1.Text & "\Settings\data", True)
                For I = 0 To DataGridView2.Rows.Count - 1
                    ' One line per row, eight fields joined by "|", with column 3 passed through
                    ' Main.Encode. For example, a row with flags True, False, True, False ends
                    ' with "|True|False|True|False".
                    writer.WriteLine(DataGridView2.Rows(I).Cells(0).Value & "|" & DataGridView2.Rows(I).Cells(1).Value & "|" & DataGridView2.Rows(I).Cells(2).Value & "|" & Main.Encode(DataGridView2.Rows(I).Cells(3).Value) & "|" & DataGridView2.Rows(I).Cells(4).Value & "|" & DataGridView2.Rows(I).Cells(5).Value & "|" & DataGridView2.Rows(I).Cells(6).Value & "|" & DataGridView2.Rows(I).Cells(7).Value)
                Next
                writer.Close()
                Main.Komunikat.BackColor = Color.Green
                Main.Timer1.Enabled = True
                If CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Zmiany wprowadzone na liście zostały zapisane")
                Else
                    Main.Komunikat.Text = UCase("Changes have been saved")
                End If
            End If
        End If
        Exit Sub
L0:
        Main.ErrLog(Err.Description, "Form7.Button6.Click")
    End Sub

    ''' <summary>
    ''' Sets the selected user's column 3 value to the fixed text "test" and saves the file in the
    ''' same format as Button6.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        On Error GoTo L0
        If CheckBox4.Checked = True Then
            If DataGridView2.Rows.Count = 0 Or TextBox4.Text = "" Then
                Main.Komunikat.BackColor = Color.IndianRed
                Main.Timer1.Enabled = True
                If CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Zaznacz wiersz których chcesz edytować")
                Else
                    Main.Komunikat.Text = UCase("Select row for editing")
                End If
                Exit Sub
            Else
                Dim row As Integer
                row = DataGridView2.CurrentRow.Index
                ' The row whose key is "ADMIN" is refused, so its column 3 value can only change
                ' through the edit fields.
                If DataGridView2.Rows(row).Cells(0).Value = "ADMIN" Then
                    Main.Komunikat.BackColor = Color.IndianRed
                    Main.Timer1.Enabled = True
                    If CheckBox12.Checked = False Then
                        Main.Komunikat.Text = UCase("Nie możesz resetować hasła ADMIN")
                    Else
                        Main.Komunikat.Text = UCase("You can not reset ADMIN password")
                    End If
                    Exit Sub
                End If
                DataGridView2.Rows(row).Cells(3).Value = "test"
                ' TextBox7 is updated too, so a later Button6 save does not put the old value back
                ' from the edit field.
                TextBox7.Text = "test"
                If File.Exists(TextBox1.Text & "\Settings\data") Then
                    Kill(TextBox1.Text & "\Settings\data")
                End If
                Dim writer As New System.IO.StreamWriter(TextBox1.Text & "\Settings\data", True)
                For I = 0 To DataGridView2.Rows.Count - 1
                    writer.WriteLine(DataGridView2.Rows(I).Cells(0).Value & "|" & DataGridView2.Rows(I).Cells(1).Value & "|" & DataGridView2.Rows(I).Cells(2).Value & "|" & Main.Encode(DataGridView2.Rows(I).Cells(3).Value) & "|" & DataGridView2.Rows(I).Cells(4).Value & "|" & DataGridView2.Rows(I).Cells(5).Value & "|" & DataGridView2.Rows(I).Cells(6).Value & "|" & DataGridView2.Rows(I).Cells(7).Value)
                Next
                writer.Close()
                Main.Komunikat.BackColor = Color.Green
                Main.Timer1.Enabled = True
                If CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Hasło wybranego użytkownika zostało zresetowane")
                Else
                    Main.Komunikat.Text = UCase("The password has been reseted")
                End If
            End If
        End If
        Exit Sub
L0:
        Main.ErrLog(Err.Description, "Form7.Button17.Click")
    End Sub

    ''' <summary>
    ''' Deletes the current row of DataGridView1 after confirmation and saves what is left straight
    ''' away, so there is no undo.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        On Error GoTo L0
        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim MyValue As String
        If CheckBox12.Checked = False Then
            MyValue = MessageBox.Show("Czy chcesz usunąć zaznaczony wiersz?", "Usuwanie wiersza listy", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        Else
            MyValue = MessageBox.Show("Would you like to delete selected row?", "Row deleting", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        End If
        If MyValue = DialogResult.Cancel Then
            Exit Sub
        End If
        ' If the user chooses Cancel, the method exits before this line and the grid is not
        ' touched.
        DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
        Form9.SaveGridDataInFile(Me.DataGridView1, Application.StartupPath & "\Settings\Elements.txt")
        Exit Sub
L0:
        Main.ErrLog(Err.Description, "Form7.Button8.Click")
    End Sub

    ''' <summary>
    ''' Clears the element lists on disk, in this grid and in Main.ListBox1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim MyValue As String
        If CheckBox12.Checked = False Then
            MyValue = MessageBox.Show("Czy chcesz wyczyścić listy?", "Resetowanie list", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        Else
            MyValue = MessageBox.Show("Would you like to clear the lists?", "List clearing", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        End If
        If MyValue = DialogResult.Cancel Then
            Exit Sub
        End If
        ' The grid and Main.ListBox1 are cleared only when Elements.txt exists. With no file,
        ' nothing changes and no message is shown.
        If File.Exists(Application.StartupPath & "\Settings\Elements.txt") Then
            Kill(Application.StartupPath & "\Settings\Elements.txt")
            Me.DataGridView1.Rows.Clear()
            Main.ListBox1.Items.Clear()
            Main.Komunikat.BackColor = Color.Green
            Main.Timer1.Enabled = True
            If CheckBox12.Checked = False Then
                Main.Komunikat.Text = UCase("Zapisane listy zostały wyczyszczone")
            Else
                Main.Komunikat.Text = UCase("The lists have been cleared")
            End If
        End If
        Exit Sub
L0:
        Main.ErrLog(Err.Description, "Form7.Button1.Click")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        ' The whole grid, as the user edited it, is written to Elements.txt in the startup folder.
        Form9.SaveGridDataInFile(Me.DataGridView1, Application.StartupPath & "\Settings\Elements.txt")
        ' Main.Powiadom gets both the Polish and the English text together with the colour,
        ' instead of this form choosing by CheckBox12.
        Main.Powiadom(Color.Green, "Zmiany wprowadzone na listach zostały zapisane", "The lists have been saved")
        Exit Sub
L0:
        Main.ErrLog(Err.Description, "Form7.Button2.Click")
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Cancel leaves the path and the storage mode as they are.
        If Dirs.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The folder goes into TextBox1 without touching CheckBox3 or CheckBox4.
        ' Main.ZmianaOknaDyskLokalny then updates the window.
        Me.TextBox1.Text = Dirs.SelectedPath
        Main.ZmianaOknaDyskLokalny()
    End Sub

    ''' <summary>
    ''' Changes the program password after the two entry boxes are compared.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        On Error GoTo L0
        If TextBox9.Text = "" Then
            Exit Sub
        End If
        ' Different entries clear both boxes, so the user has to type the password twice again.
        If TextBox9.Text <> TextBox10.Text Then
            TextBox10.Text = ""
            TextBox9.Text = ""
            Main.Komunikat.BackColor = Color.IndianRed
            Main.Timer1.Enabled = True
            If CheckBox12.Checked = False Then
                Main.Komunikat.Text = UCase("Hasła w obu polach są różne, popraw je i spróbuj ponownie")
            Else
                Main.Komunikat.Text = UCase("Entered passwords are different, correct it and try again")
            End If
            Exit Sub
        Else
            ' Unlike Button6, this uses the startup folder, and it only writes when the file
            ' already exists. With no file, nothing is saved and no message is shown.
            If File.Exists(Application.StartupPath & "\Settings\data") Then
                ' The file is replaced by one line, the upper-cased Windows user name, "|", and
                ' the encoded password, so any other lines in it are dropped.
                File.WriteAllText(Application.StartupPath & "\Settings\data", UCase(SystemInformation.UserName) & "|" & Main.Encode(TextBox9.Text))
                ' TextBox11 shows the new password, masked or not as set by Button11.
                TextBox11.Text = TextBox9.Text
                Main.Komunikat.BackColor = Color.Green
                Main.Timer1.Enabled = True
                If CheckBox12.Checked = False Then
                    Main.Komunikat.Text = UCase("Hasło do programu zostało zmienione")
                Else
                    Main.Komunikat.Text = UCase("Password has been changed")
                End If
                TextBox10.Text = ""
                TextBox9.Text = ""
                Exit Sub
            End If
        End If
        Exit Sub
L0:
        Main.ErrLog(Err.Description, "Form7.Button10.Click")
    End Sub

    ''' <summary>
    ''' Switches TextBox11 between masked and plain display.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If TextBox11.PasswordChar = "*" Then
            ' Assigning an empty string to the Char property gives the null character, which turns
            ' masking off.
            TextBox11.PasswordChar = ""
        Else
            TextBox11.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' Copies the clicked row into the edit fields. Columns 4 to 7 must hold values that convert to
    ''' Boolean for the check boxes.
    ''' </summary>
    Private Sub DataGridView2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Dim row As Integer
        row = DataGridView2.CurrentRow.Index
        ' This fills TextBox4, the value Button6 and Button17 test to decide whether a row has
        ' been selected.
        TextBox4.Text = DataGridView2.Rows(row).Cells(0).Value
        TextBox5.Text = DataGridView2.Rows(row).Cells(1).Value
        TextBox6.Text = DataGridView2.Rows(row).Cells(2).Value
        TextBox7.Text = DataGridView2.Rows(row).Cells(3).Value
        CheckBox6.Checked = DataGridView2.Rows(row).Cells(4).Value
        CheckBox7.Checked = DataGridView2.Rows(row).Cells(5).Value
        CheckBox8.Checked = DataGridView2.Rows(row).Cells(6).Value
        CheckBox9.Checked = DataGridView2.Rows(row).Cells(7).Value
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
