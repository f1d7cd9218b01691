''' <summary>
''' Uninstalls a cleaner program as soon as the hidden form loads, then exits. It stops the
''' program's process and removes its autostart entry, its uninstall registry entry, its shortcuts
''' and its per-user data folders. Each step has its own Try, so one failure does not stop the rest,
''' and only a failed uninstall-entry removal is reported. Last, an elevated, hidden cmd.exe deletes
''' the folder this executable runs from.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Root of the drive the executable starts from, e.g. "C:\" for a program under C:\Program
    ''' Files.
    ''' </summary>
    Dim cdrive As String = System.IO.Path.GetPathRoot(Application.StartupPath)
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowInTaskbar = False
        Hide()
        Try
            Dim proc As Diagnostics.Process
            For Each proc In Process.GetProcesses
                ' Names are compared exactly and without the ".exe" extension; one failed Kill
                ' ends the whole loop through the outer Try.
                If proc.ProcessName = "Telvevik Personal Cleaner" Then
                    proc.Kill()
                End If
            Next
        Catch ex As Exception
        End Try
        Dim osline As String = My.Computer.Info.OSFullName
        ' The OS name chooses the autostart kind: a Run value when the name contains "XP", a
        ' scheduled task otherwise.
        If osline.Contains("XP") Then
            Try
                My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True).DeleteValue("Cleanerstart", False)
            Catch ex As Exception
            End Try
        Else
            Try
                Shell("SchTasks /Delete /TN ""Telvevik Personal Cleaner startup"" /F", vbHide)
            Catch ex As Exception
            End Try
            Try
                ' Without the recursive flag only an empty folder is removed; a non-empty one
                ' throws and stays.
                IO.Directory.Delete(cdrive & ("telvevik\"))
            Catch ex As Exception
            End Try
        End If
        ' Without administrator rights this fails; an entry already gone is no failure.
        Dim failure As String = Nothing
        Try
            ' ?. skips the delete when the key cannot be opened, and False makes an absent subkey
            ' no error.
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall", True)?.DeleteSubKey( _
                "Telvevik Personal Cleaner", False)
        Catch ex As Exception
            failure = ex.Message
        End Try
        Try
            Dim startm As String = Environment.GetFolderPath(Environment.SpecialFolder.StartMenu)
            IO.File.Delete(startm & "\Telvevik Personal Cleaner.lnk")
        Catch ex As Exception
        End Try
        Try
            Dim deskk As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            IO.File.Delete(deskk & "\Telvevik Personal Cleaner.lnk")
        Catch ex As Exception
        End Try
        Try
            Dim locapp As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
            Dim subdir As String
            For Each subdir In IO.Directory.GetDirectories(locapp)
                ' Matches on case-sensitive folder-name prefixes, and each match is deleted with
                ' all its contents.
                If IO.Path.GetFileName(subdir).StartsWith(("TordaLor")) Or IO.Path.GetFileName(subdir).StartsWith(("Telvevik_Personal_Cleaner")) Then
                    IO.Directory.Delete(subdir, True)
                End If
            Next
        Catch ex As Exception

        End Try
        ' Success unless the uninstall entry stays; the other steps swallow their own errors. The
        ' folder deletion waits until the message is dismissed.
        If failure Is Nothing Then
            MsgBox("Telvevik Personal Cleaner has been uninstalled successfully", MsgBoxStyle.Information)
        Else
            MsgBox("Telvevik Personal Cleaner could not be uninstalled: " & failure, MsgBoxStyle.Critical)
        End If
        Try
            Dim syscmd As String = Environment.GetFolderPath(Environment.SpecialFolder.SystemX86)
            Dim cmdstart As New System.Diagnostics.ProcessStartInfo
            ' "runas" needs UseShellExecute and asks for elevation; a declined prompt throws here
            ' and the folder stays.
            cmdstart.Verb = "runas"
            cmdstart.UseShellExecute = True
            cmdstart.WindowStyle = ProcessWindowStyle.Hidden
            ' The ping only waits about a second so this process can exit and release its folder
            ' before RD removes it.
            cmdstart.Arguments = "/C ping 192.0.2.2 -n 1 -w 1000 > nul&RD /S /Q """ & Application. _
                StartupPath & """"
            cmdstart.FileName = syscmd & ("\cmd.exe")
            Process.Start(cmdstart)
        Catch ex As Exception
        End Try
        Application.Exit()
    End Sub
End Class
