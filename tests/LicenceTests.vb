Imports System.Threading

Public Class LicenceTests

    ''' <summary>
    ''' Both licence windows are hidden first, so the Visible checks afterwards show only what this
    ''' click opened. The click itself runs on the UI thread through Ui.Run.
    ''' </summary>
    Private Shared Sub ClickFooter(main As TordaLor.Main)
        Ui.Run(Sub()
                   AppHost.Forms.MyProForm.Hide()
                   AppHost.Forms.Close.Hide()
                   main.FooterActionButton.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub FooterButton_OpensTheUpgradeWindowUnlessPro()
        Dim main = Ui.StartMain()
        ClickFooter(main)
        Ui.Run(Sub()
                   Assert.True(AppHost.Forms.MyProForm.Visible)
                   ' The upgrade window takes the footer button's caption as its title, so the two
                   ' texts must be equal.
                   Assert.Equal(main.FooterActionButton.Text, AppHost.Forms.MyProForm.Text)
                   Assert.False(AppHost.Forms.Close.Visible)
                   Assert.False(AppHost2.Options.pro)
               End Sub)
    End Sub

    <Fact>
    Public Sub FooterButton_WhenPro_OpensManageLicenseWithSerialAndDate()
        ' The expiry is written with DateTime.ToString in the current culture, the same text the
        ' label must show back. Thirty days ahead keeps the licence valid for the whole test.
        Dim validUntil = DateTime.Now.AddDays(30).ToString()
        Dim main = Ui.StartMain(Sub(options)
                                    options.pro = True
                                    options.serial = "SERIAL-1234"
                                    options.protime = validUntil
                                End Sub)
        ClickFooter(main)
        Ui.Run(Sub()
                   Dim manage = AppHost.Forms.Close
                   Assert.True(manage.Visible)
                   Assert.False(AppHost.Forms.MyProForm.Visible)
                   Assert.Equal("SERIAL-1234", manage.SerialLabel.Text)
                   Assert.Equal(validUntil, manage.ProtimeLabel.Text)
                   manage.CloseButton.PerformClick()
                   Assert.True(manage.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExpiryTimer_TurnsProOffOncePastAndLeavesANonDateAlone()
        Dim pro = Sub(options As Global.My.MySettings)
                      options.pro = True
                      options.autos = True
                      options.autou = True
                      options.shield = True
                  End Sub
        Ui.StartMain(Sub(options)
                         pro(options)
                         options.protime = "not a date"
                     End Sub)
        ' A non-date expiry must survive the expiry timer's ticks. A wait of 2.5 seconds gives it
        ' that time, and pro and autos must still be set afterwards.
        Thread.Sleep(2500)
        Assert.True(Ui.Run(Function() AppHost2.Options.pro AndAlso AppHost2.Options.autos))

        Dim main = Ui.StartMain(Sub(options)
                                    pro(options)
                                    ' Yesterday is past, so the timer must turn pro off. WaitFor
                                    ' polls, with a limit of 10, until it does.
                                    options.protime = DateTime.Now.AddDays(-1).ToString()
                                End Sub)
        Assert.True(Scratch.WaitFor(Function() Not Ui.Run(Function() AppHost2.Options.pro), 10))
        Ui.Run(Sub()
                   ' Or on Booleans evaluates all three flags, so any one left True fails the
                   ' check.
                   Assert.False(AppHost2.Options.autos Or AppHost2.Options.autou Or AppHost2.Options.shield)
                   Assert.Equal("", AppHost2.Options.protime)
                   ' Once the licence has expired, the footer again carries the upgrade window's
                   ' title, and the main window is no longer visible.
                   Assert.Equal(AppHost.Forms.MyProForm.Text, main.FooterActionButton.Text)
                   Assert.False(main.Visible)
               End Sub)
    End Sub

End Class
