' Sets up and drives the main MDI window of a process-documentation program. Main_Load creates the
' child forms, docks them and shows them. It then prepares folders, reads the user/password file,
' resets the project, reads settings and fills the folder tree. Every other handler finds those
' children again by name through Application.OpenForms, so they only work after Main_Load has
' shown them. Form7.CheckBox12 picks the language of every message (unchecked Polish, checked
' English). Form6.Label31 holds the folder whose CheckOpen.txt marker is deleted on close and on
' new project.
Imports System.IO
Imports System.Data.OleDb
Imports System.Threading
Imports System.Windows
Imports System.Math
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for confirmation before the window closes; Cancel sets e.Cancel so the form stays open.
    ''' OK deletes the CheckOpen.txt marker, saves Form7 settings and calls ClearCheckOpen. Any
    ''' error jumps to err_, which does nothing, so closing goes on without those steps.
    ''' </summary>
    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo err_
        Dim k As String
        Dim f As New Form7
        Dim f6 As New Form6
        ' Takes the live child instances by form name; if either is not open the lookup yields
        ' Nothing, the next member access raises, and err_ swallows it.
        f = Application.OpenForms("Form7")
        f6 = Application.OpenForms("Form6")
        If Not f.CheckBox12.Checked Then
            k = MessageBox.Show("Czy chcesz opuścić program ? Jeżeli tak, to upewnij się, że wprowadzone zmiany w Projekcie zostały zapisane.", "Opuszczanie programu Dalmetro", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        Else
            k = MessageBox.Show("Do you really want to quit Dalmetro program? Please be sure that current Project has been saved", "Exit Dalmetro", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        End If
        ' k is a String holding the dialog result, and the comparison with vbCancel relies on
        ' loose conversion, since the Cancel button returns the same numeric value as vbCancel.
        If k = vbCancel Then
            e.Cancel = True
            Exit Sub
        Else
            ' The marker is removed before settings are saved, so a failure in SaveSettings still
            ' leaves the marker gone.
            If IO.File.Exists(f6.Label31.Text & "\CheckOpen.txt") Then
                Kill(f6.Label31.Text & "\CheckOpen.txt")
            End If
            f.SaveSettings()
            ClearCheckOpen()
        End If
        Exit Sub
err_:
    End Sub

    ''' <summary>
    ''' Builds the whole MDI layout while the window is minimized, then maximizes it at the end.
    ''' Each child is made an MDI child, sized 1x1 at 0,0, docked Fill and shown, so it exists in
    ''' Application.OpenForms for later lookups. Any error is logged, reported in the chosen
    ''' language, and End terminates the program.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        Dim k As String
        'docknięcie do MDI okna FORMow
        Dim Form2_ As New Form2
        Dim Form3_ As New Form3
        Dim Form4_ As New Form4
        Dim Form5_ As New Form5
        Dim Form6_ As New Form6
        Dim Form7_ As New Form7
        Dim Form10_ As New Form10
        Dim Form11_ As New Form11
        Dim Form13_ As New Form13

        Dim DyskLokalnyNode As TreeNode = TreeView2.Nodes.Add("Dysk Lokalny")

        ' Double buffering with user painting reduces flicker while many children are docked and
        ' redrawn.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        Me.UpdateStyles()
        Me.WindowState = FormWindowState.Minimized
        Form3_.MdiParent = Me
        Form3_.Left = 0
        Form3_.Top = 0
        Form3_.Width = 1
        Form3_.Height = 1
        ' Adds blank rows to DataGridView2; their count drives how many column sets DataGridView1
        ' receives below.
        For i As Int32 = 1 To 20
            Form3_.DataGridView2.Rows.Add("")
        Next

        ' Adds one column set to DataGridView1 for each DataGridView2 row, named header text plus
        ' row index. With headers "X" and "Y" the order is X0, Y0, X1, Y1, and so on.
        For i As Integer = 0 To Form3_.DataGridView2.Rows.Count - 1
            For j As Integer = 0 To Form3_.DataGridView2.Columns.Count - 1
                k = Form3_.DataGridView2.Columns(j).HeaderText
                Form3_.DataGridView1.Columns.Add(k & i, k & i)
            Next
        Next

        ' Only the first three generated columns stay visible; with headers "X" and "Y" these are
        ' X0, Y0 and X1.
        For i As Integer = 3 To Form3_.DataGridView1.Columns.Count - 1
            Form3_.DataGridView1.Columns(i).Visible = False
        Next
        Form3_.DataGridView2.ClearSelection()
        Form3_.Dock = DockStyle.Fill
        Form3_.Visible = False
        Form3_.Show()
        Form4_.MdiParent = Me
        Form4_.Left = 0
        Form4_.Top = 0
        Form4_.Width = 1
        Form4_.Height = 1
        Form4_.Dock = DockStyle.Fill
        Form4_.Visible = False
        Form4_.Show()
        Form5_.MdiParent = Me
        Form5_.Left = 0
        Form5_.Top = 0
        Form5_.Width = 1
        Form5_.Height = 1
        Form5_.Dock = DockStyle.Fill
        Form5_.Visible = False
        Form5_.Show()
        Form6_.MdiParent = Me
        Form6_.Left = 0
        Form6_.Top = 0
        Form6_.Width = 1
        Form6_.Height = 1
        Form6_.Dock = DockStyle.Fill
        Form6_.Show()
        Form7_.MdiParent = Me
        Form7_.Left = 0
        Form7_.Top = 0
        Form7_.Top = 0
        Form7_.Width = 1
        Form7_.Height = 1
        Form7_.Dock = DockStyle.Fill
        Form7_.Show()
        Form10_.MdiParent = Me
        Form10_.FormBorderStyle = FormBorderStyle.None
        Form10_.Left = 0
        Form10_.Top = 0
        Form10_.Top = 0
        Form10_.Width = 1
        Form10_.Height = 1
        Form10_.Dock = DockStyle.Fill
        Form10_.Show()

        Form11_.MdiParent = Me
        Form11_.Left = 0
        Form11_.Top = 0
        Form11_.Top = 0
        Form11_.Width = 1
        Form11_.Height = 1
        Form11_.Dock = DockStyle.Fill

        Form11_.Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Form11_.Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Blue
        Form11_.Show()

        Form13_.MdiParent = Me
        Form13_.Left = 0
        Form13_.Top = 0
        Form13_.Top = 0
        Form13_.Width = 1
        Form13_.Height = 1
        Form13_.Dock = DockStyle.Fill
        Form13_.Show()

        ' Form14 is used through its default instance, not a local New instance like the other
        ' children.
        Form14.MdiParent = Me
        Form14.Dock = DockStyle.Fill
        Form14.Show()

        Form2_.MdiParent = Me
        Form2_.Left = 0
        Form2_.Top = 0
        Form2_.Width = 1
        Form2_.Height = 1
        ' Prefills Form2's first box with the Windows login name in upper case.
        Form2_.TextBox1.Text = UCase(SystemInformation.UserName.ToString())
        Form2_.Dock = DockStyle.Fill
        Form2_.Show()

        ' MkDir creates a single level, so the parent folder is checked and created before its
        ' subfolder.
        If Not System.IO.Directory.Exists("c:\ProgramData") Then
            MkDir("c:\ProgramData")
        End If
        If Not System.IO.Directory.Exists("c:\ProgramData\Velsatro") Then
            MkDir("c:\ProgramData\Velsatro")
        End If
        ' Folders under the application directory; Docs is the local root scanned by AddAllFolders
        ' and used as the local save path.
        If Not System.IO.Directory.Exists(Application.StartupPath & "\Settings") Then
            MkDir(Application.StartupPath & "\Settings")
        End If
        If Not System.IO.Directory.Exists(Application.StartupPath & "\Images") Then
            MkDir(Application.StartupPath & "\Images")
        End If
        If Not System.IO.Directory.Exists(Application.StartupPath & "\Docs") Then
            MkDir(Application.StartupPath & "\Docs")
        End If
        If Not System.IO.Directory.Exists(Application.StartupPath & "\Temp") Then
            MkDir(Application.StartupPath & "\Temp")
        End If



        ' Element history is loaded into Form7's grid only when the file exists; otherwise the
        ' grid keeps its design-time contents.
        If System.IO.File.Exists(Application.StartupPath & "\Settings\Elements.txt") Then
            Load_Historia_new(Form7_.DataGridView1, Application.StartupPath & "\Settings\Elements.txt")
        End If
        ' Settings\data holds "USER|encoded password". On first run it is written with the current
        ' login and the encoded "test" value, and both password boxes are prefilled with "test".
        If Not System.IO.File.Exists(Application.StartupPath & "\Settings\data") Then
            System.IO.File.WriteAllText(Application.StartupPath & "\Settings\data", UCase(SystemInformation.UserName) & "|" & Encode("test"))
            Form7_.TextBox11.Text = "test"
            Form2_.TextBox2.Text = "test"
            Form7_.Label17.Text = UCase(SystemInformation.UserName)
        Else
            Dim f2 As String = System.IO.File.ReadAllText(Application.StartupPath & "\Settings\data")
            ' f(0) is the user name and f(1) the encoded password; a file without "|" makes f(1)
            ' raise, which lands in err_ and ends the program.
            Dim f() As String = f2.Split("|")

            Form7_.TextBox11.Text = Decode(f(1))
            Form7_.Label17.Text = f(0)
            ' Form2's password box is prefilled only while the stored password is still "test".
            If Form7_.TextBox11.Text = "test" Then
                Form2_.TextBox2.Text = "test"
            End If
        End If
        ' NowyProjekt runs before the language flag is set and settings are read, so its labels
        ' follow whatever CheckBox12 holds at that moment.
        NowyProjekt()
        ' English until the settings read below choose otherwise.
        Form7_.CheckBox12.Checked = True
        Form7_.ReadSettings()

        TreeView1.SelectedNode = TreeView1.Nodes(0)
        ' CheckBox3 checked means local mode, and the tree under "Dysk Lokalny" is filled from
        ' Docs. Otherwise the server path in Form7.TextBox1 is used if it exists; if not, it is
        ' cleared and the local view is chosen.
        If Form7_.CheckBox3.Checked Then
            AddAllFolders(DyskLokalnyNode, Application.StartupPath & "\Docs")

        Else
            If Directory.Exists(Form7_.TextBox1.Text) Then
                ZmianaOknaSerwer()
            Else
                Form7_.TextBox1.Text = ""
                ZmianaOknaDyskLokalny()
            End If

        End If
        TreeView2.ExpandAll()
        ' Lets pending paint and layout messages run before the window is maximized.
        Application.DoEvents()
        Me.WindowState = FormWindowState.Maximized
        Form2_.BringToFront()
        Form2_.TextBox2.Focus()
        Me.MaximizeBox = True
        Me.MaximizeBox = False
        Exit Sub
