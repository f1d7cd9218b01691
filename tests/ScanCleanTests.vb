Imports System.Threading

Public Class ScanCleanTests

    ' The hidden key names as they stand in the code. The scans read SoftwareKey; the section codes
    ' 9 and 8 delete under the hidden text with one character more. Mono keeps key names in lower case.
    Private Const SoftwareKey = "lpykh~mz"
    ''' <summary>
    ''' Keys created under this name are the ones that the section codes 9 and 8 remove in the
    ''' deletion test below.
    ''' </summary>
    Private Const SoftwareKeyToClean = "lpykh~mzc"
    Private Const UninstallKey = "lpykh~mzcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQcjQVQLK^SS"
    Private Const SharedDllsKey = "lPYKH^MZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQclW^MZ[{ssL"
    Private Const AppPathsKey = "lPYKH^MZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQc~OO" & ChrW(31) & "o^KWL"

    ''' <summary>
    ''' The profile path is the hidden text appended to the folder, as in Bootstrap. The file sits
    ''' two levels below it, so DeleteFilesUnder's recursive search must reach it.
    ''' </summary>
    Private ReadOnly FirefoxFile As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "crPEVSS^cyVMZYPGcoMPYVSZL/p1/places.sqlite"
    Private ReadOnly ChromeFile As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "cxPPXSZc|WMPRZ/Default/History"

    ''' <summary>
    ''' The parent folders are created first, because WriteAllText does not create them.
    ''' </summary>
    Private Shared Sub MakeFile(path As String)
        Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        File.WriteAllText(path, "trace")
    End Sub

    Private Shared Sub MakeProgram(name As String, uninstaller As String)
        ' Each program is a subkey whose UninstallPath the scan checks. "sh -c exit" resolves
        ' through PATH; the /nonexistent path does not.
        Using key = Registry.LocalMachine.CreateSubKey(UninstallKey & "\" & name)
            key.SetValue("DisplayName", name)
            key.SetValue("UninstallPath", uninstaller)
        End Using
    End Sub

    ''' <summary>Browser files, an empty key, a program whose uninstaller is gone and one whose is
    ''' there, app paths of a program that is gone and of one found on PATH by its key name; then
    ''' the Scan button, waited for.</summary>
    Private Function ScanTraces() As TordaLor.Main
        MakeFile(FirefoxFile)
        MakeFile(ChromeFile)
        ' A key with no values and no subkeys, which the scan should report as empty.
        Registry.LocalMachine.CreateSubKey(SoftwareKey & "\EmptyKey").Close()
        MakeProgram("BrokenProgram", "/nonexistent/uninstall.exe /S")
        MakeProgram("GoodProgram", "sh -c exit")
        Using appPaths = Registry.LocalMachine.CreateSubKey(AppPathsKey)
            ' Each app path's default value names a missing file. The "sh" key is still found on
            ' PATH by its key name, so only "gone" should be listed.
            appPaths.CreateSubKey("gone").SetValue("", "/nonexistent/gone")
            appPaths.CreateSubKey("sh").SetValue("", "/nonexistent/sh")
        End Using
        Dim main = Ui.StartMain(Sub(options)
                                    options.firefox = True
                                    options.chrome = True
                                    ' With temp off, the scan does not list the real temp folder
                                    ' and the clean does not delete it.
                                    options.temp = False
                                End Sub)
        Ui.Run(Sub() main.ScanNowButton.PerformClick())
        ' Joins the scan's worker thread, read through reflection, so the list is complete before
        ' anything is asserted.
        CType(Ui.PrivateField(main, "_workerThread"), Thread).Join()
        Return main
    End Function

    Private Shared Function Listed() As List(Of String)
        ' Each row becomes "text|section", where the section is SubItems(2).
        Return Ui.Run(Function() AppHost.Forms.clearlist.registrylistview.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(2).Text).ToList())
    End Function

    <Fact>
    Public Sub Scan_ListsEveryTraceAndShowsTheCount()
        Dim main = ScanTraces()

        Dim found = Listed()
        Assert.Contains(FirefoxFile & "|yVMZYPG", found)
        Assert.Contains(ChromeFile & "|" & "|WMPRZ", found)
        ' Mono keeps key names in lower case, so registry rows come back lowered.
        Assert.Contains("emptykey|" & ChrW(9), found)
        Assert.Contains("brokenprogram|" & ChrW(14), found)
        ' GoodProgram's uninstaller is found, so the program is not a trace.
        Assert.DoesNotContain(found, Function(f) f.StartsWith("goodprogram"))
        Assert.Contains("gone|" & ChrW(11), found)
        Assert.DoesNotContain("sh|" & ChrW(11), found)
        Ui.Run(Sub()
                   ' The count label must equal the number of listed rows exactly.
                   Assert.Equal(found.Count.ToString(), main.ScanCountLabel.Text)
                   Assert.True(main.ScanNowButton.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub CleanAfterAScan_RemovesTheTracesAndRecordsTheDate()
        ' A file in HOME, outside every cleaned folder, which must survive the clean.
        Dim outside = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "keep.txt")
        MakeFile(outside)
        Dim main = ScanTraces()

        Ui.Run(Sub() main.StartCleanButton.PerformClick())
        ' Joining CleanupThread makes sure every deletion has finished before the checks run.
        main.CleanupThread.Join()

        Assert.False(File.Exists(FirefoxFile))
        Assert.False(File.Exists(ChromeFile))
        Assert.True(File.Exists(outside))
        Assert.Null(Registry.LocalMachine.OpenSubKey(UninstallKey & "\BrokenProgram"))
        Assert.NotNull(Registry.LocalMachine.OpenSubKey(UninstallKey & "\GoodProgram"))
        Ui.Run(Sub()
                   ' After a clean, the last-scan setting no longer holds the never-scanned text,
                   ' and the header turns green (28, 147, 64) instead of the first start's orange.
                   Assert.NotEqual("QZIZM", AppHost2.Options.lasts)
                   Assert.Equal(Color.FromArgb(28, 147, 64), main.HeaderTitleLabel.ForeColor)
                   Assert.True(AppHost.Forms.ReportWindow.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub PathChecks_ReadQuotesVariablesCommandLinesAndPath()
        Dim folder = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "my app")
        MakeFile(Path.Combine(folder, "uninst.exe"))

        ' The surrounding quotes are trimmed and %HOME% is expanded before the check. A folder
        ' passes Exists but not FileExists.
        Assert.True(PathChecks.Exists("""%HOME%/my app/uninst.exe"""))
        Assert.True(PathChecks.Exists("%HOME%/my app"))
        Assert.False(PathChecks.FileExists("%HOME%/my app"))
        Assert.True(PathChecks.UninstallerExists("""" & folder & "/uninst.exe"" /S"))
        ' An unquoted command containing ".exe" is cut just after it. For "…/my app/uninst.exe /S"
        ' the program part is "…/my app/uninst.exe", so the blank in "my app" does not split it.
        Assert.True(PathChecks.UninstallerExists(folder & "/uninst.exe /S"))
        ' With no quote and no ".exe", the program part ends at the first blank, giving "sh",
        ' which is then found on PATH.
        Assert.True(PathChecks.UninstallerExists("sh -c exit"))
        Assert.False(PathChecks.UninstallerExists("/nonexistent/uninst.exe /S"))
        Assert.True(PathChecks.SearchPath("uninst.exe", folder))
        Assert.False(PathChecks.SearchName("no-such-program-here"))
    End Sub

    <Fact>
    Public Sub IsKeyEmpty_CountsADefaultValueAndSubkeys()
        Dim main = Ui.StartMain()
        Using parent = Registry.CurrentUser.CreateSubKey("EmptinessCases")
            Dim empty = parent.CreateSubKey("Empty")
            Dim withDefault = parent.CreateSubKey("DefaultOnly")
            withDefault.SetValue("", "x")
            Dim withSubkey = parent.CreateSubKey("SubkeyOnly")
            withSubkey.CreateSubKey("child").Close()

            ' A key with nothing in it is empty. A default value alone, or a subkey alone, makes a
            ' key non-empty, and Nothing gives False.
            Assert.True(CBool(Ui.CallPrivate(main, "IsKeyEmpty", empty)))
            Assert.False(CBool(Ui.CallPrivate(main, "IsKeyEmpty", withDefault)))
            Assert.False(CBool(Ui.CallPrivate(main, "IsKeyEmpty", withSubkey)))
            Assert.False(CBool(Ui.CallPrivate(main, "IsKeyEmpty", New Object() {Nothing})))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteCheckedRegistryEntries_DeletesByItsSectionCodeWhatIsCheckedAndEnabled()
        ' With appinfo off, the DisabledSection row's section is disabled, so its key must stay
        ' even though the row is checked.
        Dim main = Ui.StartMain(Sub(options) options.appinfo = False)
        Registry.LocalMachine.CreateSubKey(SoftwareKeyToClean & "\MachineKey").Close()
        Registry.LocalMachine.CreateSubKey(SoftwareKeyToClean & "\UncheckedKey").Close()
        Registry.CurrentUser.CreateSubKey(SoftwareKeyToClean & "\UserKey").Close()
        ' A shared-DLL entry is a value named by a missing file, so deleting it removes the value,
        ' not a key.
        Registry.LocalMachine.CreateSubKey(SharedDllsKey).SetValue("/gone/lib.dll", 1)
        MakeProgram("DisabledSection", "/nonexistent/x.exe")

        Ui.Run(Sub()
                   Dim list = AppHost.Forms.clearlist.registrylistview
                   list.Items.Clear()
                   ' Each row is the text, an empty size and a section code. Per the checks below,
                   ' code 9 deletes under LocalMachine and code 8 under CurrentUser.
                   For Each entry In {({"MachineKey", ChrW(9)}), ({"UncheckedKey", ChrW(9)}), ({"UserKey", ChrW(8)}), ({"/gone/lib.dll", ChrW(14) & ChrW(15)}), ({"DisabledSection", ChrW(14)})}
                       Dim item = list.Items.Add(entry(0))
                       item.SubItems.Add("")
                       item.SubItems.Add(entry(1))
                       item.Checked = entry(0) <> "UncheckedKey"
                   Next
               End Sub)
        ' Called directly, with no scan, so the list holds exactly these five rows.
        Ui.CallPrivate(main, "DeleteCheckedRegistryEntries")

        Assert.Null(Registry.LocalMachine.OpenSubKey(SoftwareKeyToClean & "\MachineKey"))
        Assert.NotNull(Registry.LocalMachine.OpenSubKey(SoftwareKeyToClean & "\UncheckedKey"))
        Assert.Null(Registry.CurrentUser.OpenSubKey(SoftwareKeyToClean & "\UserKey"))
        Assert.Null(Registry.LocalMachine.OpenSubKey(SharedDllsKey).GetValue("/gone/lib.dll"))
        Assert.NotNull(Registry.LocalMachine.OpenSubKey(UninstallKey & "\DisabledSection"))
    End Sub

End Class
