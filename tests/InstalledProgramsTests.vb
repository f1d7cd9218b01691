Public Class InstalledProgramsTests

    ' The key and value names InstalledProgramsForm reads, as they stand in the code: it lists the
    ' subkeys of ProgramsKey and reads each one's values at ProgramsKey & "c" & name; "." in a file
    ' name is ChrW(17) there, and "{" (of an installer package's command) is "D".
    Private Const ProgramsKey = "lPYKH^MZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQcjQVQLK^SS"
    ' The second list it reads, there as on a 64-bit Windows; where it is missing, the form's
    ' On Error Resume Next lists the last program of the first list once more.
    Private Const RunOnceKey = "lpykh~mzchPH" & ChrW(9) & ChrW(11) & ChrW(12) & ChrW(13) & "qP[ZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQcjQVQLK^SS"
    Private ReadOnly Home As String = Environment.GetEnvironmentVariable("HOME")

    Private Shared Sub MakeProgram(list As String, name As String, uninstaller As String)
        Registry.LocalMachine.CreateSubKey(list & "\" & name).Close()
        Using key = Registry.LocalMachine.CreateSubKey(list & "c" & name)
            key.SetValue("{VLOS^Fq^RZ", name)
            key.SetValue("jQvQLK^SSlKMVQX", uninstaller)
            key.SetValue("Publisher", name & " Ltd")
            key.SetValue("zLKVR^KZ[lVEZ", 1234)
            key.SetValue("{VLOS^FiZMLVPQ", "2.1")
            key.SetValue("vQLK^SS{^KZ", "20240115")
        End Using
    End Sub

    ''' <summary>The program of the list read last has no version and no install date.</summary>
    Private Shared Function StripLastRead(list As String) As String
        Dim last = Registry.LocalMachine.OpenSubKey(list).GetSubKeyNames().Last()
        Using key = Registry.LocalMachine.OpenSubKey(list & "c" & last, True)
            key.DeleteValue("{VLOS^FiZMLVPQ")
            key.DeleteValue("vQLK^SS{^KZ")
            Return CStr(key.GetValue("{VLOS^Fq^RZ"))
        End Using
    End Function

    ''' <summary>An uninstaller that records its arguments and removes its program's keys from the
    ''' list, as Mono keeps them (names in lower case).</summary>
    Private Function MakeUninstaller(list As String, name As String) As String
        Dim script = Path.Combine(Home, "uninst-" & name)
        Dim keyFolder = "$MONO_REGISTRY_PATH/LocalMachine/" & list.ToLower().Replace("\", "/")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & script & ".args""" & vbLf &
                          "rm -rf """ & keyFolder & "/" & name & """ """ & keyFolder & "c" & name & """" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Return script
    End Function

    ''' <summary>Closes the message box that is up, if one is (Mono's MessageBoxForm).</summary>
    Private Shared Function CloseMessageBox() As Boolean
        Dim box = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
        If box IsNot Nothing Then box.BeginInvoke(New MethodInvoker(AddressOf box.Close))
        Return box IsNot Nothing
    End Function

    <Fact>
    Public Sub ListsProgramsAndUninstallsTheCheckedOneAndTheSelectedOne()
        ' Outside the scratch folder, whose name may hold the hidden "{" ("D") that sends a command
        ' down the installer-package branch, which does not cut the program part.
        Dim dotted = "/nonexistent/app" & ChrW(17) & "d/uninst-c" & ChrW(17) & "ZGZ"
        Dim gone = "/nonexistent/uninst-d"
        MakeProgram(ProgramsKey, "ProgA", MakeUninstaller(ProgramsKey, "proga") & " /XDa")
        MakeProgram(RunOnceKey, "ProgB", MakeUninstaller(RunOnceKey, "progb") & " /XDb")
        MakeProgram(ProgramsKey, "ProgC", """" & dotted & """ /S")
        MakeProgram(RunOnceKey, "ProgD", gone & " /S")
        Dim bare = {StripLastRead(ProgramsKey), StripLastRead(RunOnceKey)}
        Dim main = Ui.StartMain()

        Ui.CallPrivate(main, "OpenInstalledPrograms", main.Label27, EventArgs.Empty)
        Ui.Run(Sub()
                   Dim window = Application.OpenForms.OfType(Of InstalledProgramsForm)().Single()
                   Dim list = window.ProgramListView
                   Dim row = Function(i As Integer) list.Items(i).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray()
                   Assert.Equal({"ProgA", "ProgB", "ProgC", "ProgD"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                   For i = 0 To 3
                       Dim expected = If(bare.Contains(list.Items(i).Text), {"", ""}, {"2.1", "15" & ChrW(18) & "01" & ChrW(18) & "2024"})
                       Assert.Equal({list.Items(i).Text & " Ltd", "1234" & ChrW(31) & "t]"}.Concat(expected), row(i).Skip(1).Take(4))
                   Next
                   Assert.Equal({dotted, gone}, {row(2)(5), row(3)(5)})

                   list.Items(0).Checked = True
                   window.UninstallButton.PerformClick()
                   Assert.Equal({"ProgB", "ProgC", "ProgD"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                   list.Items(0).Selected = True
                   window.RemoveMenuItem.PerformClick()
                   Assert.Equal({"ProgC", "ProgD"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
               End Sub)
        ' An uninstaller that is gone: its error is shown and the program stays listed.
        Dim closer = Threading.Tasks.Task.Run(Function() Scratch.WaitFor(AddressOf CloseMessageBox, 10))
        Ui.Run(Sub()
                   Dim list = Application.OpenForms.OfType(Of InstalledProgramsForm)().Single().ProgramListView
                   list.Items(1).Selected = True
                   Application.OpenForms.OfType(Of InstalledProgramsForm)().Single().RemoveMenuItem.PerformClick()
                   Assert.Equal({"ProgC", "ProgD"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
               End Sub)
        Assert.True(closer.Result, "no message was shown")
        Assert.Equal("/XDa", File.ReadAllText(Path.Combine(Home, "uninst-proga.args")).Trim())
        Assert.Equal("/XDb", File.ReadAllText(Path.Combine(Home, "uninst-progb.args")).Trim())
    End Sub

End Class
