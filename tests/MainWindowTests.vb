''' <summary>
''' Starts the program on a fresh profile and checks its first-start state: a browser folder created
''' beforehand is detected, a deleted one is not, and the status shows the never-scanned text in
''' orange. A second test runs the built program as its own process with the start argument. It uses
''' xwininfo to check that every new top-level window bearing the main title is unmapped, and kills
''' the process even when an assertion fails. A third test removes every saved user.config and saves
''' one changed setting. It then checks that a fresh settings object still reads the untouched
''' settings at their default values.
''' </summary>
Public Class MainWindowTests

    Private ReadOnly LocalAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

    <Fact>
    Public Sub FirstStart_ProbesBrowsersAndShowsTheNeverScannedStatus()
        ' The same hidden text that Bootstrap appends for chrome, so creating this folder makes
        ' the chrome probe succeed.
        Directory.CreateDirectory(LocalAppData & "cxPPXSZc|WMPRZ")
        Dim opera = LocalAppData & "cpOZM^" & ChrW(31) & "lPYKH^MZcpOZM^" & ChrW(31) & "lK^]SZ"
        If Directory.Exists(opera) Then Directory.Delete(opera, True)

        Dim main = Ui.StartMain()

        Ui.Run(Sub()
                   Assert.True(main.Visible)
                   Assert.False(AppHost2.Options.first)
                   Assert.True(AppHost2.Options.chrome)
                   Assert.False(AppHost2.Options.opera)
                   Assert.Equal("QZIZM", AppHost2.Options.lasts)
                   Assert.Equal(Color.FromArgb(230, 130, 0), main.HeaderTitleLabel.ForeColor)
                   Assert.Equal(Color.FromArgb(230, 130, 0), main.HeaderLogoPictureBox.BackColor)
                   Assert.NotNull(main.HeaderLogoPictureBox.Image)
               End Sub)
    End Sub

    Private Shared Function Xwininfo(args As String) As String
        Dim info As New ProcessStartInfo("xwininfo", args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using x = Process.Start(info)
            Return x.StandardOutput.ReadToEnd()
        End Using
    End Function

    ''' <summary>The top-level windows that bear the main window's title.</summary>
    Private Shared Function MainWindows() As List(Of String)
        ' Keeps the lines of the root window's child list that contain a quote followed by the
        ' hidden title, and takes each line's first field, the window id.
        Return Xwininfo("-root -children").Split(ChrW(10)).Where(Function(l) l.Contains("""gIVMJL")).Select(Function(l) l.Trim().Split(" "c)(0)).ToList()
    End Function

    <Fact>
    Public Sub StartedWithTheStartArgument_ShowsNoWindow()
        Dim home = Path.Combine(Environment.GetEnvironmentVariable("TMPDIR"), "hidden-" & Guid.NewGuid().ToString("N"))
        Dim task = Path.Combine(home, ".schtasks", "Telvevik Personal Cleaner startup")
        ' Windows already open before the start are subtracted later, so that only the new
        ' process's windows are checked.
        Dim ownWindows = MainWindows()
        Using cleaner = Scratch.StartProgram("Telvevik Personal Cleaner.exe", home, arguments:=ChrW(18) & "]PPK")
            Try
                ' Its first start registers the task in Load; a window shows, if at all, right after.
                Assert.True(Scratch.WaitFor(Function() File.Exists(task)), "the program did not start")
                Threading.Thread.Sleep(3000)
                Dim windows = MainWindows().Except(ownWindows).ToList()
                Assert.NotEmpty(windows)
                ' xwininfo reports IsUnMapped for a window that exists but is not shown.
                Assert.All(windows, Sub(w) Assert.Contains("IsUnMapped", Xwininfo("-id " & w)))
            Finally
                cleaner.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SettingsLeftAtTheirDefaults_AreSavedWithTheirValuesForTheNextStart()
        ' A fresh profile: no saved settings; each start makes its own settings object.
        For Each saved In Directory.GetFiles(LocalAppData, "user.config", SearchOption.AllDirectories)
            File.Delete(saved)
        Next
        ' Only one setting is changed and saved. The others stay at their defaults, and a second
        ' settings object must still read them with those values.
        Dim firstStart As New Global.My.MySettings()
        firstStart.first = False
        firstStart.Save()

        Dim secondStart As New Global.My.MySettings()
        Assert.Equal("QZIZM", secondStart.lasts)
        Assert.True(secondStart.recfiles)
    End Sub

End Class
