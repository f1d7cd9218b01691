Imports System.Threading

''' <summary>Runs the programs the way a user starts them, inside the scratch profile the README's
''' test command sets up (HOME, TMPDIR, MONO_REGISTRY_PATH, stubs/ first on PATH).</summary>
Public Module Scratch

    Public Function StartProgram(exe As String, ParamArray args As String()) As Process
        If String.IsNullOrEmpty(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH")) Then
            Throw New InvalidOperationException("Run the tests with the README's command: HOME, TMPDIR and MONO_REGISTRY_PATH must point at a scratch folder.")
        End If
        Dim info As New ProcessStartInfo("mono", String.Join(" ", {"""" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe) & """"}.Concat(args)))
        info.UseShellExecute = False
        Return Process.Start(info)
    End Function

    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 30) As Boolean
        Dim until = DateTime.Now.AddSeconds(seconds)
        While DateTime.Now < until
            If condition() Then Return True
            Thread.Sleep(200)
        End While
        Return condition()
    End Function

End Module
