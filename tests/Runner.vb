''' <summary>
''' Runs every public Sub of the classes named ...Tests on this one thread, the thread that owns
''' the forms, each in a fresh working folder, also the user's application-data folder (where the
''' favourites file lands), with the settings reset, and ends with the line "N passed, N failed".
''' </summary>
Module Runner
    Function Main() As Integer
        Dim passed As Integer = 0
        Dim failed As Integer = 0
        Dim home As String = Directory.GetCurrentDirectory()
        For Each t As Type In GetType(Runner).Assembly.GetTypes().Where(Function(x) x.Name.EndsWith("Tests")).OrderBy(Function(x) x.Name)
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                Dim work As String = Path.Combine(Path.GetTempPath(), "browser-test-" & Guid.NewGuid().ToString("N"))
                Directory.CreateDirectory(work)
                Directory.SetCurrentDirectory(work)
                System.Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", work)
                My.MySettings.Default.Reset()
                Try
                    m.Invoke(Activator.CreateInstance(t), Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & t.Name & "." & m.Name)
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & t.Name & "." & m.Name & ": " & ex.InnerException.ToString())
                Finally
                    Harness.CloseAll()
                    Directory.SetCurrentDirectory(home)
                    Directory.Delete(work, True)
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function
End Module
