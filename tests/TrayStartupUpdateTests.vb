''' <summary>
''' Tests the main window through Ui, which runs it on the forms' thread, with each test starting
''' from settings freshly saved by Ui.StartMain. The tests check that closing hides to the tray only
''' when trayicon is set, and that the tray menu's close exits anyway. Startup registration is
''' checked through a task file under the home's .schtasks folder, which the cleaner creates and
''' Unin.exe removes. The update check is checked through the header label's text once it turns
''' enabled.
''' </summary>
Public Class TrayStartupUpdateTests

    <Fact>
    Public Sub ClosingHidesToTheTrayWhenSetAndSavesSettings()
        Dim main = Ui.StartMain(Sub(options) options.trayicon = True)
        Ui.Run(Sub()
                   ' Set only in memory before Close, so that after Reload it reads "kept" only if
                   ' Close saved the settings.
                   AppHost2.Options.serial = "kept"
                   main.Close()
                   Assert.False(main.IsDisposed)
                   Assert.False(main.Visible)
                   AppHost2.Options.Reload()
                   Assert.Equal("kept", AppHost2.Options.serial)
                   main.OpenToolStripMenuItem.PerformClick()
                   Assert.True(main.Visible)
               End Sub)

        ' StartMain disposes the hidden window and saves defaults with the tray off, so this Close
        ' must dispose the form.
        main = Ui.StartMain()
        Ui.Run(Sub()
                   main.Close()
                   Assert.True(main.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub TrayMenuClose_ExitsEvenWithTheTraySet()
        Dim main = Ui.StartMain(Sub(options) options.trayicon = True)
        ' Ends the forms' loop; WaitForExit joins that thread before checking disposal.
        Ui.Run(Sub() main.CloseToolStripMenuItem.PerformClick())
        Ui.WaitForExit()
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub StartupRegistration_OnFirstStart_IsWhatTheUninstallerRemoves()
        ' A fresh home per run, so no task file is left from an earlier run.
        Dim home = Path.Combine(Environment.GetEnvironmentVariable("TMPDIR"), "startup-" & Guid.NewGuid().ToString("N"))
        Dim task = Path.Combine(home, ".schtasks", "Telvevik Personal Cleaner startup")

        Using cleaner = Scratch.StartProgram("Telvevik Personal Cleaner.exe", home)
            Try
                Assert.True(Scratch.WaitFor(Function() File.Exists(task)), "no task was created")
                Assert.Contains("Telvevik Personal Cleaner.exe' " & ChrW(18) & "]PPK", File.ReadAllText(task))
            Finally
                ' In Finally, so a failed assert still stops the cleaner.
                If Not cleaner.HasExited Then cleaner.Kill()
            End Try
        End Using

        ' Same home, so the uninstaller finds the cleaner's task file.
        Using unin = Scratch.StartProgram("Unin.exe", home)
            Assert.True(Scratch.WaitFor(Function() Not File.Exists(task)), "the task stays")
            unin.Kill()
        End Using
    End Sub

    ''' <summary>The update check runs behind the licence: the test itself turns pro on.</summary>
    Private Shared Function HeaderAfterUpdateCheck(address As String) As Label
        Dim main = Ui.StartMain(Sub(options)
                                    options.pro = True
                                    options.autou = True
                                    options.updateurl = address
                                End Sub)
        ' Polls Enabled on the forms' thread every 200 ms for up to 10 s, then once more.
        Assert.True(Scratch.WaitFor(Function() Ui.Run(Function() main.HeaderStatusLabel.Enabled), 10))
        Return main.HeaderStatusLabel
    End Function

    <Fact>
    Public Sub UpdateCheck_EndsWithTheHeaderEnabledForANewerVersionAndForAnUnreadableAddress()
        Dim versionFile = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/update/version"))
        ' Precondition: the stub version must be newer than the program's, or the first case tests
        ' nothing.
        Assert.True(New Version(File.ReadAllText(versionFile).Trim()) > GetType(TordaLor.Main).Assembly.GetName().Version)
        Dim header = HeaderAfterUpdateCheck(New Uri(versionFile).AbsoluteUri)
        Assert.Equal("jO[^KZ", Ui.Run(Function() header.Text))

        ' An unreadable address must end with the same header text.
        header = HeaderAfterUpdateCheck("file:///nonexistent/version")
        Assert.Equal("jO[^KZ", Ui.Run(Function() header.Text))
    End Sub

End Class
