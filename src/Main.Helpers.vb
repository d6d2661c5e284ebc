Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every document form added to the MDI area has its size watched.
    ''' </summary>
    Private Sub Main_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        If TypeOf e.Control Is MdiClient Then
            AddHandler e.Control.ControlAdded, Sub(s, d) AddHandler d.Control.Resize, AddressOf DokowanieOkna
        End If
    End Sub

    ''' <summary>
    ''' Under Mono a maximized MDI child is given the bounds of a four-pixel border around the MDI
    ''' area whatever its border style, while Dock = Fill pulls it back inside, and the two reset
    ''' each other's bounds for many seconds. A maximized form therefore gives up docking until it
    ''' is shown in another state.
    ''' </summary>
    Private Sub DokowanieOkna(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Okno As Form = sender
        If Okno.WindowState = FormWindowState.Maximized Then
            Okno.Dock = DockStyle.None
        Else
            Okno.Dock = DockStyle.Fill
        End If
    End Sub

    ''' <summary>
    ''' The Polish or the English text, as Form7.CheckBox12 chooses (unchecked: Polish).
    ''' </summary>
    Public Function Tekst(ByVal PL As String, ByVal EN As String) As String
        Dim f7 As Form7 = Application.OpenForms("Form7")
        If f7.CheckBox12.Checked = False Then Return PL
        Return EN
    End Function

    ''' <summary>
    ''' Status message: Kolor Green for success, IndianRed for a refusal.
    ''' </summary>
    Public Sub Powiadom(ByVal Kolor As Color, ByVal PL As String, ByVal EN As String)
        Komunikat.BackColor = Kolor
        Timer1.Enabled = True
        Komunikat.Text = UCase(Tekst(PL, EN))
    End Sub

    ''' <summary>
    ''' Asks OK/Cancel; True unless the user cancels.
    ''' </summary>
    Public Function Potwierdz(ByVal PL As String, ByVal TytulPL As String, ByVal EN As String, ByVal TytulEN As String) As Boolean
        Return MessageBox.Show(Tekst(PL, EN), Tekst(TytulPL, TytulEN), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> DialogResult.Cancel
    End Function

    ''' <summary>
    ''' The folder of the projects' documents, pictures and attachments: Form7.Label5 on the local
    ''' disk, Form7.TextBox1 on the shared folder.
    ''' </summary>
    Public Function Korzen() As String
        Dim f7 As Form7 = Application.OpenForms("Form7")
        If f7.CheckBox3.Checked = True Then Return f7.Label5.Text
        Return f7.TextBox1.Text
    End Function

    ''' <summary>
    ''' Shows in ListBox1, in place of the project tree, the entries Form7 keeps under the key, with
    ''' the caption that ListBox1_DoubleClick reads back to fill the field or cell.
    ''' </summary>
    Public Sub PokazListe(ByVal Podpis As String, ByVal Klucz As String)
        Dim f7 As Form7 = Application.OpenForms("Form7")
        ToolStripLabel5.Text = Podpis
        ListBox1.Items.Clear()
        ListBox1.Visible = True
        ToolStripButton12.Visible = True
        ToolStripLabel5.Visible = True
        TreeView1.Visible = False
        For Each Wiersz As DataGridViewRow In f7.DataGridView1.Rows
            If Wiersz.Cells(0).Value = Klucz Then ListBox1.Items.Add(Wiersz.Cells(1).Value)
        Next
    End Sub
End Class
