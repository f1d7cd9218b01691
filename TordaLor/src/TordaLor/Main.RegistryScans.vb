' Walks registry keys under the local machine and current user hives, looking for entries whose
' referenced files or folders are missing, or subkeys that IsKeyEmpty judges empty, and reports
' each as a list view row. Every scan builds an item object holding a ListViewItem with a name and
' two subitems. It then uses Me.Invoke to run that item's AddItem and one of the numbered
' IncrementItemCount callbacks on the form's UI thread, so the scans can run on another thread.
' The shared counter _itemCountText is kept as text and shown by ShowItemCount. Each top-level
' scan swallows SecurityException, so a denied key ends only that scan.
Imports Microsoft.Win32
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Security
Imports ___codefort

Namespace TordaLor
Partial Public NotInheritable Class Main
    Inherits Form

#Region " Variables "

#End Region

#Region " Registry Scans "

    ''' <summary>
    ''' Reports each subkey of parentKey that IsKeyEmpty judges empty. Comparing section with four
    ''' decoded values picks the item type, the second subitem text and the counter; a section
    ''' matching none of them adds no rows. parentKey is closed at the end, so the caller gives up
    ''' the key and must not use it afterwards.
    ''' </summary>
    Private Sub ScanSubKeyEntries(parentKey As RegistryKey, section As String)

        ' A Nothing key, as OpenSubKey returns for an absent path, ends the call with nothing to
        ' close.
        If parentKey Is Nothing Then
            Return
        End If

        Dim subKeyNames As String() = parentKey.GetSubKeyNames()

        For Each subKeyName As String In subKeyNames
            ' The freshly opened subkey goes straight to IsKeyEmpty, which alone decides what
            ' counts as empty.
            If IsKeyEmpty(parentKey.OpenSubKey(subKeyName)) Then
                If section = StringDecoder.Decode(Chr(14)) Then
                    Dim entry As New InstalledProgramItem()
                    entry.Item = New ListViewItem(subKeyName)
                    entry.Item.SubItems.Add(StringDecoder.Decode(Chr(32)))
                    entry.Item.SubItems.Add(StringDecoder.Decode(Chr(9)))


                    ' Invoke is synchronous, so the row is in the list before the counter moves
                    ' and the two stay in step; the next subkey is not examined until both have
                    ' run.
                    Me.Invoke(New VoidCallback(AddressOf entry.AddItem))
                    Me.Invoke(New VoidCallback(AddressOf IncrementItemCount20))
                ElseIf section = StringDecoder.Decode(Chr(13)) Then
                    Dim entry As New AppPathItem()
                    entry.Item = New ListViewItem(subKeyName)
                    entry.Item.SubItems.Add(StringDecoder.Decode(Chr(32)))
                    entry.Item.SubItems.Add(StringDecoder.Decode(Chr(8)))
                    Me.Invoke(New VoidCallback(AddressOf entry.AddItem))
                    Me.Invoke(New VoidCallback(AddressOf IncrementItemCount21))
                ElseIf section = StringDecoder.Decode(Chr(12)) Then
                    Dim entry As New EmptyMachineWowKeyItem()
                    entry.Item = New ListViewItem(subKeyName)
                    entry.Item.SubItems.Add(StringDecoder.Decode(Chr(32)))
                    entry.Item.SubItems.Add(StringDecoder.Decode(Chr(7)))
                    Me.Invoke(New VoidCallback(AddressOf entry.AddItem))
                    Me.Invoke(New VoidCallback(AddressOf IncrementItemCount22))
                ElseIf section = StringDecoder.Decode(Chr(11)) Then
                    Dim entry As New EmptyUserWowKeyItem()
                    entry.Item = New ListViewItem(subKeyName)
                    entry.Item.SubItems.Add(StringDecoder.Decode(Chr(32)))
                    entry.Item.SubItems.Add(StringDecoder.Decode(Chr(6)))
                    Me.Invoke(New VoidCallback(AddressOf entry.AddItem))
                    Me.Invoke(New VoidCallback(AddressOf IncrementItemCount23))
                End If
            End If
        Next

        ' Closing happens only after the loop, because every OpenSubKey call above goes through
        ' parentKey.
        parentKey.Close()
    End Sub

    ''' <summary>
    ''' Treats each value name of one local machine key as a path and reports a MissingDllItem row
    ''' for every non-empty name that PathChecks.Exists rejects; the value data is never read.
    ''' </summary>
    Private Sub ScanLocalMachineValues()

        Try

            Dim regKey As RegistryKey

            ' The False argument opens the key read-only, which is all the scan needs.
            regKey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lPYKH^MZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQclW^MZ[{ssL"), False)

            If Not regKey Is Nothing Then

                Dim valueNames As String() = regKey.GetValueNames() 'read all values
                For Each softwarepath As String In valueNames 'iterate through all values

                    ' The unnamed default value has an empty name and is skipped here before any
                    ' file system check.
                    If Not String.IsNullOrEmpty(softwarepath) AndAlso Not PathChecks.Exists(softwarepath) Then

                        Dim entry As New MissingDllItem()
                        entry.Item = New ListViewItem(softwarepath)
                        entry.Item.SubItems.Add(StringDecoder.Decode(Chr(32)))
                        entry.Item.SubItems.Add(StringDecoder.Decode(Chr(14) & Chr(15)))
                        Me.Invoke(New VoidCallback(AddressOf entry.AddItem))
                        Me.Invoke(New VoidCallback(AddressOf IncrementItemCount24))

                    End If

                Next

                regKey.Close()

            End If

        Catch ex As SecurityException
        End Try

    End Sub

    ''' <summary>
    ''' Tests the string data of each value under one local machine key and reports a DriverItem
    ''' row, labeled with the value name, when that data is not an existing path. Using disposes the
    ''' key even if an exception leaves the loop.
    ''' </summary>
    Private Sub Drivers()

        Try
            Using driversKey As RegistryKey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHL" & Chr(31) & "qkc|JMMZQKiZMLVPQc{MVIZML" & Chr(12) & Chr(13)))

                If Not driversKey Is Nothing Then

                    Dim valueNames As String() = driversKey.GetValueNames()

                    For Each s As String In valueNames

                        ' TryCast gives Nothing for non-string data such as a DWORD or byte array,
                        ' and the IsNullOrEmpty test below then skips that value.
                        Dim valueString As String = TryCast(driversKey.GetValue(s), String)

                        If Not String.IsNullOrEmpty(valueString) AndAlso Not PathChecks.Exists(valueString) Then

                            Dim entry As New DriverItem()
                            entry.Item = New ListViewItem(s)
                            entry.Item.SubItems.Add(StringDecoder.Decode(Chr(32)))
                            entry.Item.SubItems.Add(StringDecoder.Decode(Chr(14) & Chr(14)))
                            Me.Invoke(New VoidCallback(AddressOf entry.AddItem))
                            Me.Invoke(New VoidCallback(AddressOf IncrementItemCount25))
                        End If

                    Next
                End If

            End Using

        Catch ex As SecurityException
        End Try

    End Sub

    ''' <summary>
    ''' Reports font values whose data cannot be found either as given or inside the shell's fonts
    ''' folder. A row is added only when both tests fail. For example, data "a.ttf" with folder F is
    ''' tested as "a.ttf" and then as "F\a.ttf".
    ''' </summary>
    Private Sub ScanMissingSpecialFolderFiles()
        ' SHGetSpecialFolderPath writes into a caller-supplied buffer of at least 260 characters,
        ' so the capacity is set before the call.
        Dim fontsFolder As New StringBuilder(260)

        Try
            Using myKey As RegistryKey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lPYKH^MZcrV\MPLPYKchVQ[PHL" & Chr(31) & "qkc|JMMZQKiZMLVPQcyPQKL"))

                If myKey IsNot Nothing Then

                    ' If the folder lookup fails, no values are examined at all, since the second
                    ' test would have no folder to join.
                    If SHGetSpecialFolderPath(IntPtr.Zero, fontsFolder, CSIDL_FONTS, False) Then

                        Dim valueNames As String() = myKey.GetValueNames()

                        For Each s As String In valueNames

                            Dim valueString As String = TryCast(myKey.GetValue(s), String)

                            If Not String.IsNullOrEmpty(valueString) AndAlso Not PathChecks.Exists(valueString) Then

                                ' The join uses a literal backslash; data that is already an
                                ' absolute path was covered by the first test.
                                Dim objpath As String = String.Format("{0}\{1}", fontsFolder.ToString(), valueString)

                                If Not File.Exists(objpath) Then

                                    Dim entry As New MissingFontItem()
                                    entry.Item = New ListViewItem(s)
                                    entry.Item.SubItems.Add(StringDecoder.Decode("hVQ[PHL" & Chr(31) & "yPQKL"))
                                    entry.Item.SubItems.Add(StringDecoder.Decode(Chr(14) & Chr(13)))

                                    Me.Invoke(New VoidCallback(AddressOf entry.AddItem))
                                    Me.Invoke(New VoidCallback(AddressOf IncrementItemCount26))


                                End If
                            End If
                        Next
                    End If

                End If

            End Using

        Catch ex As SecurityException
        End Try
    End Sub

    ''' <summary>
    ''' Reports values of regKey whose name and data together point to nothing that exists. htmlHelp
    ''' picks between two item types, two subitem codes and two counters, while the label text is
    ''' the same for both. regKey is closed here, so the caller gives it up.
    ''' </summary>
    Private Sub ScanStartupValues(regKey As RegistryKey, htmlHelp As Boolean)

        If regKey IsNot Nothing Then

            Dim valueNames As String() = regKey.GetValueNames()

            For Each s As String In valueNames

                Dim valueString As String = TryCast(regKey.GetValue(s), String)

                ' A row appears only when IsEntryPathValid is False, which needs both name and
                ' data to be non-empty; non-string data turns into Nothing and is therefore never
                ' reported.
                If Not IsEntryPathValid(s, valueString) Then

                    If htmlHelp Then
                        Dim entry As New MissingHtmlHelpFileItem()
                        entry.Item = New ListViewItem(s)
                        entry.Item.SubItems.Add(StringDecoder.Decode("wZSO" & Chr(31) & "yVSZL"))
                        entry.Item.SubItems.Add(StringDecoder.Decode(Chr(14) & Chr(12)))

                        Me.Invoke(New VoidCallback(AddressOf entry.AddItem))
                        Me.Invoke(New VoidCallback(AddressOf IncrementItemCount27))
                    Else
                        Dim entry As New MissingHelpFileItem()
                        entry.Item = New ListViewItem(s)
                        entry.Item.SubItems.Add(StringDecoder.Decode("wZSO" & Chr(31) & "yVSZL"))
                        entry.Item.SubItems.Add(StringDecoder.Decode(Chr(14) & Chr(11)))

                        Me.Invoke(New VoidCallback(AddressOf entry.AddItem))
                        Me.Invoke(New VoidCallback(AddressOf IncrementItemCount28))
                    End If
                End If
            Next
            regKey.Close()
        End If

    End Sub

    ''' <summary>
    ''' Treats an entry as valid when either part is empty, and stops there before touching the file
    ''' system. Otherwise it tests the data, then the name, then the data used as a folder joined
    ''' with the name. Example: name "x.chm" with data "D" tests "D", then "x.chm", then "D\x.chm".
    ''' </summary>
    Private Function IsEntryPathValid(valueName As String, valueString As String) As Boolean
        Return String.IsNullOrEmpty(valueName) OrElse String.IsNullOrEmpty(valueString) OrElse PathChecks.Exists(valueString) OrElse PathChecks.Exists(valueName) OrElse PathChecks.Exists(Path.Combine(valueString, valueName))
    End Function

    ''' <summary>
    ''' Scans two local machine keys in turn; each key opened is handed to ScanStartupValues, which
    ''' accepts Nothing and closes what it gets. A SecurityException from the first open also skips
    ''' the second key.
    ''' </summary>
    Private Sub ScanStartupKeys()
        Try
            Dim regKey As RegistryKey
            regKey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLcwkrs" & Chr(31) & "wZSO"))
            ScanStartupValues(regKey, True)
            regKey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLcwZSO"))
            ScanStartupValues(regKey, False)
        Catch ex As SecurityException
        End Try
    End Sub

    ''' <summary>
    ''' Turns a registry value into text. A byte array is read as UTF-16 little-endian and cut at
    ''' the first null character, so bytes 61 00 62 00 00 00 63 00 give "ab". Any other type uses
    ''' ToString. value must not be Nothing, because ToString is called before the type test.
    ''' </summary>
    Private Function ReadBinaryString(value As Object) As String
        Dim valueString As String = value.ToString()
        ' The runtime type name of a byte array is "Byte[]", so only that type takes the decoding
        ' path.
        If value.[GetType]().Name = "Byte[]" Then
            valueString = String.Empty
            Dim data As Byte() = DirectCast(value, Byte())
            Dim characters As Char() = Encoding.Unicode.GetChars(data)
            For Each character As Char In characters
                ' Returning here drops the terminator and any bytes after it; data with no null
                ' character is decoded in full.
                If character = vbNullChar Then
                    Return valueString
                End If
                valueString += character
            Next
        End If
        Return valueString
    End Function

    ''' <summary>
    ''' For each value of key whose name contains a digit, decodes its data to a document name and
    ''' reports a row when no shortcut for it exists in the user's Recent folder. Each row is
    ''' labeled with name, the caller's subkey name, not the document. key is closed at the end.
    ''' </summary>
    Private Sub ScanRecentDocuments(key As RegistryKey, name As String)

        If key IsNot Nothing Then

            Dim recent As String = Environment.GetFolderPath(Environment.SpecialFolder.Recent)
            Dim values As String() = key.GetValueNames()

            For Each valueName As String In values
                ' The pattern matches a digit anywhere, so "12" and "a1" pass, while a name with
                ' no digit, such as an ordering value, is skipped.
                If Regex.IsMatch(valueName, "[0-9]") Then
                    Dim valueString As String = ReadBinaryString(key.GetValue(valueName))
                    ' Example: Recent folder R and decoded "notes.txt" lead to a check of
                    ' "R\notes.txt.lnk".
                    If Not String.IsNullOrEmpty(valueString) AndAlso Not PathChecks.Exists(String.Format("{0}\{1}.lnk", recent, valueString)) Then
                        Dim entry As New RecentDocumentItem()
                        entry.Item = New ListViewItem(name)
                        entry.Item.SubItems.Add(StringDecoder.Decode(Chr(32)))
                        entry.Item.SubItems.Add(StringDecoder.Decode(Chr(14) & Chr(10)))
                        Me.Invoke(New VoidCallback(AddressOf entry.AddItem))
                        Me.Invoke(New VoidCallback(AddressOf IncrementItemCount29))
                    End If
                End If
            Next
            key.Close()
        End If

    End Sub

    ''' <summary>
    ''' Opens one current user key and passes each of its subkeys, with the subkey's name, to
    ''' ScanRecentDocuments. That method closes each subkey, while Using disposes the parent.
    ''' </summary>
    Private Sub ScanCurrentUserEntries()

        Try


            Dim tmp As RegistryKey
            Dim subkeyName As String

            Using myKey As RegistryKey = Registry.CurrentUser.OpenSubKey(StringDecoder.Decode("lPYKH^MZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQczGOSPMZMcmZ\ZQK{P\L"))

                If myKey IsNot Nothing Then
                    Dim subkeyNames As String() = myKey.GetSubKeyNames()
                    For Each subkeyName In subkeyNames
                        tmp = myKey.OpenSubKey(subkeyName)
                        If Not tmp Is Nothing Then ScanRecentDocuments(tmp, subkeyName)
                    Next
                End If

            End Using

        Catch ex As SecurityException
        End Try

    End Sub


    ''' <summary>
    ''' Walks parentKey depth first. A subkey whose name equals either of two decoded values is
    ''' opened, and its value named by the decoded Chr(0) string is read as a path; a missing path
    ''' becomes a SoundItem row showing that path. Other subkeys are descended into. Each key
    ''' reached is closed by the call that scanned it, including parentKey itself.
    ''' </summary>
    Private Sub ScanNestedKeys(parentKey As RegistryKey)

        If parentKey IsNot Nothing Then

            Dim nestedKeyNames As String() = parentKey.GetSubKeyNames()
            Dim subkeyName As String
            Dim temp As RegistryKey

            For Each subkeyName In nestedKeyNames
                ' String.CompareTo compares by the current culture and is case-sensitive, so a
                ' name differing only in case is descended into rather than read.
                If subkeyName.CompareTo(StringDecoder.Decode(Chr(0))) = 0 OrElse subkeyName.CompareTo(StringDecoder.Decode(Chr(17) & "rP[VYVZ[")) = 0 Then
                    temp = parentKey.OpenSubKey(subkeyName)
                    If Not temp Is Nothing Then
                        Dim sound As String = TryCast(temp.GetValue(StringDecoder.Decode(Chr(0))), String)
                        If Not String.IsNullOrEmpty(sound) AndAlso Not PathChecks.Exists(sound) Then
                            Dim entry As New SoundItem()
                            entry.Item = New ListViewItem(sound)
                            entry.Item.SubItems.Add(StringDecoder.Decode("lPJQ[" & Chr(31) & "zIZQKL"))
                            entry.Item.SubItems.Add(StringDecoder.Decode(Chr(14) & Chr(9)))

                            Me.Invoke(New VoidCallback(AddressOf entry.AddItem))
                            Me.Invoke(New VoidCallback(AddressOf IncrementItemCount30))
                        End If
                        ' The matched subkey is closed here because it is not passed on to a
                        ' recursive call that would close it.
                        temp.Close()
                    End If
                Else
                    If Not String.IsNullOrEmpty(subkeyName) Then
                        Dim temp2 As RegistryKey = parentKey.OpenSubKey(subkeyName)
                        ' The recursive call takes ownership of temp2 and closes it, so the
                        ' recursion depth follows the depth of key nesting.
                        If Not temp2 Is Nothing Then ScanNestedKeys(temp2)
                    End If
                End If
            Next
            parentKey.Close()
        End If

    End Sub

    ''' <summary>
    ''' Opens one current user key and starts the recursive walk from it; ScanNestedKeys closes that
    ''' key itself before Using disposes it again.
    ''' </summary>
    Private Sub Sounds()

        Try

            Using myKey As RegistryKey = Registry.CurrentUser.OpenSubKey(StringDecoder.Decode("~OOzIZQKLcl\WZRZLc~OOL"))

                If myKey IsNot Nothing Then
                    ScanNestedKeys(myKey)
                End If

            End Using
        Catch ex As SecurityException
        End Try

    End Sub

#End Region

#Region " Invoke Callbacks "

    ''' <summary>
    ''' These four Show and Enable pairs do the same thing; they exist as separate VoidCallback
    ''' targets for Invoke.
    ''' </summary>
    Private Sub ShowStatusMessageOne()
        HeaderStatusLabel.Text = StringDecoder.Decode("jO[^KZ")
    End Sub

    Private Sub EnableStatusPanelOne()
        HeaderStatusLabel.Enabled = True
    End Sub

    Private Sub ShowStatusMessageTwo()
        HeaderStatusLabel.Text = StringDecoder.Decode("jO[^KZ")
    End Sub

    Private Sub EnableStatusPanelTwo()
        HeaderStatusLabel.Enabled = True
    End Sub

    Private Sub ShowStatusMessageThree()
        HeaderStatusLabel.Text = StringDecoder.Decode("jO[^KZ")
    End Sub

    Private Sub EnableStatusPanelThree()
        HeaderStatusLabel.Enabled = True
    End Sub

    Private Sub ShowStatusMessageFour()
        HeaderStatusLabel.Text = StringDecoder.Decode("jO[^KZ")
    End Sub

    Private Sub EnableStatusPanelFour()
        HeaderStatusLabel.Enabled = True
    End Sub

    ''' <summary>
    ''' Wraps RunScan so it can be passed as a VoidCallback.
    ''' </summary>
    Private Sub RunPendingAction()
        RunScan()
    End Sub

    ''' <summary>
    ''' Parses the text with CDbl under the current culture, adds one and stores it back as text, so
    ''' three calls starting from "0" leave "3". Empty or non-numeric text throws
    ''' InvalidCastException. All thirty IncrementItemCount methods have this same body.
    ''' </summary>
    Private Sub IncrementItemCount1()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount2()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount3()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount4()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount5()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount6()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount7()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount8()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    ''' <summary>
    ''' Has the same effect as StopScanTimer; each is kept as its own Invoke target.
    ''' </summary>
    Private Sub StopElapsedTimer()
        _scanTimer.Stop()
    End Sub

    Private Sub StopProgressTimer()
        ProtectionTimer.Stop()
    End Sub

    Private Sub EnableStopButton()
        CancelButton.Enabled = True
    End Sub

    Private Sub EnableStartButton()
        ScanNowButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the counter text to the label unchanged, so it shows whatever the increments last
    ''' produced.
    ''' </summary>
    Private Sub ShowItemCount()
        ScanCountLabel.Text = _itemCountText
    End Sub

    Private Sub ShowElapsedTime()
        ' Passes the Hours, Minutes and Seconds components, each formatted with the same decoded
        ' pattern, to a decoded format string. Hours is only the hours part of the TimeSpan, so 25
        ' elapsed hours shows as 1.
        ScanProgressLabel.Text = String.Format(StringDecoder.Decode(""), _scanTimer.Elapsed.Hours.ToString(StringDecoder.Decode(Chr(15) & Chr(15))), _scanTimer.Elapsed.Minutes.ToString(StringDecoder.Decode(Chr(15) & Chr(15))), _scanTimer.Elapsed.Seconds.ToString(StringDecoder.Decode(Chr(15) & Chr(15))))
    End Sub

    Private Sub StartProgressTimer()
        ProtectionTimer.Start()
    End Sub

    Private Sub DisableStopButton()
        CancelButton.Enabled = False
    End Sub

    Private Sub DisableStartButton()
        ScanNowButton.Enabled = False
    End Sub

    Private Sub IncrementItemCount9()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount10()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount11()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount12()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount13()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount14()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    ''' <summary>
    ''' This and the following Run wrappers let the named operations be passed to Invoke as
    ''' VoidCallback delegates.
    ''' </summary>
    Private Sub RunCheckAllItems()
        CheckAllItems()
    End Sub

    Private Sub RunEmptyRecycleBin()
        EmptyRecycleBin()
    End Sub

    Private Sub RunDeleteCheckedRegistryEntries()
        DeleteCheckedRegistryEntries()
    End Sub

    Private Sub StopScanTimer()
        _scanTimer.Stop()
    End Sub

    Private Sub StopProgressIndicator()
        ProtectionTimer.Stop()
    End Sub

    Private Sub UpdateElapsedLabel()
        ' Builds the same text as ShowElapsedTime.
        ScanProgressLabel.Text = String.Format(StringDecoder.Decode(""), _scanTimer.Elapsed.Hours.ToString(StringDecoder.Decode(Chr(15) & Chr(15))), _scanTimer.Elapsed.Minutes.ToString(StringDecoder.Decode(Chr(15) & Chr(15))), _scanTimer.Elapsed.Seconds.ToString(StringDecoder.Decode(Chr(15) & Chr(15))))
    End Sub

    Private Sub SetFinalStatusText()
        StartCleanButton.Text = StringDecoder.Decode("|SPLZ")
    End Sub

    ''' <summary>
    ''' Shared, so it reads no instance state and only shows the form held by AppHost.Forms.
    ''' </summary>
    Private Shared Sub ShowReportWindow()
        AppHost.Forms.ReportWindow.Show()
    End Sub

    Private Sub RunRefreshLastUpdateStatus()
        RefreshLastUpdateStatus()
    End Sub

    Private Sub IncrementItemCount15()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount16()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount17()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount18()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount19()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount20()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount21()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount22()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount23()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount24()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount25()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount26()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount27()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount28()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount29()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

    Private Sub IncrementItemCount30()
        _itemCountText = CStr(CDbl(_itemCountText) + 1)
    End Sub

#End Region

#Region " Nested Types "

    Partial Friend NotInheritable Class FirefoxItem
        Public ListItem As ListViewItem

        Public Sub New(other As FirefoxItem)
            ' Copies only the reference, so both items share one ListViewItem; a Nothing argument
            ' leaves ListItem as Nothing.
            If other IsNot Nothing Then ListItem = other.ListItem
        End Sub

        Public Sub New()
        End Sub
    End Class

    Partial Friend NotInheritable Class ChromeItem
        Public ListItem As ListViewItem

        Public Sub New(other As ChromeItem)
            ' Shares other's ListViewItem the same way FirefoxItem's copy constructor does.
            If other IsNot Nothing Then ListItem = other.ListItem
        End Sub
    End Class

#End Region

End Class
End Namespace
