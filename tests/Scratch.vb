Imports System.Threading

''' <summary>Runs the programs the way a user starts them, inside the scratch profile the README's
''' test command sets up (HOME, TMPDIR, MONO_REGISTRY_PATH, stubs/ first on PATH).</summary>
Public Module Scratch

    ''' <summary>Starts the program with the arguments given; given a home, with that folder as its
    ''' user profile; given options for mono, with what they print on its standard output.</summary>
    Public Function StartProgram(exe As String, Optional home As String = Nothing, Optional monoOptions As String = "", Optional arguments As String = "") As Process
        If String.IsNullOrEmpty(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH")) Then
            Throw New InvalidOperationException("Run the tests with the README's command: HOME, TMPDIR and MONO_REGISTRY_PATH must point at a scratch folder.")
        End If
        Dim info As New ProcessStartInfo("mono", monoOptions & " """ & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe) & """ " & arguments)
        info.UseShellExecute = False
        info.RedirectStandardOutput = monoOptions <> ""
        If home IsNot Nothing Then info.EnvironmentVariables("HOME") = home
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
