' Handles the project tree's context-menu actions on the main form, plus a few shared helpers. In
' TreeView2, level-1 nodes are project groups and level-2 nodes are projects, and each node's Tag
' holds its folder path. The delete handlers refuse the project that Form6 names or any folder
' holding an "approved" marker file. Otherwise they delete the folder recursively and then call
' ZmianaOknaDyskLokalny or ZmianaOknaSerwer, chosen by Form7.CheckBox3. Status text goes to
' Komunikat in Polish or English, chosen by Form7.CheckBox12, and errors trapped by On Error end
' in ErrLog.
Imports System.IO
Imports System.ComponentModel

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub ProjectDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectDelete.Click
        ' Any runtime error jumps to L0 and is logged, including the one raised when Form6 or
        ' Form7 is not open and its lookup returns Nothing.
        On Error GoTo L0
        Dim F6 As Form6 = Application.OpenForms.Item("Form6")
        Dim F7 As Form7 = Application.OpenForms.Item("Form7")
        If TreeView2.SelectedNode Is Nothing Then
            Komunikat.BackColor = Color.IndianRed
            Timer1.Enabled = True
            If F7.CheckBox12.Checked = False Then
                Komunikat.Text = UCase("Zaznacz Projekt który chcesz usunąć")
            Else
                Komunikat.Text = UCase("Select Project which should be deleted")
            End If
        Else
            ' Only project nodes (level 2) act here; a selected root or group node silently does
            ' nothing.
            If TreeView2.SelectedNode.Level = 2 Then
                ' The loaded project is identified by both names: the node's own Name must match
                ' F6.TextBox2 and its parent group's Name must match F6.TextBox1, so equal project
                ' names in different groups stay deletable.
                If TreeView2.SelectedNode.Name = F6.TextBox2.Text And TreeView2.SelectedNode.Parent.Name = F6.TextBox1.Text Then
                    Komunikat.BackColor = Color.IndianRed
                    Timer1.Enabled = True
                    If F7.CheckBox12.Checked = False Then
                        Komunikat.Text = UCase("Nie można usuwać załadowanego do programu Projektu")
                    Else
                        Komunikat.Text = UCase("You can not remove currently loaded Project")
                    End If
                Else
                    ' A file literally named "approved" inside the project folder marks it as
                    ' approved, and its presence alone blocks deletion.
                    If File.Exists(TreeView2.SelectedNode.Tag & "\" & "approved") = True Then
                        Komunikat.BackColor = Color.IndianRed
                        Timer1.Enabled = True
                        If F7.CheckBox12.Checked = False Then
                            Komunikat.Text = UCase("Nie można usuwać projektu, który został wcześniej zatwierdzony przez Zespół")
                        Else
                            Komunikat.Text = UCase("You can not delete the project which was approved by a Team")
                        End If
                    Else
                        Dim ans
                        If F7.CheckBox12.Checked = False Then
                            ans = MessageBox.Show("Czy na pewno chcesz usunąć zaznaczony Projekt ?", "USUWANIE PROJEKTU", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                        Else
                            ans = MessageBox.Show("Are you sure to remove selected Project ?", "Project Deleting", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                        End If
                        ' Closing the dialog without pressing OK also returns Cancel, so only an
                        ' explicit OK reaches the delete.
                        If ans = vbCancel Then Exit Sub
                        ' The True argument deletes the folder with all its files and subfolders.
                        Directory.Delete(TreeView2.SelectedNode.Tag, True)
                        ' The tree is reloaded from the same source it was built from, so the
                        ' deleted node disappears from the view.
                        If F7.CheckBox3.Checked = True Then
                            ZmianaOknaDyskLokalny()
                        Else
                            ZmianaOknaSerwer()
                        End If
                        Komunikat.BackColor = Color.Green
                        Timer1.Enabled = True
                        If F7.CheckBox12.Checked = False Then
                            Komunikat.Text = UCase("Projekt został usunięty !")
                        Else
                            Komunikat.Text = UCase("Project has been deleted !")
                        End If
                    End If
                End If
            End If
        End If
        Exit Sub
L0:
        ErrLog(Err.Description, "Form1.ProjectDelete")
    End Sub

    Private Sub GroupDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupDelete.Click
        On Error GoTo L0
        Dim F6 As Form6 = Application.OpenForms.Item("Form6")
        Dim F7 As Form7 = Application.OpenForms.Item("Form7")
        If TreeView2.SelectedNode Is Nothing Then
            Komunikat.BackColor = Color.IndianRed
            Timer1.Enabled = True
            If F7.CheckBox12.Checked = False Then
                Komunikat.Text = UCase("Zaznacz grupę projektów które chcesz usunąć")
            Else
                Komunikat.Text = UCase("Select group of Project to remove")
            End If
        Else
            ' Only group nodes (level 1) act here.
            If TreeView2.SelectedNode.Level = 1 Then
                ' A group is protected while it contains the loaded project, matched by the group
                ' name in F6.TextBox1 alone.
                If F6.TextBox1.Text = TreeView2.SelectedNode.Name Then
                    Komunikat.BackColor = Color.IndianRed
                    Timer1.Enabled = True
                    If F7.CheckBox12.Checked = False Then
                        Komunikat.Text = UCase("Nie można usuwać załadowanego do programu Projektu")
                    Else
                        Komunikat.Text = UCase("You can not remove currently loaded Project")
                    End If
                Else
                    Dim di As New DirectoryInfo(TreeView2.SelectedNode.Tag)
                    Dim diar1 As DirectoryInfo() = di.GetDirectories()
                    Dim dra As DirectoryInfo
                    ' Checks every direct subfolder for an approved marker before asking anything;
                    ' the first match shows the refusal and leaves the handler, so nothing in the
                    ' group is deleted.
                    For Each dra In diar1
                        If File.Exists(TreeView2.SelectedNode.Tag & "\" & dra.Name & "\" & "approved") = True Then
                            Komunikat.BackColor = Color.IndianRed
                            Timer1.Enabled = True
                            If F7.CheckBox12.Checked = False Then
                                Komunikat.Text = UCase("W zaznaczonej grupie znajduje się projekt zatwierdzony przez Zespół. Nie możesz usunąć takiego projektu")
                            Else
                                Komunikat.Text = UCase("Within selected group there is the project which was approved by a Team. You can not delete such project")
                            End If
                            Exit Sub
                        End If
                    Next
                    Dim ans
                    If F7.CheckBox12.Checked = False Then
                        ans = MessageBox.Show("Czy na pewno chcesz usunąć zaznaczony Projekt ?", "Usuwanie projektu", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    Else
                        ans = MessageBox.Show("Are you sure to remove selected Project ?", "Project Group Deleting", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    End If
                    If ans = vbCancel Then Exit Sub
                    ' Removes the group folder together with every project in it.
                    Directory.Delete(TreeView2.SelectedNode.Tag, True)
                    If F7.CheckBox3.Checked = True Then
                        ZmianaOknaDyskLokalny()
                    Else
                        ZmianaOknaSerwer()
                    End If
                    Komunikat.BackColor = Color.Green
                    Timer1.Enabled = True
                    If F7.CheckBox12.Checked = False Then
                        Komunikat.Text = UCase("Grupa Projektów została usunięta !")
                    Else
                        Komunikat.Text = UCase("Group of Projects was deleted !")
                    End If
                End If
            End If
        End If
        Exit Sub
L0:
        ErrLog(Err.Description, "Form1.GroupDelete")
    End Sub

    Private Sub ShowPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowPath.Click
        ' Nothing happens when no node is selected.
        If TreeView2.SelectedNode Is Nothing Then Exit Sub
        Dim F7 As Form7 = Application.OpenForms.Item("Form7")
        Timer1.Enabled = True
        If F7.CheckBox12.Checked = False Then
            ' The path shown is the selected node's Tag, upper-cased together with the label like
            ' every other status message.
            Komunikat.Text = UCase("Ścieżka do Projektu : " & TreeView2.SelectedNode.Tag)
        Else
            Komunikat.Text = UCase("Path to the Project : " & TreeView2.SelectedNode.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Shifts each character up by one code: "abc" becomes "bcd". Decode reverses it. For an empty
    ''' string the loop is skipped and the function returns Nothing, the default of an untyped
    ''' Function.
    ''' </summary>
    Function Encode(ByVal s)
        Dim s1 = ""
        Dim toAscii
        Dim toChar
        Dim e As Integer
        If s <> "" Then
            For e = 1 To Len(s)
                ' Asc and Chr work on the ANSI code of each single character taken by Mid, whose
                ' positions start at 1.
                toAscii = Asc(Mid(s, e, 1)) + 1 'podbicie o jeden
                toChar = Chr(toAscii)
                s1 = s1 & toChar
            Next
            Encode = s1
        End If
    End Function

    ''' <summary>
    ''' Shifts each character down by one code, so Decode(Encode(s)) gives s back: "bcd" becomes
    ''' "abc". Empty input again returns Nothing.
    ''' </summary>
    Function Decode(ByVal s1)
        Dim s = ""
        Dim toAscii
        Dim toChar
        Dim e As Integer
        If s1 <> "" Then
            For e = 1 To Len(s1)
                toAscii = Asc(Mid(s1, e, 1)) - 1 'zbicie o jeden
                toChar = Chr(toAscii)
                s = s & toChar
            Next
            Decode = s
        End If
    End Function

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        System.Diagnostics.Process.Start("http://www.product-site.example/engindex.html")
    End Sub

    ''' <summary>
    ''' Sends the double-clicked list entry to the field named by the list's header label, which is
    ''' matched in either language. Form3 text boxes take the function, operation and machine lists.
    ''' Grid lists write into the current cell of Form4 or Form5, but only when the current column
    ''' is the one tied to that list, for example column 4 for Effects or column 13 for Reaction
    ''' plan.
    ''' </summary>
    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        On Error GoTo L0
        ' Form3, Form4 and Form5 must all be open: a Nothing lookup raises an error that jumps to
        ' L0 before the list is hidden.
        Dim F3 As Form3 = Application.OpenForms.Item("Form3")
        Dim F4 As Form4 = Application.OpenForms.Item("Form4")
        Dim F5 As Form5 = Application.OpenForms.Item("Form5")
        If ListBox1.SelectedItem <> "" Then
            If ToolStripLabel5.Text = "Lista zapisanych funkcji, kliknij aby dodać" Or ToolStripLabel5.Text = "Recorded functions list, click to add" Then
                F3.TextBox4.Text = ListBox1.SelectedItem
            End If
            If ToolStripLabel5.Text = "Lista zapisanych operacji, kliknij aby dodać" Or ToolStripLabel5.Text = "Recorded operations list, click to add" Then
                F3.TextBox2.Text = ListBox1.SelectedItem
            End If
            If ToolStripLabel5.Text = "Lista zapisanych nazw urządzeń, kliknij aby dodać" Or ToolStripLabel5.Text = "Recorded machines list, click to add" Then
                F3.TextBox3.Text = ListBox1.SelectedItem
            End If
            ' Grid targets are skipped when the grid has no rows, since CurrentCell is then not
            ' set.
            If F4.DatagridView1.Rows.Count > 0 Then
                If ToolStripLabel5.Text = "Definiowana lista (Skutek)" Or ToolStripLabel5.Text = "Defined list (Effects)" Then
                    If F4.DatagridView1.CurrentCell.ColumnIndex = 4 Then
                        F4.DatagridView1.CurrentCell.Value = ListBox1.SelectedItem
                    End If
                End If
                If ToolStripLabel5.Text = "Definiowana lista (Skutek Klient)" Or ToolStripLabel5.Text = "Defined list (Customer Effects)" Then
                    If F4.DatagridView1.CurrentCell.ColumnIndex = 5 Then
                        F4.DatagridView1.CurrentCell.Value = ListBox1.SelectedItem
                    End If
                End If
                If ToolStripLabel5.Text = "Definiowana lista (Przyczyna)" Or ToolStripLabel5.Text = "Defined list (Causes)" Then
                    If F4.DatagridView1.CurrentCell.ColumnIndex = 8 Then
                        F4.DatagridView1.CurrentCell.Value = ListBox1.SelectedItem
                    End If
                End If
                If ToolStripLabel5.Text = "Definiowana lista (Wykrywanie)" Or ToolStripLabel5.Text = "Defined list (Control)" Then
                    If F4.DatagridView1.CurrentCell.ColumnIndex = 11 Then
                        F4.DatagridView1.CurrentCell.Value = ListBox1.SelectedItem
                    End If
                End If
                If ToolStripLabel5.Text = "Definiowana lista (Zapobieganie)" Or ToolStripLabel5.Text = "Defined list (Prevention)" Then
                    If F4.DatagridView1.CurrentCell.ColumnIndex = 10 Then
                        F4.DatagridView1.CurrentCell.Value = ListBox1.SelectedItem
                    End If
                End If
            End If
            If F5.DataGridView1.Rows.Count > 0 Then
                If ToolStripLabel5.Text = "Definiowana lista (Częstotliwość)" Or ToolStripLabel5.Text = "Defined list (Frequency)" Then
                    If F5.DataGridView1.CurrentCell.ColumnIndex = 10 Then
                        F5.DataGridView1.CurrentCell.Value = ListBox1.SelectedItem
                    End If
                End If
                'Ocena
                If ToolStripLabel5.Text = "Definiowana lista (Ocena)" Or ToolStripLabel5.Text = "Defined list (Evaluation)" Then
                    If F5.DataGridView1.CurrentCell.ColumnIndex = 8 Then
                        F5.DataGridView1.CurrentCell.Value = ListBox1.SelectedItem
                    End If
                End If
                'Metoda
                If ToolStripLabel5.Text = "Definiowana lista (Metoda)" Or ToolStripLabel5.Text = "Defined list (Method)" Then
                    If F5.DataGridView1.CurrentCell.ColumnIndex = 11 Then
                        F5.DataGridView1.CurrentCell.Value = ListBox1.SelectedItem
                    End If
                End If
                If ToolStripLabel5.Text = "Definiowana lista (Dokumentacja)" Or ToolStripLabel5.Text = "Defined list (Documentation)" Then
                    If F5.DataGridView1.CurrentCell.ColumnIndex = 12 Then
                        F5.DataGridView1.CurrentCell.Value = ListBox1.SelectedItem
                    End If
                End If
                If ToolStripLabel5.Text = "Definiowana lista (Plan reakcji)" Or ToolStripLabel5.Text = "Defined list (Reaction plan)" Then
                    If F5.DataGridView1.CurrentCell.ColumnIndex = 13 Then
                        F5.DataGridView1.CurrentCell.Value = ListBox1.SelectedItem
                    End If
                End If
            End If
        End If
        ' After any pick, including an empty one, the list is hidden, its header cleared and the
        ' project tree shown again.
        ListBox1.Visible = False
        ToolStripLabel5.Text = ""
        ToolStripButton12.Visible = False
        TreeView1.Visible = True
        Exit Sub
L0:
        ErrLog(Err.Description, "Form1.ListBox1_DblClick")
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Closes the pick list without choosing; this hides the header label instead of clearing its
    ''' text.
    ''' </summary>
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ToolStripButton12.Click
        ListBox1.Visible = False
        ToolStripLabel5.Visible = False
        ToolStripButton12.Visible = False
        TreeView1.Visible = True
    End Sub

    ''' <summary>
    ''' Walks every project node (root, group, project levels) and deletes the CheckOpen.txt marker
    ''' in each project folder whose recorded owner equals the name in F7.Label17.
    ''' </summary>
    Private Sub ClearCheckOpen()
        On Error GoTo L0
        Dim N As Integer
        Dim F7 As Form7 = Application.OpenForms.Item("Form7")
        Dim ANode As TreeNode
        Dim BNode As TreeNode
        Dim SubNode As TreeNode
        Dim Zawartosc As String
        Dim Wlasciciel As String
        For Each ANode In TreeView2.Nodes
            For Each BNode In ANode.Nodes
                For Each SubNode In BNode.Nodes
                    If File.Exists(SubNode.Tag & "\CheckOpen.txt") = True Then
                        Zawartosc = File.ReadAllText(SubNode.Tag & "\CheckOpen.txt")
                        ' The owner is everything after the first "**": for "x**jan", N is 2 and
                        ' Mid(s, 4, 4) yields "jan", since Mid stops at the string's end. Without
                        ' "**", N is 0 and the owner read starts at the second character.
                        N = InStr(Zawartosc, "**")
                        Wlasciciel = Mid(Zawartosc, N + 2, Len(Zawartosc) - N)
                        If F7.Label17.Text = Wlasciciel Then
                            File.Delete(SubNode.Tag & "\CheckOpen.txt")
                        End If
                    End If
                Next
            Next
        Next
        Exit Sub
L0:
        ErrLog(Err.Description, "Form1.ClearCheckOpen")
    End Sub

    ''' <summary>
    ''' Appends one line of the form date..error..module..user to errLog.txt in the folder held in
    ''' F7.Label5, then shows the error in red on Komunikat. It is called from inside error handlers
    ''' and has no handler of its own, so a failure here is not trapped.
    ''' </summary>
    Sub ErrLog(ByVal er As String, ByVal modul As String)
        Dim F7 As Form7 = Application.OpenForms.Item("Form7")
        ' The True argument opens the file for appending and creates it if it is absent.
        With New StreamWriter(F7.Label5.Text + "\" + "errLog.txt", True)
            .WriteLine(CStr(Date.Today) + ".." + er + ".." + modul + ".." + F7.Label17.Text)
            .Close()
        End With
        Komunikat.BackColor = Color.IndianRed
        Timer1.Enabled = True
        ' Unlike the other status texts, this one is always Polish, whatever CheckBox12 says.
        Komunikat.Text = UCase("Wyjątek " + er + ".." + modul)
    End Sub

    Private Sub DalmetroVer11ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QdocVer11ToolStripMenuItem.Click

    End Sub

    Private Sub OpenPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenPath.Click
        If TreeView2.SelectedNode Is Nothing Then Exit Sub
        ' The folder path from Tag is passed to Explorer as its argument, quoted so that Mono
        ' keeps its backslashes.
        Process.Start("explorer.exe", """" & TreeView2.SelectedNode.Tag & """")
    End Sub

    ''' <summary>
    ''' Enables the four path and delete items when F7.CheckBox3 is checked. Otherwise it enables
    ''' them only if some row of F7.DataGridView2 has the name from F7.Label17 in column 0 and
    ''' "True" in column 7.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim F7 As Form7 = Application.OpenForms.Item("Form7")
        Dim N As Integer
        If F7.CheckBox3.Checked = True Then
            ShowPath.Enabled = True
            OpenPath.Enabled = True
            ProjectDelete.Enabled = True
            GroupDelete.Enabled = True
        Else
            ' Items start disabled so that the loop below can only switch them on; one matching
            ' row is enough.
            ShowPath.Enabled = False
            OpenPath.Enabled = False
            ProjectDelete.Enabled = False
            GroupDelete.Enabled = False
            For N = 0 To F7.DataGridView2.RowCount - 1
                If F7.Label17.Text = F7.DataGridView2.Rows(N).Cells(0).Value And F7.DataGridView2.Rows(N).Cells(7).Value = "True" Then
                    ShowPath.Enabled = True
                    OpenPath.Enabled = True
                    ProjectDelete.Enabled = True
                    GroupDelete.Enabled = True
                End If
            Next
        End If
    End Sub
End Class
