Imports Microsoft.Win32

Public Class UninstallerTests

    <Fact>
    Public Sub U1_StartedAsAUserDoes_RemovesEveryTraceAndKeepsOtherFolders()
        Dim home = Environment.GetEnvironmentVariable("HOME")
        Dim locapp = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        Dim desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Dim task = Path.Combine(home, ".schtasks", "Telvevik Personal Cleaner startup")
        Dim lnk = Path.Combine(desktop, "Telvevik Personal Cleaner.lnk")
        Dim settingsDirs = {Path.Combine(locapp, "Telvevik_Personal_Cleaner_Url_x"), Path.Combine(locapp, "TordaLor")}
        Dim otherDir = Path.Combine(locapp, "KeepMe")
        For Each d In settingsDirs.Concat({otherDir, Path.GetDirectoryName(task), desktop})
            Directory.CreateDirectory(d)
        Next
        File.WriteAllText(Path.Combine(settingsDirs(0), "user.config"), "x")
        File.WriteAllText(task, "/Create")
        File.WriteAllText(lnk, "")
        Const uninstallKey = "Software\Microsoft\Windows\CurrentVersion\Uninstall\Telvevik Personal Cleaner"
        Registry.LocalMachine.CreateSubKey(uninstallKey).Close()

        Using unin = Scratch.StartProgram("Unin.exe")
            Assert.True(Scratch.WaitFor(Function() Not File.Exists(lnk) AndAlso Not Directory.Exists(settingsDirs(0))), "traces were not removed")
            Assert.True(Scratch.WaitFor(Function() Not File.Exists(task)), "the scheduled task stays")
            Assert.False(Directory.Exists(settingsDirs(1)))
            Assert.Null(Registry.LocalMachine.OpenSubKey(uninstallKey))
            Assert.True(Directory.Exists(otherDir))
            ' Its message box is up: the process waits on it.
            Assert.False(unin.HasExited)
            unin.Kill()
        End Using
    End Sub

End Class
