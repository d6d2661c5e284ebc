Partial Public Class Form11
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A double-click on a report row shows that row in the FMEA: the FMEA node of the project tree
    ''' is selected (Main.TreeView1_AfterSelect brings Form4 to the front), then the Form4 row kept in
    ''' the report row's Tag is selected and scrolled to.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        On Error GoTo err_
        If e.RowIndex < 0 Then Exit Sub
        Dim f4 As Form4 = Application.OpenForms("Form4")
        Dim Wiersz As Integer = DataGridView1.Rows(e.RowIndex).Tag
        Main.TreeView1.SelectedNode = Main.TreeView1.Nodes(0).Nodes(3)
        f4.DatagridView1.ClearSelection()
        f4.DatagridView1.Rows(Wiersz).Selected = True
        f4.DatagridView1.FirstDisplayedScrollingRowIndex = Wiersz
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form11.DataGridView1_CellDoubleClick")
    End Sub

End Class
