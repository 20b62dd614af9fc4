Imports System.Reflection

''' <summary>Runs every Sub marked &lt;Fact&gt;, one after another on this STA thread.</summary>
<AttributeUsage(AttributeTargets.Method)>
Public Class FactAttribute
    Inherits Attribute
End Class

Public Class AssertException
    Inherits Exception
    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class

Public Module Runner
    <STAThread>
    Public Function Main(args As String()) As Integer
        Dim passed, failed As Integer
        ' The pointer stays in a corner, clear of the forms, and an exception raised while
        ' messages are pumped fails the test that was running.
        Cursor.Position = New Drawing.Point(Screen.PrimaryScreen.Bounds.Width - 1, Screen.PrimaryScreen.Bounds.Height - 1)
        ' Exceptions thrown on the UI thread during pumping are collected here instead of ending
        ' the process.
        AddHandler Application.ThreadException, Sub(sender, e) Ui.Errors.Add(e.Exception)
        ' Types are taken by name, and methods by metadata token, which keeps their declaration
        ' order.
        For Each t As Type In GetType(Runner).Assembly.GetTypes().OrderBy(Function(x) x.Name)
            For Each m As MethodInfo In t.GetMethods().Where(Function(x) x.GetCustomAttributes(GetType(FactAttribute), False).Any()).OrderBy(Function(x) x.MetadataToken)
                ' Any argument runs only the tests whose "Type.Method" name contains it.
                If args.Length > 0 AndAlso Not args.Any(Function(a) (t.Name & "." & m.Name).Contains(a)) Then Continue For
                Try
                    ' Each test gets a fresh instance unless it is Shared.
                    m.Invoke(If(m.IsStatic, Nothing, Activator.CreateInstance(t)), Nothing)
                    ' Pumping afterwards lets pending events run, so a late UI exception still
                    ' fails this test.
                    Ui.Pump(100)
                    If Ui.Errors.Count > 0 Then Throw Ui.Errors(0)
                    passed += 1
                    Console.WriteLine("PASS " & t.Name & "." & m.Name)
                Catch ex As Exception
                    failed += 1
                    ' Invoke wraps the test's own exception, so the inner one is reported.
                    Dim inner As Exception = If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
                    Console.WriteLine("FAIL " & t.Name & "." & m.Name & ": " & inner.ToString())
                Finally
                    ' Closing every form and clearing errors keeps one test's failure from leaking
                    ' into the next.
                    Ui.Reset()
                    Ui.Errors.Clear()
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        ' Exit code 1 means at least one failure.
        Return If(failed = 0, 0, 1)
    End Function
End Module
