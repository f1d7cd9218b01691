Public Class InstalledProgramsTests

    ' The key and value names InstalledProgramsForm reads, as they stand in the code: it lists the
    ' subkeys of ProgramsKey and reads each one's values at ProgramsKey & "c" & name; "." in a file
    ' name is ChrW(17) there.
    Private Const ProgramsKey = "lPYKH^MZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQcjQVQLK^SS"
    ' The second list it reads, there as on a 64-bit Windows; where it is missing, the form's
    ' On Error Resume Next lists the last program of the first list once more.
    Private Const RunOnceKey = "lpykh~mzchPH" & ChrW(9) & ChrW(11) & ChrW(12) & ChrW(13) & "qP[ZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQcjQVQLK^SS"

    Private Shared Sub MakeProgram(name As String, uninstaller As String)
        Registry.LocalMachine.CreateSubKey(ProgramsKey & "\" & name).Close()
        Using key = Registry.LocalMachine.CreateSubKey(ProgramsKey & "c" & name)
            key.SetValue("{VLOS^Fq^RZ", name)
            key.SetValue("jQvQLK^SSlKMVQX", uninstaller)
            key.SetValue("Publisher", name & " Ltd")
            key.SetValue("zLKVR^KZ[lVEZ", 1234)
            key.SetValue("{VLOS^FiZMLVPQ", "2.1")
            key.SetValue("vQLK^SS{^KZ", "20240115")
        End Using
    End Sub

    <Fact>
    Public Sub M6_ListsProgramsAndUninstallsTheCheckedOne()
        Dim home = Environment.GetEnvironmentVariable("HOME")
        Dim script = Path.Combine(home, "uninst-a" & ChrW(17) & "exe")
        ' The program's uninstaller removes its own keys, as Mono keeps them (names in lower case).
        Dim keyFolder = "$MONO_REGISTRY_PATH/LocalMachine/" & ProgramsKey.ToLower().Replace("\", "/")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "rm -rf """ & keyFolder & "/proga"" """ & keyFolder & "cproga""" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Registry.LocalMachine.CreateSubKey(RunOnceKey).Close()
        MakeProgram("ProgA", script)
        MakeProgram("ProgB", Path.Combine(home, "uninst-b" & ChrW(17) & "exe"))
        Dim main = Ui.StartMain()

        Ui.CallPrivate(main, "OpenInstalledPrograms", main.Label27, EventArgs.Empty)
        Ui.Run(Sub()
                   Dim window = Application.OpenForms.OfType(Of InstalledProgramsForm)().Single()
                   Dim list = window.ProgramListView
                   Assert.Equal({"ProgA", "ProgB"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                   Assert.Equal({"ProgA", "ProgA Ltd", "1234" & ChrW(31) & "t]", "2.1", "15" & ChrW(18) & "01" & ChrW(18) & "2024", script},
                                list.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
                   list.Items(0).Checked = True
                   window.UninstallButton.PerformClick()
                   Assert.Equal({"ProgB"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
               End Sub)
        Assert.Null(Registry.LocalMachine.OpenSubKey(ProgramsKey & "\ProgA"))
    End Sub

End Class
