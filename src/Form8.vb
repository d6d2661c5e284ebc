Partial Public Class Form8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts the new operation before the one selected in the diagram (row, tree node, FMEA and
    ''' control-plan rows in order) and selects it. An empty or used number is refused and the
    ''' dialog stays open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        Dim f3 As Form3 = Application.OpenForms("Form3")
        Dim w As Integer = f3.WybranyWiersz()
        If w = -1 Then Exit Sub
        If Not f3.NumerWolny(TextBox1.Text, -1) Then Exit Sub

        f3.Czysc()
        f3.TextBox1.Text = TextBox1.Text
        f3.TextBox2.Text = TextBox2.Text
        f3.ComboBox1.Text = ComboBox1.Text
        f3.DodajOperacje(w)
        Main.TreeView1.SelectedNode = Main.TreeView1.Nodes(0).Nodes(1).Nodes(w)
        Hide()
        Main.Powiadom(Color.Green, "Operacja została wstawiona do Diagramu Procesu", "The operation has been inserted into the Process Flow Diagram")
        Exit Sub
err_:
        Main.ErrLog(Err.Description, "Form8.Button1.Click")
    End Sub

    Private Sub ButtonTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTest.Click
        Hide()
    End Sub

End Class