' Startup errors are fatal: after logging and the message, End stops the whole application.
err_:
        ErrLog(Err.Description, "Form1.load")
        If Not Form7_.CheckBox12.Checked Then
            MsgBox("Program napotkał nieoczekiwany błąd zapisany w pliku ErrLog.txt w katalogu aplikacji. Skontaktuj się z producentem programu Dalmetro.", vbInformation + vbOKOnly, "Komunikat programu Dalmetro")
        Else
            MsgBox("Program has been generated exception, see ErrLog.txt file. Please contact: kontakt@producent.example", vbInformation + vbOKOnly, "Komunikat programu Dalmetro")
        End If
        End

    End Sub
    ''' <summary>
    ''' Shows one MDI child by bringing the child whose Name matches nForm to the front and sending
    ''' all others back. DockS 1 docks it Fill and any other value undocks it. Matching is by Name,
    ''' so a new instance of the same form class works as the key.
    ''' </summary>
    Public Sub ShowFormNew(ByVal nForm As Form, ByVal DockS As Integer)
        For Each frm As Form In Me.MdiChildren
            If frm.Name = nForm.Name Then
                If DockS = 1 Then
                    frm.Dock = DockStyle.Fill
                Else
                    frm.Dock = DockStyle.None
                End If
                ' Layout is suspended around BringToFront so the docked form is laid out once.
                frm.SuspendLayout()
                frm.BringToFront()
                frm.ResumeLayout()
            Else
                frm.SendToBack()
            End If

        Next frm
    End Sub


    ''' <summary>
    ''' Sends every MDI child to the back; the forms stay visible and open, only their z-order
    ''' changes.
    ''' </summary>
    Public Sub HideFormNew()
        For Each frm As Form In Me.MdiChildren
            frm.SuspendLayout()
            frm.SendToBack()
            frm.ResumeLayout()
        Next frm
    End Sub

    ''' <summary>
    ''' Starts a project save. It refuses when Form3's process grid has no rows, or when server mode
    ''' (CheckBox4) is on and an "approved" marker exists for the current project. Otherwise it
    ''' opens Form9 prefilled with the target folder and project fields. Errors are only logged.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        On Error GoTo err_

        Dim f2 As New Form2
        Dim f3 As New Form3
        Dim f6 As New Form6
        Dim f7 As New Form7
        Form8.Hide()

        f2 = Application.OpenForms("Form2")
        f3 = Application.OpenForms("Form3")
        f6 = Application.OpenForms("Form6")
        f7 = Application.OpenForms("Form7")
        If f3.DataGridView1.Rows.Count = 0 Then
            ' Failures are reported in the Komunikat status label with a red background, and
            ' Timer1 is enabled with it.
            Komunikat.BackColor = Color.IndianRed
            Timer1.Enabled = True
            If Not f7.CheckBox12.Checked Then
                Komunikat.Text = UCase("Diagram procesu nie zawiera żadnej operacji, nie możesz zapisać pustego Projektu")
            Else
                Komunikat.Text = UCase("A Process Flow Diagram has not got any operation, you can not save empty Project")
            End If

            Exit Sub
        End If

        ' Path example: server path "D:\Srv", f6.TextBox1 "P1" and f6.TextBox2 "02" check
        ' D:\Srv\Docs\P1\02\approved.
        If f7.CheckBox4.Checked And IO.File.Exists(f7.TextBox1.Text & "\Docs\" & f6.TextBox1.Text & "\" & f6.TextBox2.Text & "\approved") Then
            Komunikat.BackColor = Color.IndianRed
            Timer1.Enabled = True
            If Not f7.CheckBox12.Checked Then
                Komunikat.Text = UCase("Nie można zapisywać zmian w Projekcie, który został wcześniej zatwierdzony przez Zespół")
            Else
                Komunikat.Text = UCase("Saving Project which was approved by the team is not allowed")
            End If

            Exit Sub
        End If


        Form9.TopMost = True
        Form9.Show()
        LicznikTimer = 999
        Form9.TextBox1.Text = ""
        Form9.BringToFront()
        ' Local mode builds the Docs path from Form7.Label5, which ToolStripButton2 sets to the
        ' startup path, and shows image 1. Server mode uses Form7.TextBox1 and image 0.
        If f7.CheckBox3.Checked Then
            Form9.Label5.Text = f7.Label5.Text & "\Docs\"
            Form9.PictureBox2.Image = Form9.ImageList1.Images(1)
        Else
            Form9.Label5.Text = f7.TextBox1.Text & "\Docs\"
            Form9.PictureBox2.Image = Form9.ImageList1.Images(0)
        End If

        ' With an empty f6.TextBox1 only CheckBox3 is checked, the first two checkboxes are
        ' disabled and the combo starts at "01".
        If f6.TextBox1.Text = "" Then
            Form9.CheckBox1.Enabled = False
            Form9.CheckBox2.Enabled = False
            Form9.CheckBox3.Checked = True
            Form9.CheckBox2.Checked = False
            Form9.CheckBox1.Checked = False
            Form9.ComboBox1.Text = "01"

        Else
            Form9.CheckBox1.Enabled = True
            Form9.CheckBox2.Enabled = True
            Form9.CheckBox3.Checked = False
            Form9.CheckBox2.Checked = False
            Form9.CheckBox1.Checked = True
            ' Otherwise the combo gets the item after the one equal to f6.TextBox2; with items
            ' "01", "02", "03" and "02" in the box, it shows "03".
            For i As Int16 = 0 To Form9.ComboBox1.Items.Count - 1
                If f6.TextBox2.Text = Form9.ComboBox1.Items(i) Then
                    Form9.ComboBox1.Text = Form9.ComboBox1.Items(i + 1)
                End If
            Next
        End If
        Form9.Label1.Text = f6.TextBox1.Text
        Form9.Label2.Text = f6.TextBox2.Text
        ' Label1 and Label3 both receive f6.TextBox1.
        Form9.Label3.Text = f6.TextBox1.Text

        Exit Sub
err_:
        ErrLog(Err.Description, "Form1.ToolStripButton1_Click")
    End Sub

    ''' <summary>
    ''' Opens the settings child Form7. Minimizing, then bringing to front and maximizing forces it
    ''' over the other children. Label5 is reset to the startup path and the project tree root is
    ''' selected.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim f7 As Form7
        Form8.Hide()
        Form9.Hide()
        LicznikTimer = 999
        f7 = Application.OpenForms("Form7")
        f7.WindowState = FormWindowState.Minimized
        f7.BringToFront()
        f7.WindowState = FormWindowState.Maximized
        f7.Label5.Text = Application.StartupPath
        TreeView1.SelectedNode = TreeView1.Nodes(0)
    End Sub

    ''' <summary>
    ''' Starts a new project after a language-specific confirmation. It deletes the CheckOpen.txt
    ''' marker and clears Label31, so the close handler finds no marker path later. Errors are only
    ''' logged.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click

        On Error GoTo err_
        Dim k

        Dim f6 As New Form6
        Dim f7 As New Form7
        Form8.Hide()
        Form9.Hide()

        LicznikTimer = 999
        f6 = Application.OpenForms("Form6")
        f7 = Application.OpenForms("Form7")
        If Not f7.CheckBox12.Checked Then
            k = MessageBox.Show("Czy chcesz utworzyć nowy Projekt ?", "TWORZENIE NOWEGO PROJEKTU", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        Else
            k = MessageBox.Show("Would you like to create new Project ?", "New Project Creating", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        End If

        If k = vbCancel Then
            Exit Sub
        End If
        TreeView2.SelectedNode = TreeView2.Nodes(0)
        If IO.File.Exists(f6.Label31.Text & "\CheckOpen.txt") Then
            Kill(f6.Label31.Text & "\CheckOpen.txt")
        End If
        f6.Label31.Text = ""
        NowyProjekt()
        Exit Sub
err_:
        ErrLog(Err.Description, "Form1.ToolStripButton7_Click")
    End Sub

    ''' <summary>
    ''' Resets the open project. TreeView1 is rebuilt with a root and seven child nodes, and the
    ''' grids, labels and project fields of Forms 3 to 6 and Form10 are cleared. Node text and keys
    ''' depend on the language flag, while the Tag values stay the same, so code that tells nodes
    ''' apart should use Tag.
    ''' </summary>
    Public Sub NowyProjekt()
        On Error GoTo err_
        Dim f3 As New Form3
        Dim f4 As New Form4
        Dim f5 As New Form5
        Dim f6 As New Form6
        Dim f7 As New Form7
        Dim Prg10 As New Form10
        f3 = Application.OpenForms("Form3")
        f4 = Application.OpenForms("Form4")
        f5 = Application.OpenForms("Form5")
        f6 = Application.OpenForms("Form6")
        f7 = Application.OpenForms("Form7")
        Prg10 = Application.OpenForms("Form10")


        Dim NazwaNag As String
        Dim NazwaDPP As String
        Dim NazwaHZDPP As String
        Dim NazwaPFMEA As String
        Dim NazwaHZPFMEA As String
        Dim NazwaCP As String
        Dim NazwaHZCP As String
        Dim NazwaProjektu As String


        If f7.CheckBox12.Checked Then
            NazwaNag = "Primary Information"
            NazwaDPP = "Process Flow Diagram"
            NazwaHZDPP = "FC History of Change"
            NazwaPFMEA = "Process FMEA"
            NazwaHZPFMEA = "FMEA History of Change"
            NazwaCP = "Control Plan"
            NazwaHZCP = "CP History of Change"
            NazwaProjektu = "New Project"
        Else
            NazwaNag = "Informacje Podstawowe"
            NazwaDPP = "Diagram Przebiegu Procesu"
            NazwaHZDPP = "Historia Zmian Diagramu Procesu"
            NazwaPFMEA = "Proces FMEA"
            NazwaHZPFMEA = "Historia Zmian PFMEA"
            NazwaCP = "Plan Kontroli"
            NazwaHZCP = "Historia Zmian Planu Kontroli"
            NazwaProjektu = "Nowy Projekt"
        End If

        TreeView1.Nodes.Clear()
        ' Nodes.Add(key, text, image) uses the display text as key, so a key lookup only matches
        ' in the language that built the tree.
        TreeView1.Nodes.Add(NazwaProjektu, NazwaProjektu, 0).Tag = "Root"
        TreeView1.Nodes(0).Nodes.Add(NazwaNag, NazwaNag, 14).Tag = "Nag"
        TreeView1.Nodes(0).Nodes.Add(NazwaDPP, NazwaDPP, 13).Tag = "DPP"
        TreeView1.Nodes(0).Nodes.Add(NazwaHZDPP, NazwaHZDPP, 3).Tag = "HZDPP"
        TreeView1.Nodes(0).Nodes.Add(NazwaPFMEA, NazwaPFMEA, 4).Tag = "PFMEA"
        TreeView1.Nodes(0).Nodes.Add(NazwaHZPFMEA, NazwaHZPFMEA, 3).Tag = "HZPFMEA"
        TreeView1.Nodes(0).Nodes.Add(NazwaCP, NazwaCP, 2).Tag = "CP"
        TreeView1.Nodes(0).Nodes.Add(NazwaHZCP, NazwaHZCP, 3).Tag = "HZCP"
        TreeView1.CollapseAll()

        f4.DatagridView1.Rows.Clear()
        f5.DataGridView1.Rows.Clear()
        f3.DataGridView1.Rows.Clear()
        Prg10.DataGridView1.Rows.Clear()
        Prg10.DataGridView2.Rows.Clear()
        Prg10.DataGridView3.Rows.Clear()
        Prg10.Label4.Text = ""
        Prg10.Label11.Text = ""
        ' Czysc runs after the row clears; its effect is defined in Form3 and Form6.
        f3.Czysc()
        If Not f7.CheckBox12.Checked Then
            f3.Label1.Text = ""
            f4.Label1.Text = "[ FMEA Procesu ]"
            f5.Label1.Text = "[ Plan Kontroli ]"
        Else
            f3.Label1.Text = ""
            f4.Label1.Text = "[ Process FMEA ]"
            f5.Label1.Text = "[ Process Control Plan ]"
        End If
        f6.Czysc()
        f6.TextBox1.Text = ""
        f6.TextBox2.Text = ""

        ToolStripLabel4.Text = ""
        ToolStripLabel7.Text = ""
        f6.Label32.Text = ""
        f6.Label33.Text = ""
        f6.Label34.Text = ""
        f6.Label35.Text = ""
        f6.Label36.Text = ""
        f6.Label37.Text = ""
        f6.Label38.Text = ""
        f6.Label39.Text = ""
        f6.TextBox6.Text = ""
        ' TextBox7 starts disabled and greyed for a new project.
        f3.TextBox7.Enabled = False
        f3.TextBox7.BackColor = Color.Silver

        Exit Sub
err_:
        ErrLog(Err.Description, "Form1.NowyProjekt")
    End Sub
    ''' <summary>
    ''' Recursively adds a child node for each subfolder of FolderPath and stores the full path in
    ''' Tag. Children of a level-1 node get image 21 and all others image 16. An "approve" file
    ''' switches the image to 20 and an "approved" file to 19; the latter is checked last, so it
    ''' wins when both exist. Example from the level-0 root: Docs\P1 gets 16, and Docs\P1\02 gets 21
    ''' or 19 if approved.
    ''' </summary>
    Public Sub AddAllFolders(ByVal TNode As TreeNode, ByVal FolderPath As String)
        Dim ImageIndex As Integer
        If TNode.Level = 1 Then
            ImageIndex = 21
        Else
            ImageIndex = 16
        End If
        Try
            For Each Folder As String In IO.Directory.GetDirectories(FolderPath)
                Dim NewNode As TreeNode = TNode.Nodes.Add(IO.Path.GetFileName(Folder), IO.Path.GetFileName(Folder), ImageIndex)
                NewNode.Tag = Folder
                If IO.File.Exists(NewNode.Tag & "\approve") Then
                    NewNode.ImageIndex = 20
                End If
                If IO.File.Exists(NewNode.Tag & "\approved") Then
                    NewNode.ImageIndex = 19
                End If
                ' NewNode.Level is always TNode.Level + 1, so this recomputation keeps the same
                ' image for the remaining siblings.
                If NewNode.Level = 2 Then
                    ImageIndex = 21
                Else
                    ImageIndex = 16
                End If
                AddAllFolders(NewNode, Folder)
            Next
        Catch ex As Exception
            Komunikat.Text = ex.Message
        End Try
    End Sub
End Class
