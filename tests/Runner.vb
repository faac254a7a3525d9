Imports System.Reflection

''' <summary>
''' Runs every public Sub named Test* of the classes named *Tests, in name order, on one STA
''' thread that also owns the program's main window. Arguments filter tests by name.
''' </summary>
Public Class Runner

    <STAThread()> _
    Public Shared Function Main(ByVal args As String()) As Integer
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Free.mdb"))
        Dim passed, failed As Integer
        For Each t As Type In GetType(Runner).Assembly.GetTypes().OrderBy(Function(x) x.Name)
            If Not t.Name.EndsWith("Tests") Then Continue For
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static).OrderBy(Function(x) x.Name)
                If Not m.Name.StartsWith("Test") Then Continue For
                Dim name As String = t.Name & "." & m.Name
                If args.Length > 0 AndAlso Not args.Any(Function(a) name.Contains(a)) Then Continue For
                Try
                    H.Reset()
                    m.Invoke(If(m.IsStatic, Nothing, Activator.CreateInstance(t)), Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & name)
                Catch ex As Exception
                    failed += 1
                    Dim inner As Exception = If(ex.InnerException, ex)
                    Console.WriteLine("FAIL " & name & ": " & inner.Message & vbLf & inner.StackTrace)
                Finally
                    H.Cleanup()
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function
End Class
