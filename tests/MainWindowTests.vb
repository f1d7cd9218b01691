Public Class MainWindowTests

    Private ReadOnly LocalAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

    <Fact>
    Public Sub M1_FirstStart_ProbesBrowsersAndShowsTheNeverScannedStatus()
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

    <Fact>
    Public Sub M1_SettingsLeftAtTheirDefaults_AreSavedWithTheirValuesForTheNextStart()
        ' A fresh profile: no saved settings; each start makes its own settings object.
        For Each saved In Directory.GetFiles(LocalAppData, "user.config", SearchOption.AllDirectories)
            File.Delete(saved)
        Next
        Dim firstStart As New Global.My.MySettings()
        firstStart.first = False
        firstStart.Save()

        Dim secondStart As New Global.My.MySettings()
        Assert.Equal("QZIZM", secondStart.lasts)
        Assert.True(secondStart.recfiles)
    End Sub

End Class
