Imports System.IO
Imports System.Security.Principal

Namespace ___codefort
''' <summary>
''' Existence checks of the paths the registry scans read. A path may hold environment variables
''' and stand in quotes.
''' </summary>
Friend NotInheritable Class PathChecks

    Private Shared Function Expand(ByVal path As String) As String
        Return Environment.ExpandEnvironmentVariables(path).Trim().Trim(""""c)
    End Function

    Public Shared Function FileExists(ByVal path As String) As Boolean
        Return File.Exists(Expand(path))
    End Function

    Public Shared Function DirectoryExists(ByVal path As String) As Boolean
        Return Directory.Exists(Expand(path))
    End Function

    ''' <summary>A file or a folder.</summary>
    Public Shared Function Exists(ByVal path As String) As Boolean
        Return FileExists(path) OrElse DirectoryExists(path)
    End Function

    Public Shared Function PathExists(ByVal path As String) As Boolean
        Return Exists(path)
    End Function

    ''' <summary>An uninstall command's program part and its arguments: the program is the quoted
    ''' part, else what runs up to the first ".exe", else up to the first blank.</summary>
    Public Shared Function SplitCommand(ByVal command As String) As String()
        command = command.Trim()
        Dim programEnd As Integer = command.Length
        If command.StartsWith("""") AndAlso command.IndexOf(""""c, 1) > 0 Then
            programEnd = command.IndexOf(""""c, 1) + 1
        ElseIf command.ToLower().Contains(".exe") Then
            programEnd = command.ToLower().IndexOf(".exe") + 4
        ElseIf command.Contains(" ") Then
            programEnd = command.IndexOf(" "c)
        End If
        Return {command.Substring(0, programEnd).Trim(""""c), command.Substring(programEnd).Trim()}
    End Function

    ''' <summary>The program part of an uninstall command, found as it is or on PATH.</summary>
    Public Shared Function UninstallerExists(ByVal command As String) As Boolean
        Return SearchName(SplitCommand(Environment.ExpandEnvironmentVariables(command))(0))
    End Function

    ''' <summary>The file in the folder.</summary>
    Public Shared Function SearchPath(ByVal fileName As String, ByVal folder As String) As Boolean
        Return FileExists(Path.Combine(Expand(folder), Expand(fileName)))
    End Function

    ''' <summary>The file as it is, else in one of the folders on PATH.</summary>
    Public Shared Function SearchName(ByVal fileName As String) As Boolean
        If FileExists(fileName) Then Return True
        For Each folder As String In Environment.GetEnvironmentVariable("PATH").Split(System.IO.Path.PathSeparator)
            If folder <> "" AndAlso SearchPath(fileName, folder) Then Return True
        Next
        Return False
    End Function

    ''' <summary>True when the program runs with administrator rights.</summary>
    Public Shared Function IsAdministrator() As Boolean
        Return New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator)
    End Function

End Class
End Namespace
