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
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Output As New IO.StringWriter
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
        If Not p.WaitForExit(90000) Then p.Kill()
        p.WaitForExit()
        Assert.True(p.ExitCode = 0, err.Result & out.Result)
        Return True
    End Function

    ''' <summary>Acts on the next window of type T, once ready says it may.</summary>
    Public Sub Expect(Of T As Form)(ByVal act As Action(Of T), Optional ByVal ready As Func(Of Boolean) = Nothing)
        Steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) TypeOf f Is T AndAlso (ready Is Nothing OrElse ready()), Sub(f) act(DirectCast(f, T))))
    End Sub

    ''' <summary>Records the next message box's text and presses its button with this caption.</summary>
    Public Sub Answer(ByVal button As String)
        Steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(AddressOf IsMessage, Sub(f) Reply(f, "", button)))
    End Sub

    Private Function IsMessage(ByVal f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Private Sub Reply(ByVal f As Form, ByVal note As String, ByVal button As String)
        Messages.Add(note & CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
        f.Controls.OfType(Of Button)().First(Function(b) button Is Nothing OrElse b.Text = button).PerformClick()
    End Sub

    ''' <summary>Sends a key to the window as if it had been pressed there.</summary>
    Public Sub Press(ByVal f As Form, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>
    ''' Runs Global.main with the steps queued so far, with standard output in Output; a missing
    ''' Settings.xml first gets the first start's welcome and options dialog answered. A message
    ''' that no step waits for is answered with its first button and fails the test.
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
        Assert.DoesNotContain(Messages, Function(m) m.StartsWith("Unexpected: "))
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        If Handling IsNot Nothing AndAlso (Handling.IsDisposed OrElse Not Handling.Visible) Then Handling = Nothing
        Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
        If top Is Nothing OrElse top Is Handling Then Exit Sub
        Dim act As Action(Of Form)
        If Steps.Count > 0 AndAlso Steps.Peek().Key(top) Then
            act = Steps.Dequeue().Value
        ElseIf IsMessage(top) Then
            act = Sub(f) Reply(f, "Unexpected: ", Nothing)
        Else
            Exit Sub
        End If
        Handling = top
        top.BeginInvoke(New MethodInvoker(
            Sub()
                act(top)
                If Handling Is top Then Handling = Nothing
            End Sub))
    End Sub
End Module
