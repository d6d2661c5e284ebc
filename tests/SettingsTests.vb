Imports System.IO
Imports System.Reflection
Imports WindowsApplication1

''' <summary>Settings (Form7): general and list tabs, storage, password, activation.</summary>
<Collection("Program")>
Public Class SettingsTests
    Private ReadOnly app As ProgramFixture

    Public Sub New(ByVal app As ProgramFixture)
        Me.app = app
    End Sub

    Private ReadOnly Property Ustawienia As String
        Get
            Return Path.Combine(ProgramFixture.Root, "Settings")
        End Get
    End Property

    ''' <summary>Form7 with the tab chosen, as the user opens it.</summary>
    Private Function Karta(ByVal indeks As Integer) As Form7
        Return app.Ui(Function()
                          Dim f7 As Form7 = Application.OpenForms("Form7")
                          f7.TabControl1.SelectedIndex = indeks
                          Return f7
                      End Function)
    End Function

    ''' <summary>A mouse click on a control (check boxes have no PerformClick); on the UI thread.</summary>
    Private Shared Sub Kliknij(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>True when the field refuses the typed character; on the UI thread.</summary>
    Private Shared Function Odrzuca(ByVal t As TextBox, ByVal znak As Char) As Boolean
        Dim e As New KeyPressEventArgs(znak)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {e})
        Return e.Handled
    End Function

    ''' <summary>Values read on the UI thread from the document forms, joined by ",".</summary>
    Private Function Odczyt(ByVal f As Func(Of Form3, Form4, Form5, Form14, Object())) As String
        Return app.Ui(Function() String.Join(",", f(Application.OpenForms("Form3"), Application.OpenForms("Form4"), Application.OpenForms("Form5"),
                                                     WindowsApplication1.My.MyProject.Forms.Form14)))
    End Function

    ''' <summary>The general settings as the program starts with them.</summary>
    Private Sub Domyslne()
        Dim f7 As Form7 = Karta(0)
        app.Ui(Sub()
                   f7.TextBox2.Text = "80" : f7.TextBox3.Text = "100" : f7.TextBox14.Text = "10" : f7.TextBox22.Text = "30"
                   For Each t As TextBox In {f7.TextBox15, f7.TextBox16, f7.TextBox20, f7.TextBox23, f7.TextBox24}
                       t.Text = ""
                   Next
                   For Each c As CheckBox In {f7.CheckBox1, f7.CheckBox2, f7.CheckBox10, f7.CheckBox11, f7.CheckBox16, f7.CheckBox17, f7.CheckBox18, f7.CheckBox19}
                       c.Checked = False
                   Next
                   For Each c As CheckBox In {f7.CheckBox13, f7.CheckBox14, f7.CheckBox15}
                       c.Checked = True
                   Next
                   f7.RadioButton2.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub RowHeightAndAutoFitApplyToFmeaAndControlPlan()
        app.NewProject()
        app.AddOperation("10", "Cutting")
        Dim f7 As Form7 = Karta(0)
        Try
            Dim wiersze = app.Ui(Function()
                                     Dim f4 As Form4 = Application.OpenForms("Form4")
                                     Dim f5 As Form5 = Application.OpenForms("Form5")
                                     f7.TextBox2.Text = "40"
                                     f7.Button4.PerformClick()
                                     Dim r As String() = {f4.DatagridView1, f5.DataGridView1}.Select(Function(g) g.Rows.Count & " " & g.Rows.Cast(Of DataGridViewRow).All(Function(w) w.Height = 40)).ToArray()
                                     f7.CheckBox1.Checked = True
                                     Return r.Select(Function(x, i) x & " " & {f4.DatagridView1, f5.DataGridView1}(i).AutoSizeRowsMode.ToString()).ToArray()
                                 End Function)
            Assert.DoesNotContain("0 True AllCells", wiersze)
            Assert.All(wiersze, Sub(w) Assert.EndsWith(" True AllCells", w))
        Finally
            Domyslne()
        End Try
    End Sub

    <Fact>
    Public Sub ColumnSettingsHideShowAndNameTheDocumentColumns()
        Dim f7 As Form7 = Karta(0)
        Dim kolumny As Func(Of String) =
            Function() Odczyt(Function(f3, f4, f5, f14) {f4.DatagridView1.Columns(2).Width = f4.DatagridView1.Columns(2).MinimumWidth, f4.DatagridView1.Columns(5).Visible,
                                                          f5.DataGridView1.Columns(12).Visible, f14.DataGridView1.Columns(12).Visible, f4.DatagridView1.Columns(21).Visible,
                                                          f4.DatagridView1.Columns(21).HeaderText, f5.DataGridView1.Columns(14).Visible, f14.DataGridView1.Columns(14).Visible,
                                                          f5.DataGridView1.Columns(14).HeaderText, f14.DataGridView1.Columns(14).HeaderText})
        Try
            app.Ui(Sub()
                       For Each c As CheckBox In {f7.CheckBox2, f7.CheckBox16, f7.CheckBox17, f7.CheckBox18, f7.CheckBox19}
                           c.Checked = True
                       Next
                       f7.TextBox23.Text = "Cost"
                       f7.TextBox24.Text = "Gauge"
                   End Sub)
            Assert.Equal("True,True,True,True,True,Cost,True,True,Gauge,Gauge", kolumny())
            app.Ui(Sub()
                       For Each c As CheckBox In {f7.CheckBox2, f7.CheckBox16, f7.CheckBox17, f7.CheckBox18, f7.CheckBox19}
                           c.Checked = False
                       Next
                   End Sub)
            Assert.Equal("False,False,False,False,False,Cost,False,False,Gauge,Gauge", kolumny())
            Assert.Equal(100, app.Ui(Function() CType(Application.OpenForms("Form4"), Form4).DatagridView1.Columns(2).Width))
        Finally
            Domyslne()
        End Try
    End Sub

    <Fact>
    Public Sub RpnThresholdRecoloursTheFmea()
        app.NewProject()
        app.AddOperation("10", "Cutting")
        Dim f7 As Form7 = Karta(0)
        Dim kolory As Func(Of String, String) =
            Function(prog) app.Ui(Function()
                                      Dim g As DataGridView = CType(Application.OpenForms("Form4"), Form4).DatagridView1
                                      g.Item(13, 0).Value = "150"
                                      g.Item(20, 0).Value = "60"
                                      f7.TextBox3.Text = prog
                                      f7.Button5.PerformClick()
                                      Return g.Item(13, 0).Style.BackColor.Name & "," & g.Item(13, 0).Style.ForeColor.Name & "," & g.Item(20, 0).Style.BackColor.Name
                                  End Function)
        Try
            Assert.Equal("Red,White,White", kolory("150"))
            Assert.Equal("White,Black,White", kolory("200"))
        Finally
            Domyslne()
        End Try
    End Sub

    <Fact>
    Public Sub DefectivenessFieldsAndFpyOrPpmFollowTheSettings()
        Dim f7 As Form7 = Karta(0)
        Dim pola As Func(Of String) =
            Function() Odczyt(Function(f3, f4, f5, f14) {f14.DataGridView3.Columns(1).Visible, f14.DataGridView3.Columns(5).Visible, f14.DataGridView3.Columns(4).Visible,
                                                          f14.ToolStripLabel3.Text, f3.Label16.Text})
        Try
            app.Ui(Sub()
                       f7.CheckBox13.Checked = False
                       f7.CheckBox14.Checked = False
                       f7.CheckBox15.Checked = False
                       f7.RadioButton1.PerformClick()
                   End Sub)
            Assert.Equal("False,False,False,PPM target,PPM target", pola())
            Domyslne()
            Assert.Equal("True,True,True,FPY target,FPY target [%]", pola())
        Finally
            Domyslne()
        End Try
    End Sub

    <Fact>
    Public Sub OutOfRangeNumbersAreResetAndLettersRefused()
        Dim f7 As Form7 = Karta(0)
        Try
            Dim wyniki = app.Ui(Function()
                                    Dim r As New List(Of String)
                                    For Each p In {New Object() {f7.TextBox2, "250", "0", "", "150"}, New Object() {f7.TextBox3, "1001", "0", "", "1000"},
                                                   New Object() {f7.TextBox14, "05", "", "25"}, New Object() {f7.TextBox22, "05", "", "90"}}
                                        Dim t As TextBox = p(0)
                                        For i As Integer = 1 To p.Length - 1
                                            t.Text = p(i)
                                            r.Add(t.Text)
                                        Next
                                    Next
                                    For Each t As TextBox In {f7.TextBox2, f7.TextBox3, f7.TextBox14}
                                        r.Add(Odrzuca(t, "a"c) & "/" & Odrzuca(t, "7"c))
                                    Next
                                    Return r.ToArray()
                                End Function)
            Assert.Equal({"80", "80", "80", "150", "100", "100", "100", "1000", "10", "10", "25", "1", "30", "90",
                          "True/False", "True/False", "True/False"}, wyniki)
        Finally
            Domyslne()
        End Try
    End Sub

    <Fact>
    Public Sub ChangedSettingsSurviveSaveAndRead()
        Dim f7 As Form7 = Karta(0)
        Dim plik As String = Path.Combine(Ustawienia, "settings.txt")
        Dim stan As Func(Of String) =
            Function() Odczyt(Function(f3, f4, f5, f14) {f7.TextBox2.Text, f7.TextBox3.Text, f7.TextBox14.Text, f7.TextBox15.Text, f7.TextBox16.Text, f7.TextBox20.Text,
                                                          f7.TextBox22.Text, f7.CheckBox1.Checked, f7.CheckBox10.Checked, f7.CheckBox11.Checked, f7.CheckBox13.Checked,
                                                          f7.RadioButton1.Checked, f7.RadioButton2.Checked, f4.DatagridView1.AutoSizeRowsMode,
                                                          f4.DatagridView1.Columns(2).Width = f4.DatagridView1.Columns(2).MinimumWidth, f4.DatagridView1.Columns(5).Visible,
                                                          f4.DatagridView1.Columns(21).HeaderText, f5.DataGridView1.Columns(12).Visible, f5.DataGridView1.Columns(14).HeaderText,
                                                          f14.DataGridView3.Columns(1).Visible, f3.Label16.Text})
        Try
            app.Ui(Sub()
                       f7.TextBox2.Text = "45" : f7.TextBox3.Text = "150" : f7.TextBox14.Text = "7" : f7.TextBox22.Text = "14"
                       f7.TextBox15.Text = "Temperature" : f7.TextBox16.Text = "Diameter" : f7.TextBox20.Text = "Check"
                       f7.TextBox23.Text = "Cost" : f7.TextBox24.Text = "Gauge"
                       For Each c As CheckBox In {f7.CheckBox1, f7.CheckBox2, f7.CheckBox10, f7.CheckBox11, f7.CheckBox16, f7.CheckBox17, f7.CheckBox18, f7.CheckBox19}
                           c.Checked = True
                       Next
                       f7.CheckBox13.Checked = False
                       f7.RadioButton1.PerformClick()
                       f7.SaveSettings()
                   End Sub)
            Dim zmienione As String = stan()
            Assert.Equal("45,150,7,Temperature,Diameter,Check,14,True,True,True,False,True,False,AllCells,True,True,Cost,True,Gauge,False,PPM target", zmienione)
            Dim linie As String() = File.ReadAllLines(plik)
            For Each l As String In {"#RowHeight#45", "#Autofit#True", "#HideFunCol#True", "#FmeaRPN#150", "#ExportWithColor#True", "#Suggest#True", "#TopRpn#7",
                                     "#Sugg1FMEA#Temperature", "#Sugg2FMEA#Diameter", "#Sugg1CP#Check", "#polezmiana#False", "#polePpm#True", "#poleprzedzial#14",
                                     "#poleSplitColumn#True", "#poleAddDocColumn#True", "#poleAddExtraFmea#True", "#poleAddExtraCp#True", "#TextAddExtraFmea#Cost", "#TextAddExtraCp#Gauge"}
                Assert.Contains(l, linie)
            Next
            Domyslne()
            Assert.NotEqual(zmienione, stan())
            app.Ui(Sub() f7.ReadSettings())
            Assert.Equal(zmienione, stan())
        Finally
            Domyslne()
            app.Ui(Sub() f7.SaveSettings())
        End Try
    End Sub

    <Fact>
    Public Sub EntryListRowsAreDeletedClearedAndSaved()
        Dim f7 As Form7 = Karta(1)
        Dim plik As String = Path.Combine(Ustawienia, "Elements.txt")
        Dim przedtem As String = If(File.Exists(plik), File.ReadAllText(plik), Nothing)
        Dim wiersze As Object()() = app.Ui(Function() f7.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) {r.Cells(0).Value, r.Cells(1).Value}).ToArray())
        Try
            app.Ui(Sub()
                       f7.DataGridView1.Rows.Clear()
                       f7.DataGridView1.Rows.Add("Function", "Welding")
                       f7.DataGridView1.Rows.Add("Machine", "Press")
                       f7.Button2.PerformClick()
                   End Sub)
            Assert.Equal("THE LISTS HAVE BEEN SAVED", app.Ui(Function() app.Main.Komunikat.Text))
            Assert.Equal("Function~Welding~" & vbCrLf & "Machine~Press~" & vbCrLf, File.ReadAllText(plik))
            ' Read back as the start reads it.
            Assert.Equal("Function Welding,Machine Press", app.Ui(Function()
                                                                       Dim g As New DataGridView
                                                                       g.Columns.Add("a", "a") : g.Columns.Add("b", "b")
                                                                       GetType(Main).GetMethod("Load_Historia_new", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app.Main, {g, plik})
                                                                       Return String.Join(",", g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(1).Value))
                                                                   End Function))
            app.Ui(Sub() f7.DataGridView1.CurrentCell = f7.DataGridView1.Item(0, 0))
            Assert.Equal("Row deleting|Would you like to delete selected row?", app.Answer(Sub() f7.Button8.PerformClick(), "Cancel"))
            Assert.Equal(2, app.Ui(Function() f7.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)))
            app.Answer(Sub() f7.Button8.PerformClick(), "OK")
            Assert.Equal("Machine~Press~" & vbCrLf, File.ReadAllText(plik))
            app.Answer(Sub() f7.Button1.PerformClick(), "OK")
            Assert.False(File.Exists(plik))
            Assert.Equal("0 THE LISTS HAVE BEEN CLEARED", app.Ui(Function() f7.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow) & " " & app.Main.Komunikat.Text))
        Finally
            app.Ui(Sub()
                       f7.DataGridView1.Rows.Clear()
                       For Each w In wiersze
                           f7.DataGridView1.Rows.Add(w)
                       Next
                   End Sub)
            If przedtem Is Nothing Then File.Delete(plik) Else File.WriteAllText(plik, przedtem)
        End Try
    End Sub

    <Fact>
    Public Sub StorageSwitchesToTheSharedFolderAndBack()
        app.NewProject()
        Dim f7 As Form7 = Karta(1)
        Dim wspolny As String = Path.Combine(Path.GetTempPath(), "wspolny" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(wspolny, "Docs", "P1", "01"))
        Dim tryb As Func(Of String) =
            Function() app.Ui(Function() String.Join(",", f7.CheckBox3.Checked, f7.CheckBox4.Checked, app.Main.ToolStripButton3.Checked, app.Main.ToolStripButton4.Checked,
                                                     app.Main.TreeView2.Nodes(0).Text, String.Join("/", app.Main.TreeView2.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))))
        Try
            ' Without a folder the shared option is refused.
            app.Ui(Sub() Kliknij(f7.CheckBox4))
            Assert.StartsWith("True,False,True,False,", tryb())
            ' The folder is chosen in the dialog of Button3.
            app.Ui(Sub() f7.Dirs.SelectedPath = wspolny)
            Dim klik As IAsyncResult = app.Main.BeginInvoke(New Action(Sub() f7.Button3.PerformClick()))
            Dim okno As Form = Nothing
            Dim koniec As Date = Date.UtcNow.AddSeconds(20)
            Do While okno Is Nothing AndAlso Date.UtcNow < koniec
                Threading.Thread.Sleep(50)
                okno = app.Ui(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Text = "Browse For Folder"))
            Loop
            app.Ui(Sub() okno.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())
            Assert.True(klik.AsyncWaitHandle.WaitOne(10000))
            Assert.Equal(wspolny, app.Ui(Function() f7.TextBox1.Text))

            app.Ui(Sub() Kliknij(f7.CheckBox4))
            Assert.Equal("False,True,False,True,Serwer,P1", tryb())
            For Each d As String In {"Docs", "Images", "Settings"}
                Assert.True(Directory.Exists(Path.Combine(wspolny, d)), d)
            Next
            Dim uzytkownicy As String() = File.ReadAllLines(Path.Combine(wspolny, "Settings", "data"))
            Assert.Equal({"ADMIN", UCase(Environment.UserName)}, uzytkownicy.Select(Function(l) l.Split("|"c)(0)).ToArray())
            Assert.Equal("test", app.Ui(Function() CStr(app.Main.Decode(uzytkownicy(1).Split("|"c)(3)))))
            Dim linie As String() = File.ReadAllLines(Path.Combine(Ustawienia, "settings.txt"))
            Assert.Contains("#Server#True", linie)
            Assert.Contains("#ServerPath#" & wspolny, linie)

            app.Ui(Sub() app.Main.ToolStripButton3.PerformClick())
            Assert.StartsWith("True,False,True,False,Local Disk", tryb())
            Assert.Contains("#DyskLocal#True", File.ReadAllLines(Path.Combine(Ustawienia, "settings.txt")))
            app.Ui(Sub() app.Main.ToolStripButton4.PerformClick())
            Assert.Equal("False,True,False,True,Serwer,P1", tryb())
            Assert.Equal(2, File.ReadAllLines(Path.Combine(wspolny, "Settings", "data")).Length)
            app.Ui(Sub() Kliknij(f7.CheckBox3))
            Assert.StartsWith("True,False,True,False,Local Disk", tryb())
        Finally
            app.Ui(Sub()
                       f7.TextBox1.Text = ""
                       app.Main.ZmianaOknaDyskLokalny()
                   End Sub)
            Directory.Delete(wspolny, True)
        End Try
    End Sub

    <Fact>
    Public Sub PasswordChangeNeedsMatchingFieldsAndHoldsForTheNextStart()
        Dim f7 As Form7 = Karta(0)
        Dim dane As String = Path.Combine(Ustawienia, "data")
        Dim zmien As Func(Of String, String, String) =
            Function(a, b) app.Ui(Function()
                                      f7.TextBox9.Text = a
                                      f7.TextBox10.Text = b
                                      f7.Button10.PerformClick()
                                      Return f7.TextBox9.Text & f7.TextBox10.Text & "|" & app.Main.Komunikat.Text & "|" & f7.TextBox11.Text
                                  End Function)
        Try
            Assert.Equal("|ENTERED PASSWORDS ARE DIFFERENT, CORRECT IT AND TRY AGAIN|test", zmien("nowe1", "nowe2"))
            Assert.Equal("|PASSWORD HAS BEEN CHANGED|nowe1", zmien("nowe1", "nowe1"))
            ' The start reads the user and the password from this file.
            Dim f() As String = File.ReadAllText(dane).Split("|"c)
            Assert.Equal({UCase(Environment.UserName), "nowe1"}, {f(0), app.Ui(Function() CStr(app.Main.Decode(f(1))))})
            app.LogIn("test")
            Assert.Equal("INCORRECT PASSWORD, TRY AGAIN", app.Ui(Function() app.Main.Komunikat.Text))
            app.LogIn("nowe1")
            Assert.Equal("", app.Ui(Function() app.Main.Komunikat.Text))
            ' Button11 shows and hides the password.
            Assert.Equal({"*"c, ChrW(0), "*"c}, app.Ui(Function()
                                                             Dim z As New List(Of Char) From {f7.TextBox11.PasswordChar}
                                                             f7.Button11.PerformClick()
                                                             z.Add(f7.TextBox11.PasswordChar)
                                                             f7.Button11.PerformClick()
                                                             z.Add(f7.TextBox11.PasswordChar)
                                                             Return z.ToArray()
                                                         End Function))
        Finally
            zmien("test", "test")
            app.LogIn("test")
        End Try
    End Sub

    <Fact>
    Public Sub ActivationAcceptsTheLicenceButRefusesEveryKey()
        Dim f7 As Form7 = Karta(3)
        Try
            Assert.Equal("You have got a demo version of program|Version of Program : Demo|False|False",
                         app.Ui(Function() f7.Label28.Text & "|" & app.Main.Wersja.Text & "|" & f7.TextBox18.Enabled & "|" & f7.Button13.Enabled))
            app.Ui(Sub() f7.Button16.PerformClick())
            Assert.Equal("True|True", app.Ui(Function() f7.TextBox18.Enabled & "|" & f7.Button13.Enabled))
            ' A key shorter than five characters is no try.
            app.Ui(Sub()
                       f7.TextBox17.Text = "AB12"
                       f7.Button13.PerformClick()
                   End Sub)
            Assert.Equal(0, app.Ui(Function() f7.IleProb))
            Dim widoczny As New List(Of Boolean)
            Dim czas As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
            Dim okna As String = app.Answer(Sub()
                                                For i As Integer = 1 To 6
                                                    f7.TextBox17.Text = "AB12345CD"
                                                    f7.Button13.PerformClick()
                                                    widoczny.Add(f7.Button13.Visible)
                                                Next
                                            End Sub, "OK", "OK", "OK", "OK", "OK", "OK")
            Console.WriteLine("SettingsTests: six refused keys took " & czas.ElapsedMilliseconds & " ms")
            Assert.Equal(Enumerable.Repeat("Program message|Activation key is incorrect!", 6), okna.Split(CChar(vbLf)))
            Assert.Equal({True, True, True, True, True, False}, widoczny)
            Assert.Equal("False|You have got a demo version of program|Version of Program : Demo",
                         app.Ui(Function() CType(Application.OpenForms("Form2"), Form2).PelnaWersja & "|" & f7.Label28.Text & "|" & app.Main.Wersja.Text))
        Finally
            app.Ui(Sub()
                       f7.IleProb = 0
                       f7.TextBox17.Text = ""
                       f7.TextBox18.Enabled = False
                       f7.TextBox18.PasswordChar = "*"c
                       f7.TextBox18.ForeColor = Color.Gray
                       f7.Button13.Enabled = False
                       f7.Button13.Visible = True
                       f7.TabControl1.SelectedIndex = 0
                   End Sub)
        End Try
    End Sub
End Class
