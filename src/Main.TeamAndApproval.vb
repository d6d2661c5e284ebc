' Loads an approver team from a text file into four name and date label pairs on Form6, checks
' each login against Form7's login lists, and copies the joined names to Form4, Form5 and Form10.
' CheckApproval reads those same Form6 labels to set an APPROVED or NOT APPROVED status on Form3,
' Form4 and Form5, so its answer reflects the team only after ZaladujZespol has run.
' RPNexclamation finds the highest column-13 value for one operation in Form4's grid and flags it
' against a threshold from Form7. The other handlers drive the Komunikat message bar and window
' behaviour.
Imports System.IO
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Public Sub ZaladujZespol(ByVal plik As Object)
        ' Each form is fetched by name from the open forms, and the code below uses all of them,
        ' so they must be open before this runs.
        Dim F4 As Form4 = Application.OpenForms("Form4")
        Dim F5 As Form5 = Application.OpenForms("Form5")
        Dim F6 As Form6 = Application.OpenForms("Form6")
        Dim F7 As Form7 = Application.OpenForms("Form7")
        Dim F10 As Form10 = Application.OpenForms("Form10")
        ' Any runtime error jumps to err and is logged under this routine's name; labels already
        ' changed by then keep their new text.
        On Error GoTo err
        ' When this option is checked the team is not loaded and every label and grid cell keeps
        ' its current value.
        If F7.CheckBox3.Checked Then Exit Sub
        If System.IO.File.Exists(plik) = True Then
            Dim counter As Integer = 0
            Dim line, matchedString, matchedString1 As String
            Dim matchIndex As Integer
            Dim ChangeFlag As Boolean = False
            ' The whole file is read at once; line one fills slot one, line two slot two, and so
            ' on.
            Dim mylines() As String = File.ReadAllLines(plik)
            ' Slots that this file leaves unfilled stay empty instead of keeping the previous team.
            For Each Pole As Label In {F6.Label32, F6.Label33, F6.Label34, F6.Label35, F6.Label36, F6.Label37, F6.Label38, F6.Label39}
                Pole.Text = ""
            Next
            For Each line In mylines
                counter += 1
                'wyodrebnienie loga z stringa
                matchIndex = InStr(line, "|")
                ' InStr returns 0 when there is no "|". A line shaped "login|date" is split into a
                ' login and an approval date, for example "jkowal|2015-03-02"; any other line is a
                ' login with no date.
                If matchIndex <> Nothing Then
                    matchedString = Mid(line, 1, matchIndex - 1)
                    matchedString1 = Mid(line, matchIndex + 1, Len(line) - matchIndex)
                Else
                    matchedString = line
                    matchedString1 = ""
                End If
                ' The line counter picks the slot, so lines after the fourth are read but never
                ' used.
                If counter = 1 Then
                    ' An exact match is required; setting Text to a listed item selects it, so
                    ' SelectedIndex then points at the matching row of DataGridView2, which must
                    ' list users in the same order as the combo box. Columns 1 and 2 of that row
                    ' are joined with a space to form the shown name.
                    If F7.ComboBox1.FindStringExact(matchedString) > -1 Then
                        F7.ComboBox1.Text = matchedString
                        F6.Label32.Text = F7.DataGridView2.Rows(F7.ComboBox1.SelectedIndex).Cells(1).Value &
                                                    " " & F7.DataGridView2.Rows(F7.ComboBox1.SelectedIndex).Cells(2).Value
                        F6.Label33.Text = matchedString1
                    Else
                        ' An unknown login leaves its slot empty and marks the whole team for
                        ' clearing after the loop.
                        ChangeFlag = True
                    End If
                End If
                ' The label pairs are not in a running order: slot two puts its name in Label35
                ' and date in Label34, slot three uses Label37 and Label36, slot four Label39 and
                ' Label38.
                If counter = 2 Then
                    If F7.ComboBox2.FindStringExact(matchedString) > -1 Then
                        F7.ComboBox2.Text = matchedString
                        F6.Label35.Text = F7.DataGridView2.Rows(F7.ComboBox2.SelectedIndex).Cells(1).Value &
                                                    " " & F7.DataGridView2.Rows(F7.ComboBox2.SelectedIndex).Cells(2).Value
                        F6.Label34.Text = matchedString1
                    Else
                        ChangeFlag = True
                    End If
                End If
                If counter = 3 Then
                    If F7.ComboBox3.FindStringExact(matchedString) > -1 Then
                        F7.ComboBox3.Text = matchedString
                        F6.Label37.Text = F7.DataGridView2.Rows(F7.ComboBox3.SelectedIndex).Cells(1).Value &
                                                    " " & F7.DataGridView2.Rows(F7.ComboBox3.SelectedIndex).Cells(2).Value
                        F6.Label36.Text = matchedString1
                    Else
                        ChangeFlag = True
                    End If
                End If
                If counter = 4 Then
                    If F7.ComboBox4.FindStringExact(matchedString) > -1 Then
                        F7.ComboBox4.Text = matchedString
                        F6.Label39.Text = F7.DataGridView2.Rows(F7.ComboBox4.SelectedIndex).Cells(1).Value &
                                                    " " & F7.DataGridView2.Rows(F7.ComboBox4.SelectedIndex).Cells(2).Value
                        F6.Label38.Text = matchedString1
                    Else
                        ChangeFlag = True
                    End If
                End If
            Next
            ' One unknown login is enough to clear all four slots, so a partly valid team is never
            ' shown; the red message is shown in Polish unless CheckBox12 selects English.
            If ChangeFlag = True Then
                Komunikat.BackColor = Color.IndianRed
                Timer1.Enabled = True
                If F7.CheckBox12.Checked = False Then
                    Komunikat.Text = UCase("Na liście osób Zespołu znajduje sie użytkownik spoza ogólnej listy loginów, skontaktuj sie z Administratorem programu!")
                Else
                    Komunikat.Text = UCase("On the approver list there is a login which does not exist on general users list, please contact Dalmetro Administrator")
                End If
                F6.Label32.Text = ""
                F6.Label33.Text = ""
                F6.Label34.Text = ""
                F6.Label35.Text = ""
                F6.Label36.Text = ""
                F6.Label37.Text = ""
                F6.Label38.Text = ""
                F6.Label39.Text = ""
            End If
            ' The four names are joined with commas even when empty, so a team of only "Anna
            ' Nowak" gives "Anna Nowak,,,". The same text goes to row 0, column 6 of both grids
            ' and to Form10.
            F4.DataGridView2.Rows(0).Cells(6).Value = F6.Label32.Text & "," & F6.Label35.Text & "," &
                                                            F6.Label37.Text & "," & F6.Label39.Text
            F5.DataGridView2.Rows(0).Cells(6).Value = F6.Label32.Text & "," & F6.Label35.Text & "," &
                                                            F6.Label37.Text & "," & F6.Label39.Text
            F10.Label11.Text = F6.Label32.Text & "," & F6.Label35.Text & "," &
                                                            F6.Label37.Text & "," & F6.Label39.Text
        Else
            ' With no team file every slot and every copy of the team text is emptied.
            F6.Label32.Text = ""
            F6.Label33.Text = ""
            F6.Label34.Text = ""
            F6.Label35.Text = ""
            F6.Label36.Text = ""
            F6.Label37.Text = ""
            F6.Label38.Text = ""
            F6.Label39.Text = ""
            F4.DataGridView2.Rows(0).Cells(6).Value = ""
            F5.DataGridView2.Rows(0).Cells(6).Value = ""
            F10.Label11.Text = ""
        End If
        Exit Sub
