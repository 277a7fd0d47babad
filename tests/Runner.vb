' Runs every Public Sub named Test* of the test modules, each on its own, and prints the count.
Public Module Runner
    <STAThread()>
    Public Sub Main()
        Dim passed, failed As Integer
        For Each t As Type In GetType(Runner).Assembly.GetTypes()
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.Static).Where(Function(x) x.Name.StartsWith("Test")).OrderBy(Function(x) x.MetadataToken)
                Messages.Clear()
                Try
                    m.Invoke(Nothing, Nothing)
                    passed += 1
                    Console.WriteLine("ok    " & t.Name & "." & m.Name)
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL  " & t.Name & "." & m.Name & ": " & ex.InnerException.ToString())
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Console.Out.Flush()
        ' Ends at once: Mono's finalizers of the dialogs that had an owner fail at shutdown.
        _exit(If(failed = 0, 0, 1))
    End Sub

    <Runtime.InteropServices.DllImport("libc")>
    Private Sub _exit(ByVal status As Integer)
    End Sub
End Module
