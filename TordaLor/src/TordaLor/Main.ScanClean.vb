Imports System.IO
Imports Microsoft.Win32
Imports System.Threading
Namespace TordaLor
Partial Public NotInheritable Class Main
    Inherits System.Windows.Forms.Form

#Region " Declare "

#End Region

#Region "Clean"

    ''' <summary>
    ''' Runs the scan phase. Each enabled category's files are turned into list entries, and every
    ''' list addition and counter change goes through Invoke. Because Invoke waits for the form's
    ''' thread to finish the delegate before returning, entries appear in the same order they are
    ''' found. A per-category flag under AppHost2.Options gates each block, and _privacyEnabled,
    ''' _tempFilesEnabled and _registryEnabled gate whole groups.
    ''' </summary>
    Public Sub CollectTraces()
        ' With On Error Resume Next, a failing step does not abort the scan, for example a missing
        ' profile folder or a locked file. Execution simply continues with the next statement, so
        ' the later categories and the closing UI updates still run.
        On Error Resume Next
        ' RunPendingAction runs on the form's thread and finishes before any category is scanned.
        Invoke(New VoidCallback(AddressOf RunPendingAction))
        If _privacyEnabled Then
            If AppHost2.Options.firefox Then
                Dim firefoxEntry As FirefoxItem = Nothing
                ' SearchAllSubDirectories lists every file under the profile folder at any depth,
                ' so each file in nested folders becomes its own entry.
                For Each FoundFile As String In My.Computer.FileSystem.GetFiles(Bootstrap.GetFireFoxProfilePath(), FileIO.SearchOption.SearchAllSubDirectories)
                    ' Each new entry is built with the previous entry passed to its constructor,
                    ' and the first entry receives Nothing. Every category below repeats this
                    ' chaining.
                    firefoxEntry = New FirefoxItem(firefoxEntry)
                    Dim File As New FileInfo(FoundFile)
                    ' Assigning the Long length to a String stores it as plain digits in bytes. A
                    ' 2048-byte file shows "2048" in the size column, with no unit or rounding.
                    Dim fileSize As String = File.Length
                    firefoxEntry.ListItem = New ListViewItem(FoundFile)
                    firefoxEntry.ListItem.SubItems.Add(fileSize)
                    firefoxEntry.ListItem.SubItems.Add(StringDecoder.Decode("yVMZYPG"))
                    ' The category counter is bumped before the entry's AddItem runs. Both calls
                    ' are synchronous Invokes, so the count and the list stay in step.
                    Invoke(New VoidCallback(AddressOf IncrementItemCount1))
                    Invoke(New VoidCallback(AddressOf firefoxEntry.AddItem))
                Next
            End If
            If AppHost2.Options.chrome Then
                Dim chromeEntry As ChromeItem = Nothing
                For Each FoundFile As String In My.Computer.FileSystem.GetFiles(Bootstrap.GetGoogleChromeProfilePath(), FileIO.SearchOption.SearchAllSubDirectories)
                    chromeEntry = New ChromeItem(chromeEntry)
                    Dim File As New FileInfo(FoundFile)
                    Dim fileSize As String = File.Length
                    chromeEntry.ListItem = New ListViewItem(FoundFile)
                    chromeEntry.ListItem.SubItems.Add(fileSize)
                    chromeEntry.ListItem.SubItems.Add(StringDecoder.Decode("|WMPRZ"))
                    Invoke(New VoidCallback(AddressOf IncrementItemCount2))
                    Invoke(New VoidCallback(AddressOf chromeEntry.AddItem))
                Next
            End If
            If AppHost2.Options.opera Then
                Dim operaEntry As OperaItem = Nothing
                ' Only the top level of this folder is listed, unlike the other browsers, which
                ' recurse. The folder is built by appending a decoded relative path to the roaming
                ' ApplicationData folder.
                For Each FoundFile As String In My.Computer.FileSystem.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & StringDecoder.Decode("cpOZM^" & ChrW(31) & "lPYKH^MZcpOZM^" & ChrW(31) & "lK^]SZ"), FileIO.SearchOption.SearchTopLevelOnly)
                    ' The name test is a lowercase substring match, and Or evaluates all four
                    ' Contains calls. "global_history.dat" matches both of the first two tests but
                    ' still yields one entry. Any other file name containing "history.dat" would
                    ' match as well.
                    If FoundFile.ToLower.Contains("global_history.dat") Or FoundFile.ToLower.Contains("history.dat") Or FoundFile.ToLower.Contains("wand.dat") Or FoundFile.ToLower.Contains("search.ini") Then
                        operaEntry = New OperaItem(operaEntry)
                        Dim File As New FileInfo(FoundFile)
                        Dim fileSize As String = File.Length
                        operaEntry.Item = New ListViewItem(FoundFile)
                        operaEntry.Item.SubItems.Add(fileSize)
                        operaEntry.Item.SubItems.Add(StringDecoder.Decode("pOZM^"))
                        Invoke(New VoidCallback(AddressOf IncrementItemCount3))
                        Invoke(New VoidCallback(AddressOf operaEntry.AddItem))
                    End If
                Next
            End If
            ' Recent-file entries follow the same pattern as the browser blocks: a recursive
            ' listing, chained entries, and a size in bytes.
            If AppHost2.Options.recfiles Then
                Dim recentFileEntry As RecentFileItem = Nothing
                For Each FoundFile As String In My.Computer.FileSystem.GetFiles(Bootstrap.GetRecentFilesPath(), FileIO.SearchOption.SearchAllSubDirectories)
                    recentFileEntry = New RecentFileItem(recentFileEntry)
                    Dim File As New FileInfo(FoundFile)
                    Dim fileSize As String = File.Length
                    recentFileEntry.Item = New ListViewItem(FoundFile)
                    recentFileEntry.Item.SubItems.Add(fileSize)
                    recentFileEntry.Item.SubItems.Add(StringDecoder.Decode("mZ\ZQK" & ChrW(31) & "yVSZL"))
                    Invoke(New VoidCallback(AddressOf IncrementItemCount4))
                    Invoke(New VoidCallback(AddressOf recentFileEntry.AddItem))
                Next
            End If
            If AppHost2.Options.cookies Then
                Dim cookieEntry As CookieItem = Nothing
                ' Cookie and history entries use literal category labels instead of decoded ones,
                ' but otherwise follow the same steps.
                For Each FoundFile As String In My.Computer.FileSystem.GetFiles(Bootstrap.GetCookiesPath(), FileIO.SearchOption.SearchAllSubDirectories)
                    cookieEntry = New CookieItem(cookieEntry)
                    Dim File As New FileInfo(FoundFile)
                    Dim fileSize As String = File.Length
                    cookieEntry.Item = New ListViewItem(FoundFile)
                    cookieEntry.Item.SubItems.Add(fileSize)
                    cookieEntry.Item.SubItems.Add("Cookies")
                    Invoke(New VoidCallback(AddressOf IncrementItemCount5))
                    Invoke(New VoidCallback(AddressOf cookieEntry.AddItem))
                Next
            End If
            If AppHost2.Options.history Then
                Dim historyEntry As HistoryItem = Nothing
                For Each FoundFile As String In My.Computer.FileSystem.GetFiles(Bootstrap.GetHistoryPath(), FileIO.SearchOption.SearchAllSubDirectories)
                    historyEntry = New HistoryItem(historyEntry)
                    Dim File As New FileInfo(FoundFile)
                    Dim fileSize As String = File.Length
                    historyEntry.Item = New ListViewItem(FoundFile)
                    historyEntry.Item.SubItems.Add(fileSize)
                    historyEntry.Item.SubItems.Add("History")
                    Invoke(New VoidCallback(AddressOf IncrementItemCount6))
                    Invoke(New VoidCallback(AddressOf historyEntry.AddItem))
                Next
            End If
        End If
        ' The temporary-files group is gated separately from the privacy group, so either group
        ' can run without the other.
        If _tempFilesEnabled Then
            If AppHost2.Options.cache Then
                Dim cacheEntry As CacheItem = Nothing
                For Each FoundFile As String In My.Computer.FileSystem.GetFiles(Bootstrap.GetInternetCachePath(), FileIO.SearchOption.SearchAllSubDirectories)
                    cacheEntry = New CacheItem(cacheEntry)
                    Dim File As New FileInfo(FoundFile)
                    Dim fileSize As String = File.Length
                    cacheEntry.Item = New ListViewItem(FoundFile)
                    cacheEntry.Item.SubItems.Add(fileSize)
                    cacheEntry.Item.SubItems.Add(StringDecoder.Decode("|^\WZ" & ChrW(31) & "yVSZL"))
                    Invoke(New VoidCallback(AddressOf IncrementItemCount7))
                    Invoke(New VoidCallback(AddressOf cacheEntry.AddItem))
                Next
            End If
            If AppHost2.Options.recbin Then
                ' The COM class with this CLSID is created late-bound and then cast to
                ' IShellDispatch. Its NameSpace call with ssfBITBUCKET returns the shell folder
                ' whose items are enumerated below.
                Dim shellAppType As Type = Type.GetTypeFromCLSID(New Guid("13709620-C279-11CE-A49E-444553540000"))
                Dim shell As IShellDispatch = CType(Activator.CreateInstance(shellAppType), IShellDispatch)
                Dim recycleBin As Folder = shell.[NameSpace](ShellSpecialFolderConstants.ssfBITBUCKET)
                Dim recycleBinEntry As RecycleBinItem = Nothing
                ' Recycle bin entries come from shell FolderItem objects, not the file system. The
                ' first column holds the item's Path, and the second holds its Size converted to
                ' text.
                For Each RecycledItem As FolderItem In recycleBin.Items()
                    recycleBinEntry = New RecycleBinItem(recycleBinEntry)
                    Dim recycledItemSize As String = RecycledItem.Size
                    recycleBinEntry.Item = New ListViewItem(RecycledItem.Path)
                    recycleBinEntry.Item.SubItems.Add(recycledItemSize)
                    recycleBinEntry.Item.SubItems.Add(StringDecoder.Decode("mZ\F\SVQX" & ChrW(31) & "}VQ"))
                    Invoke(New VoidCallback(AddressOf IncrementItemCount8))
                    Invoke(New VoidCallback(AddressOf recycleBinEntry.AddItem))
                Next
            End If
        End If
        ' The registry scan runs inline on this same thread. The completion steps below therefore
        ' wait until every registry section has finished.
        If _registryEnabled Then
            CleanRegistry()
        End If
        ' These completion calls run in the order shown. The timers stop, both buttons are
        ' re-enabled, and the final count and elapsed time are displayed.
        Invoke(New VoidCallback(AddressOf StopElapsedTimer))
        Invoke(New VoidCallback(AddressOf StopProgressTimer))
        Invoke(New VoidCallback(AddressOf EnableStopButton))
        Invoke(New VoidCallback(AddressOf EnableStartButton))
        Invoke(New VoidCallback(AddressOf ShowItemCount))
        Invoke(New VoidCallback(AddressOf ShowElapsedTime))
        ' With autoclean on, the cleanup starts at once and the user gets no chance to review the
        ' list. The buttons are disabled again, and RunCleanupThread is started on a new thread.
        If AppHost2.Options.autoclean = True Then
            Invoke(New VoidCallback(AddressOf StartProgressTimer))
            Invoke(New VoidCallback(AddressOf DisableStopButton))
            Invoke(New VoidCallback(AddressOf DisableStartButton))
            CleanupThread = New Thread(AddressOf RunCleanupThread)
            ' As a background thread it will not keep the process alive once the form closes.
            ' AboveNormal priority favours it over normal-priority work.
            CleanupThread.IsBackground = True
            CleanupThread.Priority = ThreadPriority.AboveNormal
            CleanupThread.Start()
        End If

    End Sub
    ''' <summary>
    ''' Scans registry locations, with each option flag enabling one section. Every section after
    ''' the first is wrapped in its own Try, so a failure in one section does not skip the sections
    ''' that follow. RunCheckAllItems is invoked at the end, once all sections have run.
    ''' </summary>
    Private Sub CleanRegistry()
        Dim subKeyNames As String()
        Try
            If AppHost2.Options.appinfo = True Then
                Try
                    ' Opens a decoded subkey path under LocalMachine. The Using block disposes the
                    ' key whether the loop finishes or throws.
                    Using parentRegistryKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQcjQVQLK^SS"))
                        If parentRegistryKey Is Nothing Then
                            ' If the key is absent, this leaves CleanRegistry entirely. None of
                            ' the later sections, and not the final RunCheckAllItems call, are
                            ' reached in that case.
                            Exit Sub
                        End If
                        subKeyNames = parentRegistryKey.GetSubKeyNames()
                        For Each subKeyName As String In subKeyNames
                            ' Each subkey is disposed at the end of its own Using block. A subkey
                            ' that cannot be opened returns Nothing and is passed over by the
                            ' check below.
                            Using currentRegistryKey = parentRegistryKey.OpenSubKey(subKeyName)
                                ' The expression parses as (currentRegistryKey Is Nothing) =
                                ' False, so the body runs only for a key that opened.
                                If currentRegistryKey Is Nothing = False Then
                                    Dim program As New InstalledProgram(currentRegistryKey)
                                    ' The checks form a cascade. A subkey with no values at all
                                    ' becomes an empty-key entry and gets no further checks. A
                                    ' subkey that InstalledProgram marks as a system component
                                    ' gets no entry at all.
                                    If currentRegistryKey.ValueCount <= 0 Then
                                        Dim entry As New EmptyRegistryKeyItem()
                                        entry.Item = New ListViewItem(subKeyName)
                                        entry.Item.SubItems.Add(StringDecoder.Decode("~OO" & ChrW(31) & "vQYPMR^KVPQ"))
                                        ' Unlike the file entries, these registry entries add the
                                        ' type label first and then a decoded constant as the
                                        ' second subitem. Here AddItem runs before the counter
                                        ' increment.
                                        entry.Item.SubItems.Add(StringDecoder.Decode(ChrW(14)))
                                        Invoke(New VoidCallback(AddressOf entry.AddItem))
                                        Invoke(New VoidCallback(AddressOf IncrementItemCount9))
                                    ElseIf program.SystemComponent = False Then
                                        ' A missing display name counts only when NoDisplay is
                                        ' False. A program that is deliberately hidden is
                                        ' therefore not reported as unnamed.
                                        If String.IsNullOrEmpty(program.DisplayName) = True AndAlso program.NoDisplay = False Then
                                            Dim entry As New UnnamedProgramItem()
                                            entry.Item = New ListViewItem(subKeyName)
                                            entry.Item.SubItems.Add(StringDecoder.Decode("~OO" & ChrW(31) & "vQYPMR^KVPQ"))
                                            entry.Item.SubItems.Add(StringDecoder.Decode(ChrW(14)))
                                            Invoke(New VoidCallback(AddressOf entry.AddItem))
                                            Invoke(New VoidCallback(AddressOf IncrementItemCount10))
                                        Else
                                            ' The four checks in this branch are independent of
                                            ' one another. One subkey can add up to four entries,
                                            ' one for each failed check, and each check bumps its
                                            ' own counter.
                                            If String.IsNullOrEmpty(program.UninstallPath) = False AndAlso PathChecks.UninstallerExists(program.UninstallPath) = False Then
                                                Dim entry As New MissingUninstallerItem()
                                                entry.Item = New ListViewItem(subKeyName)
                                                entry.Item.SubItems.Add(StringDecoder.Decode("~OO" & ChrW(31) & "vQYPMR^KVPQ"))
                                                entry.Item.SubItems.Add(StringDecoder.Decode(ChrW(14)))
                                                Invoke(New VoidCallback(AddressOf entry.AddItem))
                                                Invoke(New VoidCallback(AddressOf IncrementItemCount11))
                                            End If
                                            ' This entry is added only when the value is non-empty
                                            ' and names neither an existing directory nor an
                                            ' existing file.
                                            If String.IsNullOrEmpty(program.ReleaseChannel) = False AndAlso PathChecks.DirectoryExists(program.ReleaseChannel) = False AndAlso PathChecks.FileExists(program.ReleaseChannel) = False Then
                                                Dim entry As New MissingReleaseChannelItem()
                                                entry.Item = New ListViewItem(subKeyName)
                                                entry.Item.SubItems.Add(StringDecoder.Decode("~OO" & ChrW(31) & "vQYPMR^KVPQ"))
                                                entry.Item.SubItems.Add(StringDecoder.Decode(ChrW(14)))
                                                Invoke(New VoidCallback(AddressOf entry.AddItem))
                                                Invoke(New VoidCallback(AddressOf IncrementItemCount12))
                                            End If
                                            If String.IsNullOrEmpty(program.InstallDate) = False AndAlso PathChecks.DirectoryExists(program.InstallDate) = False AndAlso PathChecks.FileExists(program.InstallDate) = False Then
                                                Dim entry As New MissingInstallDateItem()
                                                entry.Item = New ListViewItem(subKeyName)
                                                entry.Item.SubItems.Add(StringDecoder.Decode("~OO" & ChrW(31) & "vQYPMR^KVPQ"))
                                                entry.Item.SubItems.Add(StringDecoder.Decode(ChrW(14)))
                                                Invoke(New VoidCallback(AddressOf entry.AddItem))
                                                Invoke(New VoidCallback(AddressOf IncrementItemCount13))
                                            End If
                                            ' This check needs all three conditions: HasPatch must
                                            ' be True, Note must be non-empty, and no file may
                                            ' exist at Note. Directories are not checked for this
                                            ' value.
                                            If program.HasPatch = True AndAlso String.IsNullOrEmpty(program.Note) = False AndAlso PathChecks.FileExists(program.Note) = False Then
                                                Dim entry As New MissingNoteItem()
                                                entry.Item = New ListViewItem(subKeyName)
                                                entry.Item.SubItems.Add(StringDecoder.Decode("~OO" & ChrW(31) & "vQYPMR^KVPQ"))
                                                entry.Item.SubItems.Add(StringDecoder.Decode(ChrW(14)))
                                                Invoke(New VoidCallback(AddressOf entry.AddItem))
                                                Invoke(New VoidCallback(AddressOf IncrementItemCount14))
                                            End If
                                        End If
                                    End If
                                End If
                            End Using
                        Next
                    End Using
                    ' The same decoded subpath is opened under LocalMachine here and under
                    ' CurrentUser on the next line, with a different Boolean passed each time. If
                    ' the subkey is absent, OpenSubKey returns Nothing, and that Nothing is passed
                    ' on as is.
                    ScanMissingRegistryKeys(Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQc~OO" & ChrW(31) & "r^Q^XZRZQKc~mo|^\WZc")), True)
                    ScanMissingRegistryKeys(Registry.CurrentUser.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQc~OO" & ChrW(31) & "r^Q^XZRZQKc~mo|^\WZc")), False)
                Catch securityException As System.Security.SecurityException
                    MsgBox(securityException.Message)
                End Try
            End If
        Catch ex As Exception
        End Try
        Try
            If AppHost2.Options.apppaths = True Then
                ' Both scans run under the apppaths flag. If ScanAppPaths throws,
                ' ScanRegistryValues is skipped, because the two share one Try.
                ScanAppPaths()
                ScanRegistryValues()
            End If
        Catch ex As Exception
        End Try
        Try
            If AppHost2.Options.appsett = True Then
                ScanAllRegistryLocations()
            End If
        Catch ex As Exception
        End Try
        Try
            If AppHost2.Options.uneseddll = True Then
                ScanLocalMachineValues()
            End If
        Catch ex As Exception
        End Try
        Try
            If AppHost2.Options.drivers = True Then
                Drivers()
            End If
        Catch ex As Exception
        End Try
        Try
            If AppHost2.Options.font = True Then
                ScanMissingSpecialFolderFiles()
            End If
        Catch ex As Exception
        End Try
        Try
            If AppHost2.Options.helpfiles = True Then
                ScanStartupKeys()
            End If
        Catch ex As Exception
        End Try
        Try
            If AppHost2.Options.historylist = True Then
                ScanCurrentUserEntries()
            End If
        Catch ex As Exception
        End Try
        Try
            If AppHost2.Options.sounds = True Then
                Sounds()
            End If
        Catch ex As Exception
        End Try
        ' Runs on the form's thread after every registry section has finished, whether or not any
        ' of them failed.
        Invoke(New VoidCallback(AddressOf RunCheckAllItems))
    End Sub

    ''' <summary>
    ''' Deletes a single file. Its path is the same decoded suffix that the Opera code appends to
    ''' the roaming ApplicationData folder, but here it is appended to LocalApplicationData. Any
    ''' exception, including one for a missing file, is ignored.
    ''' </summary>
    Private Sub DeleteTempDatabase()
        Try
            File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & StringDecoder.Decode("cpOZM^" & ChrW(31) & "lPYKH^MZcpOZM^" & ChrW(31) & "lK^]SZ"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the per-category cleaning calls in Bootstrap. Each call sits in its own Try, so one
    ''' failure does not stop the rest.
    ''' </summary>
    Private Sub KillBrowsersAndClean()
        If _privacyEnabled Then
            Try
                If AppHost2.Options.firefox Then
                    Dim firefoxFound As Boolean = False
                    ' Process names are lowercased and then compared for equality with a decoded
                    ' name. On the first match, the user is asked whether to close the browser.
                    For Each proc As Process In Process.GetProcesses()
                        If proc.ProcessName.ToLower() = StringDecoder.Decode("YVMZYPG") Then
                            Dim answer As MsgBoxResult = MsgBox(StringDecoder.Decode("yVMZYPG" & ChrW(31) & "VL" & ChrW(31) & "\JMMZQKSF" & ChrW(31) & "MJQQVQX" & ChrW(17) & ChrW(31) & "vK" & ChrW(31) & "RJLK" & ChrW(31) & "]Z" & ChrW(31) & "\SPLZ[" & ChrW(31) & "]ZYPMZ" & ChrW(31) & "VK" & ChrW(31) & "\^Q" & ChrW(31) & "]Z" & ChrW(31) & "\SZ^QZ[" & ChrW(17) & ChrW(31) & "hPJS[" & ChrW(31) & "FPJ" & ChrW(31) & "SVTZ" & ChrW(31) & "KP" & ChrW(31) & "\SPLZ" & ChrW(31) & "VK" & ChrW(0)), MsgBoxStyle.YesNo, StringDecoder.Decode("|SPLZ" & ChrW(31) & "yVMZYPG"))
                            ' On Yes, every process with that name is killed before the profile is
                            ' cleaned. If Kill throws, the Catch skips the clean.
                            If answer = MsgBoxResult.Yes Then
                                For Each runningProc As Process In Process.GetProcesses()
                                    If runningProc.ProcessName.ToLower() = StringDecoder.Decode("YVMZYPG") Then runningProc.Kill()
                                Next
                                Bootstrap.CleanFirefox()
                            End If
                            ' After any answer, the search stops at the first match. On No,
                            ' Firefox is left running and is not cleaned.
                            firefoxFound = True
                            Exit For
                        End If
                    Next
                    ' When no Firefox process is running, cleaning goes ahead without a prompt.
                    If Not firefoxFound Then Bootstrap.CleanFirefox()
                End If
            Catch ex As Exception
            End Try
            Try
                If AppHost2.Options.chrome Then
                    Dim chromeFound As Boolean = False
                    For Each proc As Process In Process.GetProcesses()
                        If proc.ProcessName.ToLower() = StringDecoder.Decode("\WMPRZ") Then
                            Dim answer As MsgBoxResult = MsgBox(StringDecoder.Decode("|WMPRZ" & ChrW(31) & "VL" & ChrW(31) & "\JMMZQKSF" & ChrW(31) & "MJQQVQX" & ChrW(17) & ChrW(31) & "vK" & ChrW(31) & "RJLK" & ChrW(31) & "]Z" & ChrW(31) & "\SPLZ[" & ChrW(31) & "]ZYPMZ" & ChrW(31) & "VK" & ChrW(31) & "\^Q" & ChrW(31) & "]Z" & ChrW(31) & "\SZ^QZ[" & ChrW(17) & ChrW(31) & "hPJS[" & ChrW(31) & "FPJ" & ChrW(31) & "SVTZ" & ChrW(31) & "KP" & ChrW(31) & "\SPLZ" & ChrW(31) & "VK" & ChrW(0)), MsgBoxStyle.YesNo, StringDecoder.Decode("|SPLZ" & ChrW(31) & "|WMPRZ"))
                            If answer = MsgBoxResult.Yes Then
                                For Each runningProc As Process In Process.GetProcesses()
                                    If runningProc.ProcessName.ToLower() = StringDecoder.Decode("\WMPRZ") Then runningProc.Kill()
                                Next
                                Bootstrap.CleanChrome()
                                Exit For
                            End If
                            chromeFound = True
                            Exit For
                        End If
                    Next
                    ' CleanChrome runs here whenever chromeFound is still False at this point.
                    If Not chromeFound Then Bootstrap.CleanChrome()
                End If
            Catch ex As Exception
            End Try
            Try
                If AppHost2.Options.recfiles Then Bootstrap.CleanRecentFiles()
            Catch ex As Exception
            End Try
            Try
                If AppHost2.Options.cookies Then Bootstrap.CleanCookies()
            Catch ex As Exception
            End Try
            Try
                If AppHost2.Options.history Then Bootstrap.CleanHistory()
            Catch ex As Exception
            End Try
        End If
        If _tempFilesEnabled Then
            Try
                ' The temp and temporary options are separate flags, and each calls a different
                ' Bootstrap method.
                If AppHost2.Options.temp Then Bootstrap.CleanTemp()
            Catch ex As Exception
            End Try
            Try
                If AppHost2.Options.temporary Then Bootstrap.CleanTemporaryFiles()
            Catch ex As Exception
            End Try
            Try
                If AppHost2.Options.cache Then
                    ' Starts a decoded command with decoded arguments in a hidden window, with no
                    ' console window. Process.Start returns without waiting, so this method can
                    ' finish before that process has ended.
                    Dim startInfo As New ProcessStartInfo(StringDecoder.Decode("MJQ[SS" & ChrW(12) & ChrW(13) & ChrW(17) & "ZGZ"), StringDecoder.Decode("vQZK|OS" & ChrW(17) & "\OS" & ChrW(19) & "|SZ^MrFkM^\TL}FoMP\ZLL" & ChrW(31) & ChrW(13) & ChrW(10) & ChrW(10)))
                    startInfo.WindowStyle = ProcessWindowStyle.Hidden
                    startInfo.CreateNoWindow = True
                    Process.Start(startInfo)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs as the thread started by CollectTraces, either directly or through autoclean. Under On
    ''' Error Resume Next, a failing step does not stop the later steps or the closing UI updates.
    ''' </summary>
    Private Sub RunCleanupThread()
        On Error Resume Next
        KillBrowsersAndClean()
        If _privacyEnabled Then
            If AppHost2.Options.opera Then
                ' Uses the same folder, the same top-level-only listing and the same name filter
                ' as the Opera scan in CollectTraces, so the files deleted here match the entries
                ' listed there.
                For Each FoundFile As String In My.Computer.FileSystem.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & StringDecoder.Decode("cpOZM^" & ChrW(31) & "lPYKH^MZcpOZM^" & ChrW(31) & "lK^]SZ"), FileIO.SearchOption.SearchTopLevelOnly)
                    If FoundFile.ToLower.Contains("global_history.dat") Or FoundFile.ToLower.Contains("history.dat") Or FoundFile.ToLower.Contains("wand.dat") Or FoundFile.ToLower.Contains("search.ini") Then
                        File.Delete(FoundFile)
                    End If
                Next
                ' The extra database file is removed only when the Opera option is on.
                DeleteTempDatabase()
            End If
        End If
        If _tempFilesEnabled Then
            If AppHost2.Options.recbin Then
                ' Emptying the recycle bin and deleting the registry entries both run on the
                ' form's thread through Invoke. This thread waits for each of them to finish.
                Invoke(New VoidCallback(AddressOf RunEmptyRecycleBin))
            End If
        End If
        If _registryEnabled Then
            Invoke(New VoidCallback(AddressOf RunDeleteCheckedRegistryEntries))
        End If
        ' These final UI steps run in order: the timers stop, the elapsed label and status text
        ' update, and then the report window is shown.
        Invoke(New VoidCallback(AddressOf StopScanTimer))
        Invoke(New VoidCallback(AddressOf StopProgressIndicator))
        Invoke(New VoidCallback(AddressOf UpdateElapsedLabel))
        Invoke(New VoidCallback(AddressOf SetFinalStatusText))
        Invoke(New VoidCallback(AddressOf ShowReportWindow))
        ' The timestamp is stored as text, using the current culture's default date and time
        ' format.
        AppHost2.Options.lasts = CStr(DateTime.Now)
        Invoke(New VoidCallback(AddressOf RunRefreshLastUpdateStatus))
        If AppHost2.Options.shutdownclean Then
            ' Runs the Windows shutdown command with -s and a zero-second delay, in a hidden
            ' window. It is reached only after all the Invoke calls above have returned.
            Shell("shutdown -s -t 00", AppWinStyle.Hide)
        End If
    End Sub

#End Region

End Class
End Namespace
