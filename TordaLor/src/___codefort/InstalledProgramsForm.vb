' Lists installed programs from two uninstall registry roots under HKEY_LOCAL_MACHINE in a
' ListView with icons, and runs the uninstall command stored for a chosen row. Load, refresh and
' both uninstall actions call ReadUninstallEntries and then ReadWowUninstallEntries. Each walks
' every subkey, fills the shared s* fields, adds icons to IconList keyed by product name, and adds
' a row whose image key is that same name. Before every re-read the rows and IconList are both
' cleared, so rows and icons are rebuilt together. The title bar mouse handlers move the window by
' hand.
Imports Microsoft.Win32
Imports System.IO

Namespace ___codefort
Public NotInheritable Class InstalledProgramsForm

    ''' <summary>
    ''' Reassigned to each subkey as it is opened, so every value read inside the scan loop comes
    ''' from the subkey currently being visited.
    ''' </summary>
    Private moReg As RegistryKey
    Dim iconHandle As IntPtr
    ''' <summary>
    ''' Scratch values for the entry being read, overwritten for each subkey a scan visits rather
    ''' than held per row.
    ''' </summary>
    Private sProductName, sFileName, sPublisher, sIconPath, sKeyPath, sIconFile, sTargetPath As String
    ''' <summary>
    ''' Decoded subkey path under HKEY_LOCAL_MACHINE whose child keys ReadUninstallEntries
    ''' enumerates, one child per listed program.
    ''' </summary>
    Private registrypath As String = StringDecoder.aud("lPYKH^MZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQcjQVQLK^SS")
    ''' <summary>
    ''' Second base path, enumerated by ReadWowUninstallEntries with the same per-entry logic as the
    ''' first.
    ''' </summary>
    Private wowRegistryPath As String = StringDecoder.aud("lpykh~mzchPH" & ChrW(9) & ChrW(11) & ChrW(12) & ChrW(13) & "qP[ZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQcjQVQLK^SS")
    Dim litem As ListViewItem
    Dim afterFirstDot As String
    ''' <summary>
    ''' moving is true only between a title bar MouseDown and MouseUp; offsetX and offsetY hold the
    ''' cursor's distance from the form's top-left corner at the moment of the press.
    ''' </summary>
    Dim moving As Boolean, offsetX, offsetY As Integer

    Private Sub MoveFormBegin(sender As Object, e As MouseEventArgs) Handles TitleBar.MouseDown
        moving = True
        ' Example: cursor X 500 with Left 300 stores offsetX 200, so a later cursor X of 520 in
        ' MoveFormWork sets Left to 320.
        offsetX = Cursor.Position.X - Left
        offsetY = Cursor.Position.Y - Top
    End Sub

    Private Sub MoveFormWork(sender As Object, e As MouseEventArgs) Handles TitleBar.MouseMove
        If moving Then
            ' Subtracting the stored offset keeps the grabbed point under the cursor instead of
            ' snapping the corner to it.
            Top = Cursor.Position.Y - offsetY
            Left = Cursor.Position.X - offsetX
        End If
    End Sub

    Private Sub MoveFormEnd(sender As Object, e As MouseEventArgs) Handles TitleBar.MouseUp
        moving = False
    End Sub

    Private Sub InstalledProgramsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both scans append to the same ListView, so rows from the first root come before rows
        ' from the second.
        ReadUninstallEntries()
        ReadWowUninstallEntries()
    End Sub

    Private Sub UninstallButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UninstallButton.Click

        If (Me.ProgramListView.CheckedItems.Count > 0) Then

            Try

                ' Connects to the local WMI cimv2 namespace and late-binds a call by a decoded
                ' method name, passing a decoded text and the numbers 0 and 100; any exception
                ' here is swallowed so the uninstall loop below still runs.
                Dim wmiService As Object = GetObject("winmgmts:\\.\root\cimv2")
                If Not wmiService Is Nothing Then

                    If CallByName(wmiService, StringDecoder.aud("|MZ^KZmZLKPMZoPVQK"), CallType.Get, StringDecoder.aud("GIVMJL" & ChrW(31) & "JQVQLK^SSZM" & ChrW(31) & "OPVQK"), 0, 100) = 0 Then

                    End If
                End If

            Catch ex As Exception

            End Try

            ' Works on checked rows, not the selection, and handles them one after another in
            ' checked order.
            For Each item As ListViewItem In Me.ProgramListView.CheckedItems
                Dim pross As New Process
                Dim processInfo As New ProcessStartInfo
                ' Column 5 is the command text, added last in the read methods; element 0 of
                ' SplitCommand's result becomes the executable and element 1 its arguments.
                Dim command As String() = PathChecks.SplitCommand(item.SubItems(5).Text)
                processInfo.FileName = command(0)
                processInfo.Arguments = command(1)
                pross.StartInfo = processInfo

                Try
                    pross.Start()
                    ' WaitForExit blocks the UI thread until each uninstaller ends, so only one
                    ' runs at a time; a failure to start is shown in a message box and the loop
                    ' goes on to the next row.
                    pross.WaitForExit()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Next

            ' Rows and icons are cleared before the rescan, because both read methods only append
            ' and the new icons reuse the same product-name keys.
            Me.ProgramListView.Items.Clear()
            IconList.Images.Clear()
            ReadUninstallEntries()
            Call ReadWowUninstallEntries()

        End If

    End Sub

    Private Sub MinimizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizeButton.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unlike the button, this acts only on the first selected row and ignores check boxes.
    ''' </summary>
    Private Sub RemoveMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveMenuItem.Click
        If (ProgramListView.SelectedItems.Count > 0) Then

            Try

                Dim wmiService As Object = GetObject("winmgmts:\\.\root\cimv2")
                If Not wmiService Is Nothing Then

                    ' Same WMI step as in UninstallButton_Click, with a different decoded text
                    ' argument.
                    If CallByName(wmiService, StringDecoder.aud("|MZ^KZmZLKPMZoPVQK"), CallType.Get, StringDecoder.aud("GIVMJL" & ChrW(31) & "JQVQLK^SS"), 0, 100) = 0 Then
                    End If

                End If

            Catch ex As Exception

            End Try

            Dim pross As New Process

            Dim processinfo As New ProcessStartInfo

            Dim command As String() = PathChecks.SplitCommand(Me.ProgramListView.SelectedItems.Item(0).SubItems(5).Text)
            processinfo.FileName = command(0)
            processinfo.Arguments = command(1)
            pross.StartInfo = processinfo

            Try
                pross.Start()
                pross.WaitForExit()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            Me.ProgramListView.Items.Clear()
            IconList.Images.Clear()
            ReadUninstallEntries()
            Call ReadWowUninstallEntries()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the list from the registry without running anything.
    ''' </summary>
    Private Sub RefreshMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshMenuItem.Click
        Me.ProgramListView.Items.Clear()
        IconList.Images.Clear()
        ReadUninstallEntries()
        Call ReadWowUninstallEntries()
    End Sub

    Private Sub SearchOnlineMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchOnlineMenuItem.Click
        If ProgramListView.SelectedItems.Count > 0 Then
            ' Opens a decoded address through Process.Start, with the selected row's column 0 name
            ' appended after percent-escaping by Uri.EscapeDataString.
            System.Diagnostics.Process.Start(StringDecoder.aud("WKKOL" & ChrW(5) & ChrW(16) & ChrW(16) & "HHH" & ChrW(17) & "XPPXSZ" & ChrW(17) & "OK" & ChrW(16) & "LZ^M\W" & ChrW(0) & "N" & ChrW(2)) & Uri.EscapeDataString(ProgramListView.SelectedItems.Item(0).SubItems.Item(0).Text))
        End If
    End Sub

    ''' <summary>
    ''' Reads every subkey of registrypath and, for entries that pass the name and command filters
    ''' at the end, adds one row: name, publisher, size, version, date and command. Icon lookup runs
    ''' for every entry, even ones later filtered out.
    ''' </summary>
    Private Sub ReadUninstallEntries()
        ' Any statement that raises is skipped and execution carries on with the next, so a
        ' missing key, malformed value or unreadable icon only loses that one step.
        On Error Resume Next
        litem = New ListViewItem
        ' The False argument opens the key read-only; no scan writes to the registry.
        moReg = Registry.LocalMachine.OpenSubKey(registrypath, False)

        For Each subName As String In moReg.GetSubKeyNames
            moReg = Registry.LocalMachine.OpenSubKey(registrypath & StringDecoder.aud("c") & subName, False)
            ' Passing String.Empty as the default turns a missing value into an empty string, so
            ' the Length checks below never see Nothing.
            sProductName = moReg.GetValue(StringDecoder.aud("{VLOS^Fq^RZ"), String.Empty).ToString
            sFileName = moReg.GetValue(StringDecoder.aud("jQvQLK^SSlKMVQX"), String.Empty).ToString
            sTargetPath = moReg.GetValue("TargetPath", String.Empty).ToString

            ' Icon source depends on the command value: without a decoded marker character it
            ' comes from the command or a listed icon file, otherwise from the entry's install
            ' folder.
            If sFileName.Length > 0 Then
                If Not sFileName.Contains(StringDecoder.aud("D")) Then

                    If sFileName.StartsWith(StringDecoder.aud("mJQ")) Then
                        ' Drops everything before the first double quote, leaving the quoted path
                        ' at the start of the text.
                        sFileName = sFileName.Remove(0, sFileName.IndexOf(""""c))
                    End If
                    ' Keeps the text after the first decoded separator; with no separator IndexOf
                    ' returns -1 and Remove(0, 0) leaves the whole string.
                    afterFirstDot = sFileName.Remove(0, sFileName.IndexOf(StringDecoder.aud(ChrW(17))) + 1)
                    ' If the command holds the decoded substring or a digit follows the separator,
                    ' the command is not treated as a file path, and the icon comes from the icon
                    ' value or the raw command text.
                    If sFileName.Contains(StringDecoder.aud("rV\MPLPYK" & ChrW(17) & "qzk")) Or Char.IsDigit(afterFirstDot.Substring(0, 1)) Then
                        sIconFile = moReg.GetValue(StringDecoder.aud("{VLOS^Fv\PQ"), String.Empty).ToString
                        If sIconFile.Length > 0 Then
                            If File.Exists(sIconFile) Then
                                IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(sIconFile))
                            End If
                        Else
                            IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(sFileName))
                        End If

                    Else

                        ' Reduces the command to its executable part, so the icon, the publisher
                        ' lookup and the stored row all use that part.
                        sFileName = PathChecks.SplitCommand(sFileName)(0)

                        If File.Exists(sFileName) Then
                            IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(sFileName))
                        End If

                    End If
                Else
                    ' The install folder value is read as raw text and joined directly to the
                    ' product name, so it must already end with a path separator for the file
                    ' checks below to match.
                    sKeyPath = moReg.GetValue(StringDecoder.aud("vQLK^SSsP\^KVPQ"), String.Empty).ToString

                    ' First guess for the executable: folder + product name + decoded extension.
                    Dim exePath As String = sKeyPath & sProductName & StringDecoder.aud(ChrW(17) & "ZGZ")

                    sIconFile = moReg.GetValue(StringDecoder.aud("{VLOS^Fv\PQ"), String.Empty).ToString
                    If sIconFile.Length > 0 Then
                        If File.Exists(sIconFile) Then
                            IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(sIconFile))
                        End If
                    Else
                        If File.Exists(exePath) Then
                            IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(exePath))

                        Else

                            ' Second guess removes every occurrence of a decoded character from
                            ' the product name, so a name with that character can still match a
                            ' file without it.
                            exePath = sKeyPath & sProductName.Replace(StringDecoder.aud(ChrW(31)), "") & StringDecoder.aud(ChrW(17) & "ZGZ")

                            If File.Exists(exePath) Then
                                IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(exePath))
                            End If
                        End If

                    End If

                End If

            End If
            ' When the entry has no Publisher value, the CompanyName from the version resource of
            ' the resolved command file is used, but only if that file exists.
            sPublisher = moReg.GetValue("Publisher", String.Empty).ToString

            If sPublisher.Length = 0 Then
                If sFileName.Length > 0 Then
                    If File.Exists(sFileName) Then
                        sPublisher = FileVersionInfo.GetVersionInfo(sFileName).CompanyName
                    End If
                End If
            End If

            ' Icon value is read again for a second lookup that runs for every entry, so one
            ' product can get more than one image under the same key.
            sIconPath = moReg.GetValue(StringDecoder.aud("{VLOS^Fv\PQ"), String.Empty).ToString

            If sIconPath.Length > 0 Then

                If Not sIconPath.Contains(StringDecoder.aud(ChrW(19))) Then
                    If File.Exists(sIconPath) Then
                        IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(sIconPath))
                    End If

                Else

                    Dim pathLength As Integer = sIconPath.Length
                    ' Text after the first decoded separator is the icon index and text before it,
                    ' with double quotes trimmed, is the file; for "path<sep>3" the file is path
                    ' and the index 3.
                    Dim iconIndex As Integer = CInt(sIconPath.Remove(0, sIconPath.IndexOf(StringDecoder.aud(ChrW(19))) + 1))

                    Dim iconFileName As String = sIconPath.Remove(sIconPath.IndexOf(StringDecoder.aud(ChrW(19))), (pathLength - sIconPath.IndexOf(StringDecoder.aud(ChrW(19)))))
                    iconFileName = iconFileName.Trim(""""c)

                    ' Handle is wrapped by Icon.FromHandle and converted with ToBitmap before it
                    ' goes into IconList.
                    iconHandle = NativeIcons.ExtractIcon(0, iconFileName, iconIndex)
                    Dim extractedIcon As Icon = Icon.FromHandle(iconHandle)
                    IconList.Images.Add(sProductName, extractedIcon.ToBitmap)

                End If

            End If
            ' Read with no default, so an absent value gives Nothing; the check below decides
            ' between the placeholder and the text with a decoded suffix.
            Dim sizeText As String = moReg.GetValue(StringDecoder.aud("zLKVR^KZ[lVEZ")).ToString

            If moReg.GetValue(StringDecoder.aud("zLKVR^KZ[lVEZ")) IsNot Nothing Then
                If sizeText = Nothing Then
                    sizeText = StringDecoder.aud(ChrW(18))
                Else
                    sizeText = sizeText & StringDecoder.aud(ChrW(31) & "t]")
                End If
            Else
                sizeText = StringDecoder.aud(ChrW(18))

            End If

            ' Version text whose lowercase form starts with a decoded character is replaced by the
            ' same placeholder used for missing size and date.
            Dim versionText As String = moReg.GetValue(StringDecoder.aud("{VLOS^FiZMLVPQ"), String.Empty).ToString
            If versionText.ToLower.StartsWith(StringDecoder.aud("\")) Then
                versionText = StringDecoder.aud(ChrW(18))
            End If

            ' Empty default keeps installDate a string; the raw value is shown as is when the
            ' second lookup below finds no value.
            Dim installDate As String = moReg.GetValue(StringDecoder.aud("vQLK^SS{^KZ"), String.Empty).ToString

            If moReg.GetValue(StringDecoder.aud("vQLK^SS{^KZ")) IsNot Nothing Then
                If installDate = "" Then
                    installDate = StringDecoder.aud(ChrW(18))
                Else

                    ' Rearranges an eight-character value: for abcdefgh the result is gh,
                    ' separator, ef, separator, abcd. Shorter text makes Substring raise, and the
                    ' raw value is kept.
                    installDate = installDate.Substring(6, 2) & StringDecoder.aud(ChrW(18)) & installDate.Substring(4, 2) & StringDecoder.aud(ChrW(18)) & installDate.Substring(0, 4)

                End If

            End If

            ' Entries whose name starts with any of three decoded prefixes are skipped; others are
            ' listed only with a name, a command and no TargetPath value.
            If sProductName.StartsWith(StringDecoder.aud("lZ\JMVKF" & ChrW(31) & "jO[^KZ")) Or sProductName.StartsWith(StringDecoder.aud("jO[^KZ" & ChrW(31) & "YPM" & ChrW(31) & "rV\MPLPYK")) Or sProductName.StartsWith(StringDecoder.aud("lZMIV\Z" & ChrW(31) & "o^\T")) Then
                moReg.Close()

            ElseIf sProductName <> String.Empty And sFileName <> String.Empty And sTargetPath.Length = 0 Then
                ' A command containing a decoded character is also left out of the list.
                If Not sFileName.Contains(StringDecoder.aud(ChrW(27))) Then
                    ' The second argument is the image key, matching the key used when the icon
                    ' was added to IconList; a row without an added icon shows no image.
                    litem = Me.ProgramListView.Items.Add(sProductName, sProductName)
                    litem.SubItems.Add(sPublisher)
                    litem.SubItems.Add(sizeText)
                    litem.SubItems.Add(versionText)
                    litem.SubItems.Add(installDate)
                    litem.SubItems.Add(sFileName)
                    moReg.Close()
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Same scan as ReadUninstallEntries against wowRegistryPath, appending its rows after those of
    ''' the first root.
    ''' </summary>
    Private Sub ReadWowUninstallEntries()

        ' As in the first scan, a statement that raises is skipped so one bad entry does not end
        ' the enumeration.
        On Error Resume Next
        litem = New ListViewItem
        moReg = Registry.LocalMachine.OpenSubKey(wowRegistryPath, False)

        For Each subName As String In moReg.GetSubKeyNames
            moReg = Registry.LocalMachine.OpenSubKey(wowRegistryPath & StringDecoder.aud("c") & subName, False)
            sProductName = moReg.GetValue(StringDecoder.aud("{VLOS^Fq^RZ"), String.Empty).ToString
            sFileName = moReg.GetValue(StringDecoder.aud("jQvQLK^SSlKMVQX"), String.Empty).ToString
            sTargetPath = moReg.GetValue("TargetPath", String.Empty).ToString

            If sFileName.Length > 0 Then
                If Not sFileName.Contains(StringDecoder.aud("D")) Then

                    If sFileName.StartsWith(StringDecoder.aud("mJQ")) Then
                        sFileName = sFileName.Remove(0, sFileName.IndexOf(""""c))
                    End If
                    afterFirstDot = sFileName.Remove(0, sFileName.IndexOf(StringDecoder.aud(ChrW(17))) + 1)
                    ' Same test as the first scan: the decoded substring or a digit after the
                    ' first separator means the command is not used as a plain file path.
                    If sFileName.Contains(StringDecoder.aud("rV\MPLPYK" & ChrW(17) & "qzk")) Or Char.IsDigit(afterFirstDot.Substring(0, 1)) Then
                        sIconFile = moReg.GetValue(StringDecoder.aud("{VLOS^Fv\PQ"), String.Empty).ToString
                        If sIconFile.Length > 0 Then
                            If File.Exists(sIconFile) Then
                                IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(sIconFile))
                            End If
                        Else
                            IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(sFileName))
                        End If

                    Else

                        ' Only element 0 of SplitCommand is kept, and that executable part is what
                        ' column 5 stores and what uninstall later splits again.
                        sFileName = PathChecks.SplitCommand(sFileName)(0)

                        If File.Exists(sFileName) Then
                            IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(sFileName))
                        End If

                    End If
                Else
                    sKeyPath = moReg.GetValue(StringDecoder.aud("vQLK^SSsP\^KVPQ"), String.Empty).ToString

                    Dim exePath As String = sKeyPath & sProductName & StringDecoder.aud(ChrW(17) & "ZGZ")

                    sIconFile = moReg.GetValue(StringDecoder.aud("{VLOS^Fv\PQ"), String.Empty).ToString
                    If sIconFile.Length > 0 Then
                        If File.Exists(sIconFile) Then
                            IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(sIconFile))
                        End If
                    Else
                        If File.Exists(exePath) Then
                            IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(exePath))

                        Else

                            exePath = sKeyPath & sProductName.Replace(StringDecoder.aud(ChrW(31)), "") & StringDecoder.aud(ChrW(17) & "ZGZ")

                            If File.Exists(exePath) Then
                                IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(exePath))
                            End If
                        End If

                    End If

                End If

            End If
            sPublisher = moReg.GetValue("Publisher", String.Empty).ToString

            If sPublisher.Length = 0 Then
                If sFileName.Length > 0 Then
                    If File.Exists(sFileName) Then
                        ' CompanyName fallback runs only when the resolved command file exists on
                        ' disk.
                        sPublisher = FileVersionInfo.GetVersionInfo(sFileName).CompanyName
                    End If
                End If
            End If

            sIconPath = moReg.GetValue(StringDecoder.aud("{VLOS^Fv\PQ"), String.Empty).ToString

            If sIconPath.Length > 0 Then

                If Not sIconPath.Contains(StringDecoder.aud(ChrW(19))) Then
                    If File.Exists(sIconPath) Then
                        IconList.Images.Add(sProductName, Icon.ExtractAssociatedIcon(sIconPath))
                    End If

                Else

                    Dim pathLength As Integer = sIconPath.Length
                    ' Index after the separator goes through CInt; text that is not a number makes
                    ' this raise and the remaining icon steps run without a valid index.
                    Dim iconIndex As Integer = CInt(sIconPath.Remove(0, sIconPath.IndexOf(StringDecoder.aud(ChrW(19))) + 1))

                    Dim iconFileName As String = sIconPath.Remove(sIconPath.IndexOf(StringDecoder.aud(ChrW(19))), (pathLength - sIconPath.IndexOf(StringDecoder.aud(ChrW(19)))))
                    iconFileName = iconFileName.Trim(""""c)

                    iconHandle = NativeIcons.ExtractIcon(0, iconFileName, iconIndex)
                    Dim extractedIcon As Icon = Icon.FromHandle(iconHandle)
                    IconList.Images.Add(sProductName, extractedIcon.ToBitmap)

                End If

            End If
            Dim sizeText As String = moReg.GetValue(StringDecoder.aud("zLKVR^KZ[lVEZ")).ToString

            ' Presence of the value picks the suffix form, absence the placeholder, as in the
            ' first scan.
            If moReg.GetValue(StringDecoder.aud("zLKVR^KZ[lVEZ")) IsNot Nothing Then
                If sizeText = Nothing Then
                    sizeText = StringDecoder.aud(ChrW(18))
                Else
                    sizeText = sizeText & StringDecoder.aud(ChrW(31) & "t]")
                End If
            Else
                sizeText = StringDecoder.aud(ChrW(18))

            End If

            Dim versionText As String = moReg.GetValue(StringDecoder.aud("{VLOS^FiZMLVPQ"), String.Empty).ToString
            If versionText.ToLower.StartsWith(StringDecoder.aud("\")) Then
                versionText = StringDecoder.aud(ChrW(18))
            End If

            Dim installDate As String = moReg.GetValue(StringDecoder.aud("vQLK^SS{^KZ"), String.Empty).ToString

            If moReg.GetValue(StringDecoder.aud("vQLK^SS{^KZ")) IsNot Nothing Then
                If installDate = "" Then
                    installDate = StringDecoder.aud(ChrW(18))
                Else

                    ' Same eight-character reordering as the first scan, placing the last two and
                    ' middle two characters ahead of the first four.
                    installDate = installDate.Substring(6, 2) & StringDecoder.aud(ChrW(18)) & installDate.Substring(4, 2) & StringDecoder.aud(ChrW(18)) & installDate.Substring(0, 4)

                End If

            End If

            ' Same three decoded prefixes as the first scan are excluded from the list.
            If sProductName.StartsWith(StringDecoder.aud("lZ\JMVKF" & ChrW(31) & "jO[^KZ")) Or sProductName.StartsWith(StringDecoder.aud("jO[^KZ" & ChrW(31) & "YPM" & ChrW(31) & "rV\MPLPYK")) Or sProductName.StartsWith(StringDecoder.aud("lZMIV\Z" & ChrW(31) & "o^\T")) Then
                moReg.Close()

            ElseIf sProductName <> String.Empty And sFileName <> String.Empty And sTargetPath.Length = 0 Then
                If Not sFileName.Contains(StringDecoder.aud(ChrW(27))) Then
                    ' Row columns follow the fixed order name, publisher, size, version, date and
                    ' command, which the uninstall actions rely on when reading column 5.
                    litem = Me.ProgramListView.Items.Add(sProductName, sProductName)
                    litem.SubItems.Add(sPublisher)
                    litem.SubItems.Add(sizeText)
                    litem.SubItems.Add(versionText)
                    litem.SubItems.Add(installDate)
                    litem.SubItems.Add(sFileName)
                    moReg.Close()
                End If

            End If

        Next
    End Sub

End Class
End Namespace
