Imports System.IO
Imports System.Reflection
Imports System.Threading

' One program a test run: there is one WinForms message loop a process under Mono.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program, started once through its real Sub Main on its own UI thread, from a build output
''' emptied of earlier data, and logged in with the default password.
''' </summary>
Public NotInheritable Class ProgramFixture
    Implements IDisposable

    Private ReadOnly _thread As Thread
    Private _main As WindowsApplication1.Main
    Private _error As Exception

    Public Sub New()
        If File.Exists(Path.Combine(Root, "errLog.txt")) Then File.Delete(Path.Combine(Root, "errLog.txt"))
        For Each Folder As String In {"Settings", "Docs", "Images", "Attachments", "Temp"}
            If Directory.Exists(Path.Combine(Root, Folder)) Then Directory.Delete(Path.Combine(Root, Folder), True)
        Next
        ' Settings saved in Polish, as a user may have left them; the tests then switch to English.
        Directory.CreateDirectory(Path.Combine(Root, "Settings"))
        File.WriteAllText(Path.Combine(Root, "Settings", "settings.txt"), "#Naglowki#False")
        Dim shown As New ManualResetEventSlim()
        _thread = New Thread(
            Sub()
                Try
                    ' Default instances belong to a thread: Main is taken here, on the UI thread.
                    _main = WindowsApplication1.My.MyProject.Forms.Main
                    AddHandler _main.Shown, Sub() shown.Set()
                    AddHandler Application.ThreadException, Sub(s, e) _error = e.Exception
                    WindowsApplication1.My.MyApplication.Main(New String() {})
                Catch ex As Exception
                    _error = ex
                Finally
                    shown.Set()
                End Try
            End Sub)
        _thread.SetApartmentState(ApartmentState.STA)
        _thread.IsBackground = True
        _thread.Start()
        If Not shown.Wait(60000) OrElse _error IsNot Nothing Then Throw New Exception("Main did not start", _error)
        StartLogged = File.Exists(Path.Combine(Root, "errLog.txt"))
        Dim f7 As WindowsApplication1.Form7 = Form(Of WindowsApplication1.Form7)("Form7")
        StartedInPolish = Ui(Function() Not f7.CheckBox12.Checked)
        Ui(Sub() f7.CheckBox12.Checked = True)
        LogIn("test")
    End Sub

    ''' <summary>True when the start wrote an entry into errLog.txt.</summary>
    Public ReadOnly StartLogged As Boolean

    ''' <summary>True when the start kept the Polish language of the saved settings.</summary>
    Public ReadOnly StartedInPolish As Boolean

    ''' <summary>The build output: the program's StartupPath.</summary>
    Public Shared ReadOnly Property Root As String
        Get
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
        End Get
    End Property

    Public ReadOnly Property Main As WindowsApplication1.Main
        Get
            Return _main
        End Get
    End Property

    ''' <summary>Types the password into the log-in panel and presses its button.</summary>
    Public Sub LogIn(ByVal password As String)
        Ui(Sub()
               Dim f2 As WindowsApplication1.Form2 = Application.OpenForms("Form2")
               f2.TextBox2.Text = password
               f2.Button1.PerformClick()
           End Sub)
    End Sub

    ''' <summary>Starts a new, empty project from the main tool strip, answering its question with OK.</summary>
    Public Sub NewProject()
        Answer(Sub() Main.ToolStripButton7.PerformClick(), "OK")
    End Sub

    ''' <summary>Adds an operation through the fields of the flow diagram and its add button.</summary>
    Public Sub AddOperation(ByVal number As String, ByVal name As String, Optional ByVal type As String = "Process",
                            Optional ByVal func As String = "", Optional ByVal machine As String = "")
        Ui(Sub()
               Dim f3 As WindowsApplication1.Form3 = Application.OpenForms("Form3")
               f3.Czysc()
               f3.TextBox1.Text = number
               f3.TextBox2.Text = name
               f3.ComboBox1.Text = type
               f3.TextBox4.Text = func
               f3.TextBox3.Text = machine
               f3.Button1.PerformClick()
           End Sub)
    End Sub

    ''' <summary>Runs code on the UI thread; its exception, or one the program raised since, is thrown here.</summary>
    Public Function Ui(Of T)(ByVal f As Func(Of T)) As T
        Dim r As IAsyncResult = _main.BeginInvoke(f)
        Dim until As Date = Date.UtcNow.AddSeconds(30)
        Do Until r.AsyncWaitHandle.WaitOne(50)
            If Not _thread.IsAlive OrElse Date.UtcNow > until Then Throw New Exception("UI thread dead or stuck", _error)
        Loop
        Dim earlier As Exception = Interlocked.Exchange(_error, Nothing)
        If earlier IsNot Nothing Then Throw New Exception("the program threw", earlier)
        Try
            Return DirectCast(_main.EndInvoke(r), T)
        Catch ex As TargetInvocationException When ex.InnerException IsNot Nothing
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Throw
        End Try
    End Function

    Public Sub Ui(ByVal a As Action)
        Ui(Function()
               a()
               Return True
           End Function)
    End Sub

    ''' <summary>An open form found by name, as the program finds it.</summary>
    Public Function Form(Of T As Form)(ByVal name As String) As T
        Return Ui(Function() DirectCast(Application.OpenForms(name), T))
    End Function

    ''' <summary>
    ''' Runs an action that shows modal message boxes and answers each with the button of the given
    ''' text, in order ("OK", "Cancel"...). Returns the boxes' texts, "caption|message" each, joined by
    ''' a line break. Fails if fewer boxes came than answers were given.
    ''' </summary>
    Public Function Answer(ByVal action As Action, ByVal ParamArray answers() As String) As String
        Dim call_ As IAsyncResult = _main.BeginInvoke(action)
        Dim said As New List(Of String)
        For Each reply As String In answers
            Dim box As Form = Nothing
            Dim until As Date = Date.UtcNow.AddSeconds(30)
            Do While box Is Nothing
                If call_.IsCompleted Then Throw New Exception("expected a message box, saw: " & String.Join(vbLf, said))
                If Date.UtcNow > until Then Throw New TimeoutException("no message box")
                Thread.Sleep(20)
                box = Ui(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(
                             Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible))
            Loop
            said.Add(Ui(Function() box.Text & "|" & CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))))
            Ui(Sub()
                   Dim b As Button = box.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text = reply)
                   If b IsNot Nothing Then b.PerformClick() Else box.Close()
               End Sub)
            Dim gone As Date = Date.UtcNow.AddSeconds(10)
            Do While Ui(Function() box.Visible) AndAlso Date.UtcNow < gone
                Thread.Sleep(20)
            Loop
        Next
        If Not call_.AsyncWaitHandle.WaitOne(30000) Then Throw New TimeoutException("the action did not end")
        Try
            _main.EndInvoke(call_)
        Catch ex As TargetInvocationException When ex.InnerException IsNot Nothing
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
        Return String.Join(vbLf, said)
    End Function

    ''' <summary>Raises a control's protected On... method, as a click, key or mouse would.</summary>
    Public Shared Sub Raise(ByVal c As Object, ByVal method As String, ByVal e As EventArgs)
        c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' Runs an action that shows Mono's file dialog (a form in Application.OpenForms), types the
    ''' path into its file name box and presses Open; true when the action then ended.
    ''' </summary>
    Public Function ChooseFile(ByVal action As Action, ByVal path As String) As Boolean
        Dim call_ As IAsyncResult = _main.BeginInvoke(action)
        Try
            Dim box As Form = Nothing
            For i As Integer = 1 To 250
                Thread.Sleep(20)
                box = Ui(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible))
                If box IsNot Nothing Then Exit For
            Next
            Ui(Sub()
                   box.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   box.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
               End Sub)
            Return call_.AsyncWaitHandle.WaitOne(30000)
        Finally
            Ui(Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "DialogForm").ToList().ForEach(Sub(f) f.Close()))
        End Try
    End Function

    ''' <summary>Closes the program, answering its question with OK.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _thread.IsAlive Then Return
        Try
            Answer(AddressOf _main.Close, "OK")
        Catch ex As Exception
            Console.Error.WriteLine("ProgramFixture: " & ex.Message)
        End Try
        _thread.Join(10000)
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
