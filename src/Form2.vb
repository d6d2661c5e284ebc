Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' False in the demo version; only Form7.Button13 with a matching key sets it.
    ''' </summary>
    Public PelnaWersja As Boolean

    ''' <summary>
    ''' The key that Form7.Button13 compares. The program makes no key, so every key is refused.
    ''' </summary>
    Public ActKey As String

    ''' <summary>
    ''' The password must equal the program password held in Form7.TextBox11; only then the tool
    ''' strips and both trees of the main window are unlocked.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        Dim f6 As Form6 = Application.OpenForms("Form6")
        Dim f7 As Form7 = Application.OpenForms("Form7")

        If TextBox2.Text = f7.TextBox11.Text Then
            Main.ToolStrip1.Enabled = True
            Main.ToolStrip3.Enabled = True
            Main.TreeView1.Enabled = True
            Main.TreeView2.Enabled = True
            Main.Komunikat.Text = ""
            f6.BringToFront()
        Else
            TextBox2.Text = ""
            Main.Powiadom(Color.IndianRed, "Niewłaściwe hasło, spróbuj ponownie", "Incorrect password, try again")
            TextBox2.Focus()
        End If
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form2.Button1.Click")
    End Sub

    ''' <summary>
    ''' Server mode: the row of Form7.DataGridView2 whose login is Form7.Label17 gives the rights in
    ''' columns 4 (process flow diagram), 5 (FMEA) and 6 (control plan). "True" lets the document be
    ''' edited; anything else makes it read-only.
    ''' </summary>
    Public Sub AccessCheck()
        On Error GoTo err_
        Dim f7 As Form7 = Application.OpenForms("Form7")
        Dim FC As Boolean, FMEA As Boolean, CP As Boolean

        For i As Integer = 0 To f7.DataGridView2.Rows.Count - 1
            If f7.DataGridView2.Rows(i).Cells(0).Value = f7.Label17.Text Then
                FC = f7.DataGridView2.Rows(i).Cells(4).Value = "True"
                FMEA = f7.DataGridView2.Rows(i).Cells(5).Value = "True"
                CP = f7.DataGridView2.Rows(i).Cells(6).Value = "True"
            End If
        Next
        UstawDostep(FC, FMEA, CP)
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form2.AccessCheck")
    End Sub

    ''' <summary>
    ''' Local disk: every document can be edited.
    ''' </summary>
    Public Sub ResetAccess()
        UstawDostep(True, True, True)
    End Sub

    Private Sub UstawDostep(ByVal FC As Boolean, ByVal FMEA As Boolean, ByVal CP As Boolean)
        Dim f3 As Form3 = Application.OpenForms("Form3")
        Dim f4 As Form4 = Application.OpenForms("Form4")
        Dim f5 As Form5 = Application.OpenForms("Form5")

        ' Form3's tool strip is enabled by the tree selection, so without the right it is hidden.
        f3.DataGridView2.ReadOnly = Not FC
        f3.Button1.Enabled = FC
        f3.ToolStrip1.Visible = FC
        f4.DatagridView1.ReadOnly = Not FMEA
        f4.ToolStrip1.Enabled = FMEA
        f5.DataGridView1.ReadOnly = Not CP
        f5.ToolStrip1.Enabled = CP
    End Sub

End Class
