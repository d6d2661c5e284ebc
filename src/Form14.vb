' Lists attachment files for the record whose number is in Form6.TextBox1, stored in category
' folders under an Attachments root that is either the application's startup folder or a path
' taken from Form7.TextBox1, as chosen by Form7.CheckBox3. UpdateAttachmentList makes sure the
' folder tree exists, then fills DataGridView2 with files from the category selected in TreeView1
' whose name prefix matches the prefix of Label2.Text. LoadAllAttachemnts fills the same grid with
' files from six category folders, then paints red each name whose prefix is not found in Form3's
' first grid column. Both read other open forms by name and send any error to Main.ErrLog. Tab
' changes toggle Label2 and pass its text on.
Imports System.Windows.Forms.DataGridView
Imports System.IO

Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets these text columns be bound to event handlers with Handles clauses.
    ''' </summary>
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column29 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Sets the protected DoubleBuffered property through reflection, since it cannot be reached
    ''' from outside the control; the NonPublic and Instance flags are what let GetProperty find it.
    ''' </summary>
    Sub DoubleBuffereddDataGrid(ByVal dgv As Windows.Forms.DataGridView, ByVal setting As Boolean)
        Dim dgvType As Type = dgv.[GetType]()
        Dim pi As System.Reflection.PropertyInfo = dgvType.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        pi.SetValue(dgv, setting, Nothing)
    End Sub
    ''' <summary>
    ''' Same reflection step as for the grid, applied to a chart control.
    ''' </summary>
    Sub DoubleBuffereddChart(ByVal dgv As Windows.Forms.DataVisualization.Charting.Chart, ByVal setting As Boolean)
        Dim dgvType As Type = dgv.[GetType]()
        Dim pi As System.Reflection.PropertyInfo = dgvType.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        pi.SetValue(dgv, setting, Nothing)
    End Sub
    Sub DoubleBuffereddTreeView(ByVal dgv As Windows.Forms.TreeView, ByVal setting As Boolean)
        Dim dgvType As Type = dgv.[GetType]()
        Dim pi As System.Reflection.PropertyInfo = dgvType.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        pi.SetValue(dgv, setting, Nothing)
    End Sub
    ''' <summary>
    ''' Same reflection step as for the grid, applied to a tab control.
    ''' </summary>
    Sub DoubleBuffereddTabControl(ByVal tabb As Windows.Forms.TabControl, ByVal setting As Boolean)
        Dim dgvType As Type = tabb.[GetType]()
        Dim pi As System.Reflection.PropertyInfo = dgvType.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        pi.SetValue(tabb, setting, Nothing)
    End Sub

    ''' <summary>
    ''' Turns on double buffering for the three grids, the tab control and the tree view to reduce
    ''' flicker on redraw; any failure is logged rather than stopping the form from loading.
    ''' </summary>
    Private Sub Form14_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err

        DoubleBuffereddDataGrid(DataGridView1, True)
        DoubleBuffereddDataGrid(DataGridView2, True)
        DoubleBuffereddDataGrid(DataGridView3, True)
        DoubleBuffereddTabControl(TabControl1, True)
        DoubleBuffereddTreeView(TreeView1, True)

        Exit Sub
err:
        Main.ErrLog(Err.Description, "Form14_Load")
    End Sub

    ''' <summary>
    ''' Reacts to tab changes; Label2.Text is the value that the other tabs and the attachment lists
    ''' all key on.
    ''' </summary>
    Private Sub TabControl1_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        ' On the first tab, Label2 is disabled only while the all-attachments node is selected,
        ' under either its English or its Polish text.
        If e.TabPageIndex = 0 AndAlso TreeView1.SelectedNode IsNot Nothing Then
            If TreeView1.SelectedNode.Text = "All attachments" Or TreeView1.SelectedNode.Text = "Wszystkie załączniki" Then
                Label2.Enabled = False
            End If
        End If
        If e.TabPageIndex = 1 Then
            Label2.Enabled = True
            ' The second tab enables Label2 and hands its text to Main.LoadControls with an empty
            ' second argument.
            Main.LoadControls(Label2.Text, "")
        End If
        'Chart
        If e.TabPageIndex = 2 Then
            ' The chart tab resets the picker to today and passes today's date as a yyyy-MM-dd
            ' string, for example 2024-03-05, together with Label2.Text.
            DateTimePicker1.Value = Today
            ZaladujDane(Format(Date.Today, "yyyy-MM-dd"), Label2.Text)
            Chart1.Visible = True
            Label2.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds DataGridView2 for the category selected in TreeView1, creating any missing folders
    ''' first so that later saves into them have a target.
    ''' </summary>
    Sub UpdateAttachmentList()
        On Error GoTo err

        Dim Form6 As Form6
        ' Forms are looked up by name among open forms; if Form6 or Form7 is not open the
        ' reference is Nothing, and its first use jumps to the error handler.
        Form6 = Application.OpenForms().Item("Form6")

        Dim Form7 As Form7
        Form7 = Application.OpenForms().Item("Form7")

        ' Check for MSA number. If there is no number exit
        If Form6.TextBox1.Text = "" Then Exit Sub

        ' Cleared before the folder checks so that an early failure leaves an empty list rather
        ' than stale rows.
        DataGridView2.Rows.Clear()

#Region "check existing folders"
        ' CheckBox3 checked puts the root under the startup folder; unchecked uses the path in
        ' Form7.TextBox1. Parents are checked and created before children: Attachments, then the
        ' number folder, then the seven category folders.
        If Form7.CheckBox3.Checked = True Then
            If Not Directory.Exists(Application.StartupPath + "\Attachments") Then
                MkDir(Application.StartupPath + "\Attachments")
            End If
            If Not Directory.Exists(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text) Then
                MkDir(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text)
            End If
            If Not Directory.Exists(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\General") Then
                MkDir(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\General")
            End If
            If Not Directory.Exists(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\Instructions") Then
                MkDir(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\Instructions")
            End If
            If Not Directory.Exists(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\MSA reports") Then
                MkDir(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\MSA reports")
            End If
            If Not Directory.Exists(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\Qualification reports") Then
                MkDir(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\Qualification reports")
            End If
            If Not Directory.Exists(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\Quality Alerts") Then
                MkDir(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\Quality Alerts")
            End If
            If Not Directory.Exists(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\Annual Revalidation") Then
                MkDir(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\Annual Revalidation")
            End If
            If Not Directory.Exists(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\Calibration reports") Then
                MkDir(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\Calibration reports")
            End If
        Else
            If Not Directory.Exists(Form7.TextBox1.Text + "\Attachments") Then
                MkDir(Form7.TextBox1.Text + "\Attachments")
            End If
            If Not Directory.Exists(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text) Then
                MkDir(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text)
            End If
            If Not Directory.Exists(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\General") Then
                MkDir(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\General")
            End If
            If Not Directory.Exists(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\Instructions") Then
                MkDir(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\Instructions")
            End If
            If Not Directory.Exists(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\MSA reports") Then
                MkDir(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\MSA reports")
            End If
            If Not Directory.Exists(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\Qualification reports") Then
                MkDir(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\Qualification reports")
            End If
            If Not Directory.Exists(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\Quality Alerts") Then
                MkDir(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\Quality Alerts")
            End If
            If Not Directory.Exists(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\Annual Revalidation") Then
                MkDir(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\Annual Revalidation")
            End If
            If Not Directory.Exists(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\Calibration reports") Then
                MkDir(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\Calibration reports")
            End If
        End If
        
#End Region

        DataGridView2.Rows.Clear()
        ' TreeView1 must have a selected node here; with none, reading its text raises an error
        ' that goes to the log.
        ToolStripLabel1.Text = TreeView1.SelectedNode.Text

        Dim rem1 As String
        Dim rem2 As String

        ' CheckBox12 unchecked gives the Polish remove and open labels; checked gives the English
        ' ones.
        If Form7.CheckBox12.Checked = False Then
            rem1 = "Usuń"
            rem2 = "Otwórz"
        Else
            rem1 = "Remove"
            rem2 = "Open"
        End If

        Dim LW As Integer
        Dim txti As String
        Dim txt As String
        Dim txtf As String

        ' define category

        Select Case TreeView1.SelectedNode.Text
            Case "Instructions", "Instrukcje"
                txti = "Instructions"
            Case "MSA reports", "Raporty MSA"
                txti = "MSA reports"
            Case "Qualification reports", "Raporty kwalifikacji"
                txti = "Qualification reports"
            Case "Quality Alerts", "Alarmy Jakościowe"
                txti = "Quality Alerts"
            Case "Annual Revalidation", "Coroczne walidacje"
                txti = "Annual Revalidation"
            Case "Calibration reports", "Raporty kalibracji"
                txti = "Calibration reports"
        End Select

        ' The key is Label2.Text up to its first space, so the label must contain a space; without
        ' one LW is 0, Mid gets a length of -1 and the error handler runs.
        LW = InStr(Label2.Text, " ")
        txt = Mid(Label2.Text, 1, LW - 1)

        If Form7.CheckBox3.Checked = True Then
            ' load attachments from default directory 
            If Directory.Exists(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\" + txti) = True Then
                Dim di As New IO.DirectoryInfo(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\" + txti)
                Dim aryFi As IO.FileInfo() = di.GetFiles()
                Dim fi As IO.FileInfo

                For Each fi In aryFi

                    ' A file name with no space is all prefix.
                    LW = InStr(fi.Name, " ")
                    ' For example, a label of "123 Gauge" gives txt "123": file "123 report.pdf"
                    ' yields "123" and is listed, "1234 x.pdf" yields "1234" and is not, and
                    ' "123.pdf" has no space, so LW becomes 8, the whole name is the prefix and it
                    ' does not match.
                    If LW = 0 Then LW = Len(fi.Name) + 1
                    txtf = Mid(fi.Name, 1, LW - 1)

                    If txt = txtf Then
                        ' Cell order is blank, file name, open label, creation time, category
                        ' (left empty in this view), remove label and full path; the path in the
                        ' last cell is the only link from a row back to its file.
                        DataGridView2.Rows.Add("", fi.Name, rem2, fi.CreationTime, "", rem1, Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\" + txti + "\" + fi.Name)
                        ' Reselects the remove cell of the first row after every added row, so the
                        ' selection stays at the top of the list.
                        DataGridView2.Rows(0).Cells(5).Selected = True
                    End If
                Next
            End If
        Else
            ' load attahcments from custom directory 
            If Directory.Exists(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\" + txti) = True Then
                Dim di As New IO.DirectoryInfo(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\" + txti)
                Dim aryFi As IO.FileInfo() = di.GetFiles()
                Dim fi As IO.FileInfo

                For Each fi In aryFi

                    LW = InStr(fi.Name, " ")
                    If LW = 0 Then LW = Len(fi.Name) + 1
                    txtf = Mid(fi.Name, 1, LW - 1)

                    If txt = txtf Then
                        DataGridView2.Rows.Add("", fi.Name, rem2, fi.CreationTime, "", rem1, Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\" + txti + "\" + fi.Name)
                        DataGridView2.Rows(0).Cells(5).Selected = True
                    End If
                Next
            End If
        End If

        Exit Sub
err:
        Main.ErrLog(Err.Description, "UpdateAttachmentList")

    End Sub
    ''' <summary>
    ''' Shows every file from the six category folders regardless of prefix, then marks the ones
    ''' whose prefix has no matching row in Form3's grid. The General folder is not in the list and
    ''' no folders are created here, so a missing folder is skipped.
    ''' </summary>
    Sub LoadAllAttachemnts()
        On Error GoTo err

        Dim Form3 As Form3
        ' Form3 is needed as well here because its first grid column supplies the known prefixes.
        Form3 = Application.OpenForms().Item("Form3")
        Dim Form6 As Form6
        Form6 = Application.OpenForms().Item("Form6")

        Dim Form7 As Form7
        Form7 = Application.OpenForms().Item("Form7")

        Dim txts() As String = {"Instructions", "MSA reports", "Qualification reports", "Quality Alerts", "Annual Revalidation", "Calibration reports"}

        Dim rem1 As String
        Dim rem2 As String

        If Form7.CheckBox12.Checked = False Then
            rem1 = "Usuń"
            rem2 = "Otwórz"
        Else
            rem1 = "Remove"
            rem2 = "Open"
        End If

        DataGridView2.Rows.Clear()

        For Each cat As String In txts
            ' load attachments from default directory 
            If Form7.CheckBox3.Checked = True Then
                If Directory.Exists(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\" + cat) = True Then
                    Dim di As New IO.DirectoryInfo(Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\" + cat)
                    Dim aryFi As IO.FileInfo() = di.GetFiles()
                    Dim fi As IO.FileInfo

                    For Each fi In aryFi

                        ' Unlike the single-category view, the category name fills the fifth cell
                        ' so that rows from different folders can be told apart.
                        DataGridView2.Rows.Add("", fi.Name, rem2, fi.CreationTime, cat, rem1, Application.StartupPath + "\Attachments" + "\" + Form6.TextBox1.Text + "\" + cat + "\" + fi.Name)
                        DataGridView2.Rows(0).Cells(5).Selected = True
                    Next
                End If
            Else
                ' load attahcments from custom directory 
                If Directory.Exists(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\" + cat) = True Then
                    Dim di As New IO.DirectoryInfo(Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\" + cat)
                    Dim aryFi As IO.FileInfo() = di.GetFiles()
                    Dim fi As IO.FileInfo

                    For Each fi In aryFi

                        DataGridView2.Rows.Add("", fi.Name, rem2, fi.CreationTime, cat, rem1, Form7.TextBox1.Text + "\Attachments" + "\" + Form6.TextBox1.Text + "\" + cat + "\" + fi.Name)
                        DataGridView2.Rows(0).Cells(5).Selected = True
                    Next
                End If
            End If
        Next

        Dim LW As Integer
        Dim txti As String
        Dim txt As String

        Dim icol As Boolean

        ' Second pass over the rows already added: each name's prefix is searched for in
        ' Form3.DataGridView1 column 0.
        For i = 0 To DataGridView2.Rows.Count - 1
            icol = False
            ' As in the single-category view, a name without a space is all prefix.
            LW = InStr(DataGridView2.Rows(i).Cells(1).Value, " ")
            ' For example, "123 report.pdf" has a space at position 4, giving prefix "123", while
            ' "123.pdf" has none, giving LW 8 and the whole name "123.pdf" as the prefix.
            If LW = 0 Then LW = Len(DataGridView2.Rows(i).Cells(1).Value) + 1
            txti = Mid(DataGridView2.Rows(i).Cells(1).Value, 1, LW - 1)
            For ii = 0 To Form3.DataGridView1.Rows.Count - 1
                ' The scan does not stop at the first hit; icol only records whether any row
                ' matched.
                If txti = Form3.DataGridView1.Rows(ii).Cells(0).Value Then
                    icol = True
                End If
            Next
            If icol = False Then
                ' Only the name cell is colored; rows with a known prefix keep the default color.
                DataGridView2.Rows(i).Cells(1).Style.ForeColor = Color.Red
            End If
        Next

        Exit Sub
err:
        Main.ErrLog(Err.Description, "LoadAllAttachemnts")
    End Sub
End Class
