Imports System.IO

''' <summary>Start of the program, the log-in panel and the language switch.</summary>
<Collection("Program")>
Public Class StartTests
    ''' <summary>
    ''' Fixture shared with the other "Program" classes, so these tests run one after another and
    ''' must leave the window unlocked.
    ''' </summary>
    Private ReadOnly app As ProgramFixture

    Public Sub New(ByVal app As ProgramFixture)
        Me.app = app
    End Sub

    ''' <summary>
    ''' Enabled state of both toolbars and both trees; all True means the main window is unlocked.
    ''' </summary>
    Private Function Locked() As Boolean()
        Return app.Ui(Function() {app.Main.ToolStrip1.Enabled, app.Main.ToolStrip3.Enabled, app.Main.TreeView1.Enabled, app.Main.TreeView2.Enabled})
    End Function

    <Fact>
    Public Sub StartCreatesEveryChildFormWithoutError()
        ' Every listed form must be an MDI child of Main. StartLogged reports an errLog.txt
        ' written during start, and StartedInPolish reports that the start kept the saved
        ' language.
        Dim names As String() = app.Ui(Function() app.Main.MdiChildren.Select(Function(f) f.Name).ToArray())
        For Each n As String In {"Form2", "Form3", "Form4", "Form5", "Form6", "Form7", "Form10", "Form11", "Form13", "Form14"}
            Assert.Contains(n, names)
        Next
        Assert.False(app.StartLogged, "errLog.txt written at start")
        Assert.True(app.StartedInPolish, "the start overrode the saved language")
    End Sub

    <Fact>
    Public Sub LogInWithTheProgramPasswordUnlocksTheMainWindow()
        app.Ui(Sub()
                   ' Locks two of the four controls, so the log-in must be what re-enables them.
                   app.Main.ToolStrip1.Enabled = False
                   app.Main.TreeView2.Enabled = False
               End Sub)
        app.LogIn("test")
        Assert.Equal({True, True, True, True}, Locked())
        ' Index 0 in the MDI client's controls is the front of the z-order, so Form6 must be on
        ' top after log-in.
        Assert.Equal(0, app.Ui(Function() app.Main.ActiveMdiChild.Parent.Controls.GetChildIndex(Application.OpenForms("Form6"))))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedAndEverythingStaysLocked()
        Try
            app.Ui(Sub()
                       app.Main.ToolStrip1.Enabled = False
                       app.Main.ToolStrip3.Enabled = False
                       app.Main.TreeView1.Enabled = False
                       app.Main.TreeView2.Enabled = False
                   End Sub)
            ' A wrong password keeps all four locked; Finally logs in with "test" so the later
            ' tests start unlocked.
            app.LogIn("wrong")
            Assert.Equal({False, False, False, False}, Locked())
            Assert.Equal("INCORRECT PASSWORD, TRY AGAIN", app.Ui(Function() app.Main.Komunikat.Text))
        Finally
            app.LogIn("test")
        End Try
    End Sub

    <Fact>
    Public Sub SwitchingTheLanguageRelabelsEveryFormBothWays()
        ' One label from each form; Form14 and Form9 come from the My.Forms default instances.
        Dim texts As Func(Of String()) =
            Function() app.Ui(Function()
                                  Dim f3 As WindowsApplication1.Form3 = Application.OpenForms("Form3")
                                  Dim f4 As WindowsApplication1.Form4 = Application.OpenForms("Form4")
                                  Dim f6 As WindowsApplication1.Form6 = Application.OpenForms("Form6")
                                  Dim f7 As WindowsApplication1.Form7 = Application.OpenForms("Form7")
                                  Return {app.Main.ToolStripLabel1.Text, f3.Label2.Text, f4.DatagridView1.Columns(6).HeaderText, f6.Label44.Text,
                                          f7.TabPage2.Text, WindowsApplication1.My.MyProject.Forms.Form14.TabPage1.Text, WindowsApplication1.My.MyProject.Forms.Form9.Button2.Text}
                              End Function)
        Dim f7_ As WindowsApplication1.Form7 = app.Form(Of WindowsApplication1.Form7)("Form7")
        Try
            ' Unchecked CheckBox12 gives Polish and checked gives English; Finally leaves English,
            ' the language of the texts the other tests compare.
            app.Ui(Sub() f7_.CheckBox12.Checked = False)
            Assert.Equal({"Edytowany Projekt", "Numer Operacji", "Znaczenie", "Zatwierdź dokumenty", "Ogólne", "Wadliwość", "Anuluj"}, texts())
            app.Ui(Sub() f7_.CheckBox12.Checked = True)
            Assert.Equal({"Opened Project", "Operation Number", "Severity", "Approve Documents", "General", "Defectiveness", "Cancel"}, texts())
            Assert.False(File.Exists(Path.Combine(ProgramFixture.Root, "errLog.txt")))
        Finally
            app.Ui(Sub() f7_.CheckBox12.Checked = True)
        End Try
    End Sub
End Class
