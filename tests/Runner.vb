' Test runner: calls every method marked <Fact> and prints "N passed, N failed" on its last line.
Imports System.Reflection

<AttributeUsage(AttributeTargets.Method)>
Public Class FactAttribute
    Inherits Attribute
End Class

Public Module Runner
    Public Work As String
    Private Current As String, Deadline As Date

    <STAThread>
    Public Function Main(args As String()) As Integer
        Dim passed = 0, failed = 0
        Console.SetOut(New StreamWriter(Console.OpenStandardOutput()) With {.AutoFlush = True})
        Work = Path.Combine(Path.GetTempPath(), "velrinix-tests-" & Process.GetCurrentProcess().Id)
        ' A process id comes back on a later run: start from an empty folder.
        If Directory.Exists(Work) Then Directory.Delete(Work, True)
        Directory.CreateDirectory(Work)
        StartServer()
        ' A test that hangs (a dialog nobody answers) ends the run with a failure instead of blocking it.
        Dim watchdog As New Threading.Thread(Sub()
                                                 Do
                                                     Threading.Thread.Sleep(1000)
                                                 Loop Until Now > Deadline
                                                 Console.WriteLine("FAIL " & Current & ": no end after 120 s")
                                                 StopServer()
                                                 Console.WriteLine($"{passed} passed, {failed + 1} failed")
                                                 _exit(1)
                                             End Sub) With {.IsBackground = True}
        Deadline = Now.AddSeconds(120)
        watchdog.Start()
        AddHandler Application.ThreadException, Sub(s, e) Errors.Add(e.Exception.ToString())
        Dim answering As New Timer With {.Interval = 50}
        AddHandler answering.Tick, AddressOf AnswerDialogs
        answering.Start()
        For Each t In GetType(Runner).Assembly.GetTypes().OrderBy(Function(x) x.Name)
            For Each m In t.GetMethods(BindingFlags.Public Or BindingFlags.Static).Where(Function(x) x.GetCustomAttributes(GetType(FactAttribute), False).Any())
                ' "Child" tests run only in a child process started with a practice file as argument.
                Dim filter = If(args.Length = 0, "", If(args(0).EndsWith(".vcb"), ".Child", args(0)))
                If Not (t.Name & "." & m.Name).Contains(filter) Or (filter = "" And m.Name.StartsWith("Child")) Then Continue For
                Dim started = Now
                Current = t.Name & "." & m.Name
                Deadline = Now.AddSeconds(120)
                Try
                    m.Invoke(Nothing, Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & t.Name & "." & m.Name & " (" & CInt((Now - started).TotalSeconds) & " s)")
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & t.Name & "." & m.Name & ": " & ex.InnerException.ToString())
                End Try
            Next
        Next
        StopServer()
        Console.WriteLine($"{passed} passed, {failed} failed")
        ' Ends at once: Mono's WinForms finalizers can throw while the process shuts down.
        _exit(If(failed > 0 OrElse passed = 0, 1, 0))
        Return 1
    End Function

    <Runtime.InteropServices.DllImport("libc")>
    Private Sub _exit(code As Integer)
    End Sub

    ' Texts of the message boxes shown, answers for the next ones (OK when none is queued), and the
    ' handlers that fill the program's own modal dialogs: each returns True once it has answered.
    Public Shown As New List(Of String)
    Public Answers As New Queue(Of DialogResult)
    Public Dialogs As New List(Of Func(Of Form, Boolean))
    Public Errors As New List(Of String)
    Private waiting As New Dictionary(Of Form, Date)

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Shown.Add(f.Text & ": " & text.GetValue(f))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf f.Modal Then
                Dim answered = False
                For Each d In Dialogs.ToList()
                    If d(f) Then Dialogs.Remove(d) : answered = True : Exit For
                Next
                ' A modal window no test answers is cancelled after a few seconds, so the run goes on.
                If Not answered AndAlso Not waiting.ContainsKey(f) Then waiting(f) = Now
                If Not answered AndAlso Now - waiting(f) > TimeSpan.FromSeconds(3) Then
                    Shown.Add("cancelled: " & f.Name)
                    f.DialogResult = DialogResult.Cancel
                End If
            End If
        Next
    End Sub

    ' Answers the next file dialog (open or save) with this path.
    Public Sub ChooseFile(path As String)
        Dialogs.Add(Function(f)
                        Dim name = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("(*."))
                        If name Is Nothing Then Return False
                        name.Text = path
                        f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
                        Return True
                    End Function)
    End Sub

    ' Runs the message loop until the condition holds (or the time is up).
    Public Function Pump(condition As Func(Of Boolean), Optional seconds As Integer = 10) As Boolean
        Dim until = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Threading.Thread.Sleep(20)
        Loop While Now < until
        Return False
    End Function

    ' The program's default form instances, as its own code addresses them (frmMain.X).
    Friend Function AppForms() As Global.VelriNix.My.MyProject.MyForms
        Return Global.VelriNix.My.MyProject.Forms
    End Function

    Public Sub Check(condition As Boolean, what As String)
        If Not condition Then Throw New Exception("expected: " & what)
    End Sub
End Module
