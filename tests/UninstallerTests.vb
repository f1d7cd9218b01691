Imports Microsoft.Win32

''' <summary>
''' Starts Unin.exe in the scratch profile, where the registry is kept as files under
''' MONO_REGISTRY_PATH.
''' </summary>
Public Class UninstallerTests

    <Fact>
    Public Sub StartedAsAUserDoes_RemovesEveryTraceAndKeepsOtherFolders()
        Dim home = Environment.GetEnvironmentVariable("HOME")
        Dim locapp = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        Dim desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Dim task = Path.Combine(home, ".schtasks", "Telvevik Personal Cleaner startup")
        Dim lnk = Path.Combine(desktop, "Telvevik Personal Cleaner.lnk")
        ' Both settings folders must go; the first gets a user.config, so removing it means
        ' removing a non-empty folder.
        Dim settingsDirs = {Path.Combine(locapp, "Telvevik_Personal_Cleaner_Url_x"), Path.Combine(locapp, "TordaLor")}
        ' A sibling folder that must survive, so the removal stays limited to the program's own
        ' folders.
        Dim otherDir = Path.Combine(locapp, "KeepMe")
        ' The desktop and .schtasks folders are created as well, since the scratch profile may not
        ' have them.
        For Each d In settingsDirs.Concat({otherDir, Path.GetDirectoryName(task), desktop})
            Directory.CreateDirectory(d)
        Next
        File.WriteAllText(Path.Combine(settingsDirs(0), "user.config"), "x")
        File.WriteAllText(task, "/Create")
        File.WriteAllText(lnk, "")
        Const uninstallKey = "Software\Microsoft\Windows\CurrentVersion\Uninstall\Telvevik Personal Cleaner"
        ' CreateSubKey returns an open key, so it is closed at once.
        Registry.LocalMachine.CreateSubKey(uninstallKey).Close()

        Using unin = Scratch.StartProgram("Unin.exe")
            Assert.True(Scratch.WaitFor(Function() Not File.Exists(lnk) AndAlso Not Directory.Exists(settingsDirs(0))), "traces were not removed")
            Assert.True(Scratch.WaitFor(Function() Not File.Exists(task)), "the scheduled task stays")
            Assert.False(Directory.Exists(settingsDirs(1)))
            Assert.Null(Registry.LocalMachine.OpenSubKey(uninstallKey))
            Assert.True(Directory.Exists(otherDir))
            ' Its message box is up: the process waits on it.
            Assert.False(unin.HasExited)
            ' Killed, because the process is waiting on its message box.
            unin.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub AnUninstallEntryItMayNotRemove_IsReportedAsAFailure()
        ' As without administrator rights: the machine's uninstall list cannot be changed (chattr +i).
        Const uninstallKey = "Software\Microsoft\Windows\CurrentVersion\Uninstall\Telvevik Personal Cleaner"
        Registry.LocalMachine.CreateSubKey(uninstallKey).Close()
        ' The uninstall list's folder in the registry store, written in lower case.
        Dim list = Path.Combine(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH"), "LocalMachine/software/microsoft/windows/currentversion/uninstall")
        ' Starts chattr on the folder; +i makes it immutable, so its entries cannot be removed.
        Dim chattr = Function(flag As String) Process.Start("chattr", flag & " """ & list & """")
        Using locked = chattr("+i")
            locked.WaitForExit()
            ' Exit code 0 is required, so the test fails here if the flag could not be set.
            Assert.Equal(0, locked.ExitCode)
        End Using
        Try
            ' The message it shows, read from mono's trace of the message box.
            Using unin = Scratch.StartProgram("Unin.exe", monoOptions:="--trace=M:System.Windows.Forms.MessageBox:Show")
                ' Reads on another task so the blocking ReadLine can be bounded by the 30 s wait;
                ' it returns Nothing if the output ends without a MessageBox:Show line.
                Dim shown = Threading.Tasks.Task.Run(Function()
                                                         Dim line = unin.StandardOutput.ReadLine()
                                                         While line IsNot Nothing AndAlso Not line.Contains("MessageBox:Show")
                                                             line = unin.StandardOutput.ReadLine()
                                                         End While
                                                         Return line
                                                     End Function)
                Assert.True(shown.Wait(30000), "no message was shown")
                ' Killed before Result is read, since the process waits on its message box.
                unin.Kill()
                Assert.Contains("could not be uninstalled", shown.Result)
            End Using
            ' The entry must still exist, which confirms the failure that was reported.
            Using entry = Registry.LocalMachine.OpenSubKey(uninstallKey)
                Assert.NotNull(entry)
            End Using
        Finally
            ' In Finally, so later tests can change the uninstall list again.
            chattr("-i").WaitForExit()
        End Try
    End Sub

End Class