err:    ErrLog(Err.Description, "Form1.ZaladujZespol")
    End Sub

    Public Sub CheckApproval()
        Dim AppCount As Integer
        Dim DateCount As Integer
        Dim F3 As Form3 = Application.OpenForms("Form3")
        Dim F4 As Form4 = Application.OpenForms("Form4")
        Dim F5 As Form5 = Application.OpenForms("Form5")
        Dim F6 As Form6 = Application.OpenForms("Form6")
        ' Only the name labels count as approvers and only the date labels count as approvals; the
        ' totals are compared, not which slot holds which.
        If F6.Label32.Text <> "" Then AppCount = AppCount + 1
        If F6.Label35.Text <> "" Then AppCount = AppCount + 1
        If F6.Label37.Text <> "" Then AppCount = AppCount + 1
        If F6.Label39.Text <> "" Then AppCount = AppCount + 1
        If F6.Label33.Text <> "" Then DateCount = DateCount + 1
        If F6.Label34.Text <> "" Then DateCount = DateCount + 1
        If F6.Label36.Text <> "" Then DateCount = DateCount + 1
        If F6.Label38.Text <> "" Then DateCount = DateCount + 1
        ' Equal totals mean approved; for example three names with two dates give NOT APPROVED.
        If AppCount = DateCount Then
            F3.Label15.Text = "APPROVED"
            F4.Label2.Text = "APPROVED"
            F5.Label2.Text = "APPROVED"
        Else
            F3.Label15.Text = "NOT APPROVED"
            F4.Label2.Text = "NOT APPROVED"
            F5.Label2.Text = "NOT APPROVED"
        End If
        ' With no approvers both totals are 0 and would match, so this overrides the result to NOT
        ' APPROVED.
        If AppCount = 0 Then
            F3.Label15.Text = "NOT APPROVED"
            F4.Label2.Text = "NOT APPROVED"
            F5.Label2.Text = "NOT APPROVED"
        End If
    End Sub

    Private Sub Komunikat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Komunikat.Click
    End Sub

    Private Sub Komunikat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Komunikat.TextChanged
        ' Every new message restarts the LicznikTimer count.
        LicznikTimer = 0
    End Sub

    ''' <summary>
    ''' OpNoName must equal columns 0 and 1 of a row joined with a space to be counted.
    ''' </summary>
    Public Sub RPNexclamation(ByVal OpNoName As String)
        Dim CompareTo As Integer
        Dim F3 As Form3 = Application.OpenForms("Form3")
        Dim F4 As Form4 = Application.OpenForms("Form4")
        Dim F7 As Form7 = Application.OpenForms("Form7")
        ' Starting at 0 means only positive column-13 values can become the maximum, and 0 means
        ' nothing was found.
        CompareTo = 0
        Dim WWcount As Integer
        Dim DataGridRowsCount As Integer
        DataGridRowsCount = F4.DatagridView1.Rows.Count - 1
        ' Every grid row is scanned; for example matching rows holding 40 and 120 leave CompareTo
        ' at 120.
        For WWcount = 0 To DataGridRowsCount
            If F4.DatagridView1.Rows(WWcount).Cells(13).Value <> Nothing Then
                If OpNoName = F4.DatagridView1.Rows(WWcount).Cells(0).Value & " " & F4.DatagridView1.Rows(WWcount).Cells(1).Value Then
                    If F4.DatagridView1.Rows(WWcount).Cells(13).Value > CompareTo Then
                        CompareTo = F4.DatagridView1.Rows(WWcount).Cells(13).Value
                    End If
                End If
            End If
        Next
        ' With no match the value is cleared and the icon hidden.
        If CompareTo = 0 Then
            F3.Label18.Text = ""
            F3.PictureBox3.Visible = False
        Else
            F3.Label18.Text = CompareTo
            ' Val reads the leading number of the threshold text, as the reports do. For example,
            ' a maximum of 120 against "100" shows the icon.
            If CompareTo >= Val(F7.TextBox3.Text) Then F3.PictureBox3.Visible = True Else F3.PictureBox3.Visible = False
        End If
    End Sub

    Private Sub InstrukcjaProgramuDalmetroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstrukcjaProgramuQdocToolStripMenuItem.Click
        ' Opens the program manual through the system's default handler for the address.
        System.Diagnostics.Process.Start("http://www.manual-host.example/manual_eng.pdf")
    End Sub

    Private Sub TreeView2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView2.MouseMove
    End Sub

    ''' <summary>
    ''' A single click only shows a hint that a project opens on a double-click of its revision;
    ''' CheckBox12 chooses the English text, and Timer1 is enabled as it is for other messages.
    ''' </summary>
    Private Sub TreeView2_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseClick
        Dim F7 As Form7 = Application.OpenForms("Form7")
        Timer1.Enabled = True
        If F7.CheckBox12.Checked = False Then
            Komunikat.Text = "Aby otworzyć Projekt kliknij na jego rewizję w oknie ""Otwórz Projekt"" dwa razy"
        Else
            Komunikat.Text = "To open Project just double-click on his revision in ""Open Project"" window"
        End If
    End Sub

    Private Sub Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the maximize button disabled after every resize. Setting it on and off again here
        ' would restyle the window, which raises Resize once more without end.
        Me.MaximizeBox = False
    End Sub

    Private Sub Main_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
    End Sub
End Class
