Imports System.Diagnostics
Imports System.Reflection

''' <summary>
''' Marks a test. Every test runs in a child process of its own on a fresh settings folder (HOME),
''' under a single-byte English locale, so that the default code page is Windows-1252 as on Windows,
''' unless Locale names another.
''' </summary>
<AttributeUsage(AttributeTargets.Method)>
Public Class TestAttribute
    Inherits Attribute
    ''' <summary>
    ''' An ISO-8859-1 English locale by default. A test that needs another encoding names it here.
    ''' </summary>
    Public Property Locale As String = "en_GB.ISO-8859-1"
End Class

Module Runner
    <STAThread>
    Function Main(args As String()) As Integer
        ' When EDITOR_TEST is set, this process is the child for a single test. RunOne ends the
        ' process itself.
        Dim one = Environment.GetEnvironmentVariable("EDITOR_TEST")
        If Not String.IsNullOrEmpty(one) Then Return RunOne(one)

        Dim passed = 0, failed = 0
        For Each t In Tests()
            ' Arguments are name prefixes, so "J13" runs J13_ and J13b_.
            If args.Length > 0 AndAlso Not args.Any(Function(a) t.Name.StartsWith(a)) Then Continue For
            Dim output = ""
            If RunChild(t, output) Then
                passed += 1
                Console.WriteLine("ok    " & t.Name)
            Else
                failed += 1
                Console.WriteLine("FAIL  " & t.Name & vbLf & output)
            End If
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function

    Function Tests() As IEnumerable(Of MethodInfo)
        ' Public shared methods with TestAttribute, from every type in this assembly. Ordinal
        ' order puts J13_ before J13b, since '_' sorts before 'b'.
        Return GetType(Runner).Assembly.GetTypes().SelectMany(Function(t) t.GetMethods(BindingFlags.Public Or BindingFlags.Static)) _
            .Where(Function(m) m.GetCustomAttribute(Of TestAttribute)() IsNot Nothing).OrderBy(Function(m) m.Name, StringComparer.Ordinal)
    End Function

    Function RunChild(t As MethodInfo, ByRef output As String) As Boolean
        ' A new GUID folder per test serves as HOME and TMPDIR, so no settings or files carry over
        ' between tests.
        Dim home = Path.Combine(Path.GetTempPath(), "editor-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(home, "Desktop"))
        Directory.CreateDirectory(Path.Combine(home, "Documents"))
        ' Output goes to a file: programs that the test starts keep it open after the test ends.
        Dim log = Path.Combine(home, "test.log")
        ' exec replaces sh with mono, so p is the test process itself and Kill after a timeout
        ' reaches it.
        Dim psi As New ProcessStartInfo("sh", "-c 'exec mono """ & GetType(Runner).Assembly.Location & """ >""" & log & """ 2>&1'") With {
            .UseShellExecute = False, .WorkingDirectory = home}
        psi.EnvironmentVariables("HOME") = home
        psi.EnvironmentVariables("TMPDIR") = home
        psi.EnvironmentVariables("EDITOR_TEST") = t.Name
        ' With LC_ALL and LANGUAGE removed, LANG alone sets the locale. Removing http_proxy leaves
        ' only tests that set it talking to a server.
        For Each v In {"LC_ALL", "LANGUAGE", "http_proxy"}
            psi.EnvironmentVariables.Remove(v)
        Next
        psi.EnvironmentVariables("LANG") = t.GetCustomAttribute(Of TestAttribute)().Locale
        Dim p = Process.Start(psi)
        ' Each test gets three minutes.
        Dim ok = p.WaitForExit(180000)
        If Not ok Then p.Kill() : p.WaitForExit()
        ' Kills leftover Editor.exe processes started from this folder, and any window manager, so
        ' they cannot disturb the next test. [/\\] matches either path separator.
        Process.Start("pkill", "-f """ & Path.GetDirectoryName(GetType(Runner).Assembly.Location) & "[/\\]Editor.exe""").WaitForExit()
        Process.Start("pkill", "-f ""openbox --sm-disable""").WaitForExit()
        output = File.ReadAllText(log) & If(ok, "", "timed out" & vbLf)
        ok = ok AndAlso p.ExitCode = 0
        Try
            ' Deleting the folder is best effort, since leftover programs may still hold files in
            ' it.
            Directory.Delete(home, True)
        Catch
        End Try
        Return ok
    End Function

    Function RunOne(name As String) As Integer
        Dim t = Tests().First(Function(m) m.Name = name)
        Try
            t.Invoke(Nothing, Nothing)
            Harness.Finish()
        Catch ex As TargetInvocationException
            ' Invoke wraps the test's exception, so the inner one is reported instead of the
            ' wrapper.
            Harness.Errors.Add(ex.InnerException.ToString())
        Catch ex As Exception
            Harness.Errors.Add(ex.ToString())
        End Try
        For Each e In Harness.Errors
            Console.WriteLine(e)
        Next
        Console.Out.Flush()
        ' Environment.Exit ends the process even if forms or threads are still running, so the
        ' Return below never runs.
        Environment.Exit(If(Harness.Errors.Count = 0, 0, 1))
        Return 0
    End Function
End Module
