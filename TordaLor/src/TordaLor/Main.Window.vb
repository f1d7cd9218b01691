Imports ___codefort

Namespace TordaLor
Partial Public NotInheritable Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents StatusIcon As System.Windows.Forms.PictureBox
    Friend WithEvents StatusPanel As System.Windows.Forms.Panel
    Friend WithEvents ScanLabel As System.Windows.Forms.Label
    Friend WithEvents ScanIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ScanPanel As System.Windows.Forms.Panel
    Friend WithEvents UpdateLabel As System.Windows.Forms.Label
    Friend WithEvents UpdateIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UpdatePanel As System.Windows.Forms.Panel
    Friend WithEvents CleanLabel As System.Windows.Forms.Label
    Friend WithEvents CleanIcon As System.Windows.Forms.PictureBox
    Friend WithEvents RestorePointButton As System.Windows.Forms.Button
    Friend WithEvents RestorePointList As System.Windows.Forms.ListView
    Friend WithEvents RemoveRestorePointButton As System.Windows.Forms.Button
    Friend WithEvents NameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents DateColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents TypeColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SizeColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents RestoreSelectedButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Each tick runs CheckTrialExpiry. InitializeForm starts this timer only when pro is set and
    ''' protime differs from the decoded value that CheckTrialExpiry writes back on expiry.
    ''' </summary>
    Friend WithEvents ExpiryTimer As System.Windows.Forms.Timer
    Friend WithEvents ScanProgressLabel As System.Windows.Forms.Label
    Friend WithEvents ScanCountLabel As System.Windows.Forms.Label
    Friend WithEvents ThreatCountLabel As System.Windows.Forms.Label
    Friend WithEvents FileCountLabel As System.Windows.Forms.Label
    Friend WithEvents ScanNowButton As System.Windows.Forms.Button
    Friend WithEvents ElapsedLabel As System.Windows.Forms.Label
    Friend WithEvents StartCleanButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ProtectionTimer As System.Windows.Forms.Timer
    Friend WithEvents TrayContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EnglishMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FranceMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' MousePosition is in screen coordinates, so the stored offset is the cursor's distance from
    ''' the form's top-left corner. For example, with Left at 100 and the cursor X at 130, the
    ''' offset is 30.
    ''' </summary>
    Private Sub DragStart(sender As Object, e As MouseEventArgs)
        _dragging = True
        _dragOffsetX = MousePosition.X - Me.Left
        _dragOffsetY = MousePosition.Y - Me.Top
    End Sub

    ''' <summary>
    ''' The cursor keeps the same point on the form. Continuing the example, when the cursor X
    ''' reaches 200, Left becomes 200 - 30 = 170. Nothing moves unless DragStart has set _dragging.
    ''' </summary>
    Private Sub DragMove(sender As Object, e As MouseEventArgs)
        If _dragging Then
            Me.Top = MousePosition.Y - _dragOffsetY
            Me.Left = MousePosition.X - _dragOffsetX
        End If
    End Sub

    ''' <summary>
    ''' Clearing the flag makes later DragMove calls do nothing until DragStart runs again.
    ''' </summary>
    Private Sub DragEnd(sender As Object, e As MouseEventArgs)
        _dragging = False
    End Sub

    ''' <summary>
    ''' Pro users get the SplashForm default instance, which AppHost labels as the Manage License
    ''' window. Everyone else gets the upgrade window. Both are My.Forms default instances, so
    ''' repeated clicks reuse the same form.
    ''' </summary>
    Private Sub ShowLicenseDialog(sender As System.Object, e As System.EventArgs)

        If AppHost2.Options.pro Then
            AppHost.Forms.Close.Show()
        Else
            AppHost.Forms.MyProForm.Show()
        End If

    End Sub

    Private Sub CheckTrialExpiry(sender As System.Object, e As System.EventArgs) Handles ExpiryTimer.Tick

        Try
            ' CDate parses protime with the current culture. Text that cannot be parsed throws,
            ' and the empty Catch leaves every setting unchanged, so the timer stays running and
            ' the check repeats on the next tick.
            If CDate(AppHost2.Options.protime) < DateTime.Now Then
                ' The timer is stopped first so that later ticks cannot repeat the downgrade.
                ExpiryTimer.Stop()
                AppHost2.Options.protime = StringDecoder.Decode("")
                AppHost2.Options.pro = False
                FooterStatusLabel.Text = StringDecoder.Decode("fPJ" & ChrW(31) & "^MZ" & ChrW(31) & "JLVQX" & ChrW(31) & "YMZZ" & ChrW(31) & "IZMLVPQ")
                FooterActionButton.Text = StringDecoder.Decode("jOXM^[Z" & ChrW(31) & "KP" & ChrW(31) & "omp")
                ' Closing the default Main instance runs HandleFormClosing. That handler saves
                ' settings and, because a Close call counts as UserClosing, may only hide the form
                ' when trayicon is set.
                AppHost.Forms.Main2.Close()
                TrayRefreshTimer.Stop()
                ScanTimer.Stop()
                ' All three automatic features are switched off, and Save persists them, so the
                ' next start does not restore them.
                AppHost2.Options.autos = False
                AppHost2.Options.autou = False
                AppHost2.Options.shield = False
                AppHost2.Options.Save()
            End If
        Catch ex As System.Exception
        End Try

    End Sub

    Private Sub HandleFormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Settings are saved on every close attempt, including attempts that are then cancelled.
        AppHost2.Options.Save()

        ' A user close hides the form to the tray only when trayicon is set. Windows shutdown and
        ' Application.Exit always proceed.
        If e.CloseReason = CloseReason.UserClosing Then
            If AppHost2.Options.trayicon = True Then
                e.Cancel = True
                Me.Hide()
            Else
                e.Cancel = False
            End If
        ElseIf e.CloseReason = CloseReason.WindowsShutDown Then
            e.Cancel = False
        ElseIf e.CloseReason = CloseReason.ApplicationExitCall Then
            e.Cancel = False
        Else
            ' Any other close reason, such as a task manager close or an owner form closing, is
            ' cancelled and the form is hidden, so the process keeps running.
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub InitializeForm(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim args() As String
        args = System.Environment.GetCommandLineArgs()

        ' The loop starts at 1 because element 0 of GetCommandLineArgs is the program's own path.
        For index = 1 To args.Length - 1
            If args(index) = StringDecoder.Decode(ChrW(18) & "]PPK") Then
                ' Deferred until Load has ended: a form shows itself after its Load.
                Me.BeginInvoke(New VoidCallback(Sub()
                                                    ' Turning off ShowInTaskbar as well as hiding the
                                                    ' form leaves no taskbar button for the hidden
                                                    ' window.
                                                    Me.ShowInTaskbar = False
                                                    Me.Hide()
                                                End Sub))
            End If
        Next

        ' The first flag makes this block run once per settings store. Upgrade copies values from
        ' an earlier version's user settings, and any failure there is ignored.
        If AppHost2.Options.first = True Then
            Try
                AppHost2.Options.Upgrade()
            Catch ex As System.Exception
            End Try
            ' After Upgrade, whose Reload drops what is not saved yet.
            AppHost2.Options.first = False

            ' Each check appends a decoded relative path to a per-user folder. If that folder
            ' exists, the matching browser option is turned on. The third check uses the roaming
            ' ApplicationData folder rather than the local one.
            If System.IO.Directory.Exists(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & StringDecoder.Decode("cpOZM^" & ChrW(31) & "lPYKH^MZcpOZM^" & ChrW(31) & "lK^]SZ")) Then
                AppHost2.Options.opera = True
            End If

            If System.IO.Directory.Exists(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & StringDecoder.Decode("cxPPXSZc|WMPRZ")) Then
                AppHost2.Options.chrome = True
            End If

            If System.IO.Directory.Exists(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & StringDecoder.Decode("crPEVSS^cyVMZYPGcoMPYVSZL")) Then
                AppHost2.Options.firefox = True
            End If

            If AppHost2.Options.startup Then
                Dim ver = My.Computer.Info.OSFullName
                ' When the OS name contains the decoded text, only ConfigureLegacyStartup runs.
                ' Otherwise both ConfigureStartup and ConfigureStartupTask run.
                If ver.Contains(StringDecoder.Decode("go")) Then
                    ConfigureLegacyStartup()
                Else
                    ConfigureStartup()
                    ConfigureStartupTask()
                End If
            End If
        End If

        If AppHost2.Options.pro Then
            If Not AppHost2.Options.protime = StringDecoder.Decode("") Then
                ExpiryTimer.Start()
            End If
            ' The pro footer text is set on every start, but timers are started only for the
            ' features whose saved options are on.
            FooterActionButton.Text = StringDecoder.Decode("r^Q^XZ" & ChrW(31) & "SV\ZQLZ")
            FooterStatusLabel.Text = StringDecoder.Decode(ChrW(31) & "fPJ" & ChrW(31) & "^MZ" & ChrW(31) & "JLVQX" & ChrW(31) & "OMP" & ChrW(31) & "IZMLVPQ")
            If AppHost2.Options.autos Then
                TrayRefreshTimer.Start()
            End If
            If AppHost2.Options.shield Then
                ScanTimer.Start()
            End If
            If AppHost2.Options.autou Then
                Try
                    HeaderStatusLabel.Text = StringDecoder.Decode("|WZ\TVQX")
                    HeaderStatusLabel.Enabled = False
                    ' UpdateServerList runs on a background thread, so it cannot keep the process
                    ' alive after the last form closes. HeaderStatusLabel is disabled while it
                    ' runs.
                    Dim UpdateChecking As New Threading.Thread(AddressOf UpdateServerList)
                    UpdateChecking.IsBackground = True
                    UpdateChecking.Start()
                Catch ex As Exception
                End Try
            End If


        End If
        Try
            ' A failure in listing restore points is ignored so that the header state below is
            ' still set.
            DisplayRestorePoints()

        Catch ex As Exception

        End Try
        Try
            ' A lasts value equal to the decoded marker is never parsed as a date and always gives
            ' the orange state.
            If AppHost2.Options.lasts = StringDecoder.Decode("QZIZM") Then
                HeaderTitleLabel.Text = StringDecoder.Decode("")
                HeaderTitleLabel.ForeColor = Color.FromArgb(230, 130, 0)
                HeaderLogoPictureBox.BackColor = Color.FromArgb(230, 130, 0)
                HeaderLogoPictureBox.Image = My.Resources.appbar_check
            Else
                ' The 8-day test must come before the 2-day test, because any time older than 8
                ' days also passes the 2-day one. For example, a last scan 5 days ago fails this
                ' test and passes the next one, which gives orange. A scan 1 day ago passes
                ' neither and gives green. A lasts value that cannot be parsed skips all of this
                ' through the Catch.
                If CDate(AppHost2.Options.lasts) < DateTime.Now.AddDays(-8) Then
                    HeaderTitleLabel.Text = StringDecoder.Decode("lK^KJL" & ChrW(5) & ChrW(31) & "}^[")
                    HeaderTitleLabel.ForeColor = Color.FromArgb(226, 63, 63)
                    HeaderLogoPictureBox.BackColor = Color.FromArgb(226, 63, 63)
                    HeaderLogoPictureBox.Image = My.Resources.appbar_close
                Else
                    If CDate(AppHost2.Options.lasts) < DateTime.Now.AddDays(-2) Then
                        HeaderTitleLabel.Text = StringDecoder.Decode("")
                        HeaderTitleLabel.ForeColor = Color.FromArgb(230, 130, 0)
                        HeaderLogoPictureBox.BackColor = Color.FromArgb(230, 130, 0)
                        HeaderLogoPictureBox.Image = My.Resources.appbar_check
                    Else
                        HeaderTitleLabel.Text = StringDecoder.Decode("lK^KJL" & ChrW(5) & ChrW(31) & "|SZ^Q")
                        HeaderTitleLabel.ForeColor = Color.FromArgb(28, 147, 64)
                        HeaderLogoPictureBox.BackColor = Color.FromArgb(28, 147, 64)
                        HeaderLogoPictureBox.Image = My.Resources.appbar_check
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub
End Class
End Namespace
