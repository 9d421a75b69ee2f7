Imports System.Runtime.CompilerServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs in a process of its own started from this folder, so that the program finds its
''' files beside Application.StartupPath. There it starts the program through Global.main and
''' answers its windows in turn: each step waits for a window of its type to be the newest one
''' shown, then acts on it.
''' </summary>
Module Program
    Private ReadOnly Steps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private Handling As Form
    Public Messages As New List(Of String)
    Public Output As New IO.StringWriter
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>The test process: runs the one test named Class.Method.</summary>
    <STAThread()>
    Function Main(ByVal args() As String) As Integer
        Dim dot = args(0).LastIndexOf("."c)
        Dim t = GetType(Program).Assembly.GetType(args(0).Substring(0, dot))
        Try
            t.GetMethod(args(0).Substring(dot + 1)).Invoke(Activator.CreateInstance(t), Nothing)
            Return 0
        Catch ex As Reflection.TargetInvocationException
            Console.Error.WriteLine(ex.InnerException.ToString())
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' In the test runner, runs the calling test in a process of its own and returns True once it
    ''' passed there; in that process, returns False so that the test goes on.
    ''' </summary>
    Public Function RanApart(ByVal test As Object, <CallerMemberName()> Optional ByVal name As String = "") As Boolean
        If Reflection.Assembly.GetEntryAssembly() Is GetType(Program).Assembly Then Return False
        Dim info As New ProcessStartInfo("mono", "--debug """ & IO.Path.Combine(Folder, "WordToHeart.Tests.exe") & """ " & test.GetType().FullName & "." & name)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        Dim p = Process.Start(info)
        Dim out = p.StandardOutput.ReadToEndAsync()
        Dim err = p.StandardError.ReadToEndAsync()
        If Not p.WaitForExit(120000) Then p.Kill()
        p.WaitForExit()
        Assert.True(p.ExitCode = 0, err.Result & out.Result)
        Return True
    End Function

    ''' <summary>Acts on the next window of type T.</summary>
    Public Sub Expect(Of T As Form)(ByVal act As Action(Of T))
        Steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T))))
    End Sub

    ''' <summary>Records the next message box's text and presses its button with this caption.</summary>
    Public Sub Answer(ByVal button As String)
        Steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) f.GetType().Name = "MessageBoxForm",
            Sub(f)
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
            End Sub))
    End Sub

    ''' <summary>
    ''' Runs Global.main with the steps queued so far, with standard output in Output; a missing
    ''' Settings.xml first gets the first start's welcome and options dialog answered.
    ''' </summary>
    Public Sub Run(Optional ByVal firstStart As Boolean = False)
        If firstStart Then IO.File.Delete(IO.Path.Combine(Folder, "Settings.xml"))
        If Not IO.File.Exists(IO.Path.Combine(Folder, "Settings.xml")) Then
            Dim queued = Steps.ToArray()
            Steps.Clear()
            Answer("OK")
            Expect(Of SetupTutor)(Sub(f) f.btnDone.PerformClick())
            For Each s In queued
                Steps.Enqueue(s)
            Next
        End If
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, AddressOf Tick
        tmr.Start()
        Console.SetOut(Output)
        Global.Word_To_Heart.Global.main()
        tmr.Stop()
        Assert.Empty(Steps)
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        If Handling IsNot Nothing AndAlso (Handling.IsDisposed OrElse Not Handling.Visible) Then Handling = Nothing
        Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
        If top Is Nothing OrElse top Is Handling OrElse Steps.Count = 0 OrElse Not Steps.Peek().Key(top) Then Exit Sub
        Dim act = Steps.Dequeue().Value
        Handling = top
        top.BeginInvoke(New MethodInvoker(
            Sub()
                act(top)
                If Handling Is top Then Handling = Nothing
            End Sub))
    End Sub
End Module
