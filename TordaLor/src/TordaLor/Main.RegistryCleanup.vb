' Builds, shows and acts on a list of registry cleanup candidates for the main form. The Scan
' methods read registry keys and test them against other keys or the file system through
' PathChecks. They add each hit as a row in AppHost.Forms.clearlist.registrylistview, marshalled
' with Invoke. Each row holds the entry name as its text and a short code in column 2.
' DeleteCheckedRegistryEntries later matches that code to pick the hive, the parent key and
' whether to delete a subtree or a value. Deletion also requires the row to be checked and the
' matching AppHost2.Options flag to be on. The file also sets the header's update-status look and
' empties the recycle bin.
Imports Microsoft.Win32
Imports System.Security
Imports ___codefort

Namespace TordaLor
Partial Public NotInheritable Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the header label and logo from the last-update value. A fixed sentinel string gets the
    ''' orange look without any date parsing. Otherwise the value is parsed with CDate and compared
    ''' with the current time. If the value cannot be parsed, CDate throws and the empty Catch
    ''' leaves the header as it was.
    ''' </summary>
    Private Sub RefreshLastUpdateStatus()
        Try
            If AppHost2.Options.lasts = StringDecoder.Decode("QZIZM") Then
                HeaderTitleLabel.Text = StringDecoder.Decode("lK^KJL")
                HeaderTitleLabel.ForeColor = Color.FromArgb(230, 130, 0)
                HeaderLogoPictureBox.BackColor = Color.FromArgb(230, 130, 0)
                HeaderLogoPictureBox.Image = My.Resources.appbar_check
            ElseIf CDate(AppHost2.Options.lasts) < DateTime.Now.AddDays(-8) Then
                HeaderTitleLabel.Text = StringDecoder.Decode("lK^KJL" & ChrW(5) & ChrW(31) & "}^[")
                HeaderTitleLabel.ForeColor = Color.FromArgb(226, 63, 63)
                HeaderLogoPictureBox.BackColor = Color.FromArgb(226, 63, 63)
                HeaderLogoPictureBox.Image = My.Resources.appbar_close
            ElseIf CDate(AppHost2.Options.lasts) < DateTime.Now.AddDays(-2) Then
                HeaderTitleLabel.Text = StringDecoder.Decode("lK^KJL")
                HeaderTitleLabel.ForeColor = Color.FromArgb(230, 130, 0)
                HeaderLogoPictureBox.BackColor = Color.FromArgb(230, 130, 0)
                HeaderLogoPictureBox.Image = My.Resources.appbar_check
            Else
                HeaderTitleLabel.Text = StringDecoder.Decode("lK^KJL" & ChrW(5) & ChrW(31) & "|SZ^Q")
                HeaderTitleLabel.ForeColor = Color.FromArgb(28, 147, 64)
                HeaderLogoPictureBox.BackColor = Color.FromArgb(28, 147, 64)
                HeaderLogoPictureBox.Image = My.Resources.appbar_check
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Walks every row and dispatches on the code in column 2. A row is only touched when it is
    ''' checked and its option flag is true. The row's own text is the subkey or value name to
    ''' remove under the branch's parent key. Each branch has its own empty Catch, so a failed
    ''' delete skips that row only and the loop goes on.
    ''' </summary>
    Private Sub DeleteCheckedRegistryEntries()

        For i As Integer = 0 To AppHost.Forms.clearlist.registrylistview.Items.Count - 1
            ' The codes match what the scanners write. Code 13 comes from ScanMissingRegistryKeys
            ' with results True, 12 from it with False, 11 from ScanAppPaths and 10 from
            ' ScanRegistryValues.
            If AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(14))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.appinfo = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            ' The key is opened writable because deletion needs write access. If
                            ' the key is absent, OpenSubKey returns Nothing, and the call below
                            ' throws into the empty Catch.
                            regkey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQcjQVQLK^SS"), True)
                            regkey.DeleteSubKeyTree(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(13))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.appinfo = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            ' Rows coded 13 are removed from this LocalMachine key with their
                            ' whole subtree.
                            regkey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQc~OO" & ChrW(31) & "r^Q^XZRZQKc~mo|^\WZc"), True)
                            regkey.DeleteSubKeyTree(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(12))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.appinfo = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            ' Rows coded 12 use the same encoded path as the code-13 branch, but
                            ' under CurrentUser, matching the results False case of
                            ' ScanMissingRegistryKeys.
                            regkey = Registry.CurrentUser.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQc~OO" & ChrW(31) & "r^Q^XZRZQKc~mo|^\WZc"), True)
                            regkey.DeleteSubKeyTree(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(11))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.apppaths = True Then
                        If AppHost2.Options.apppaths = True Then
                            If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                                Dim regkey As RegistryKey
                                ' This encoded path is identical to the one ScanAppPaths
                                ' enumerates. Every row it produced, named or unnamed, is
                                ' therefore removed here as a whole subkey.
                                regkey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lPYKH^MZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQc~OO" & ChrW(31) & "o^KWL"), True)
                                regkey.DeleteSubKeyTree(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                            End If
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(10))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.apppaths = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            ' The path is the same one ScanRegistryValues reads. Its rows are
                            ' value names, so DeleteValue is used rather than DeleteSubKeyTree.
                            regkey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQcvQLK^SSZMcyPS[ZML"), True)
                            regkey.DeleteValue(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(9))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.appsett = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            ' Rows coded 9 and 8 share one encoded path, under LocalMachine and
                            ' CurrentUser respectively. Rows coded 7 and 6 do the same one level
                            ' deeper.
                            regkey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzc"), True)
                            regkey.DeleteSubKeyTree(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(8))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.appsett = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            regkey = Registry.CurrentUser.OpenSubKey(StringDecoder.Decode("lpykh~mzc"), True)
                            regkey.DeleteSubKeyTree(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try

            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(7))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.appsett = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            regkey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzchPH" & ChrW(9) & ChrW(11) & ChrW(12) & ChrW(13) & "qP[Z"), True)
                            regkey.DeleteSubKeyTree(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(6))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.appsett = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            regkey = Registry.CurrentUser.OpenSubKey(StringDecoder.Decode("lpykh~mzchPH" & ChrW(9) & ChrW(11) & ChrW(12) & ChrW(13) & "qP[Z"), True)
                            regkey.DeleteSubKeyTree(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(14) & ChrW(15))) Then
                '' CLEAR REGISTRY NOW
                Try
                    ' The remaining two-character codes each pair one options flag with one fixed
                    ' key. Some delete values and others delete subtrees, as each branch's call
                    ' shows.
                    If AppHost2.Options.uneseddll = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            regkey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lPYKH^MZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQclW^MZ[{ssL"), True)
                            regkey.DeleteValue(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(14) & ChrW(14))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.drivers = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            regkey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHL" & ChrW(31) & "qkc|JMMZQKiZMLVPQc{MVIZML" & ChrW(12) & ChrW(13)), True)
                            regkey.DeleteValue(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(14) & ChrW(13))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.font = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            regkey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lPYKH^MZcrV\MPLPYKchVQ[PHL" & ChrW(31) & "qkc|JMMZQKiZMLVPQcyPQKL"), True)
                            regkey.DeleteValue(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(14) & ChrW(12))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.helpfiles = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            regkey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLcwkrs" & ChrW(31) & "wZSO"), True)
                            regkey.DeleteValue(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(14) & ChrW(11))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.helpfiles = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            regkey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLcwZSO"), True)
                            regkey.DeleteValue(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(14) & ChrW(10))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.historylist = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            ' This branch and the code-10-with-prefix-1 branch below it work under
                            ' CurrentUser rather than LocalMachine.
                            regkey = Registry.CurrentUser.OpenSubKey(StringDecoder.Decode("lPYKH^MZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQczGOSPMZMcmZ\ZQK{P\L"), True)
                            regkey.DeleteSubKeyTree(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            ElseIf AppHost.Forms.clearlist.registrylistview.Items(i).SubItems(2).Text = (StringDecoder.Decode(ChrW(14) & ChrW(9))) Then
                '' CLEAR REGISTRY NOW
                Try
                    If AppHost2.Options.sounds = True Then
                        If AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True Then
                            Dim regkey As RegistryKey
                            regkey = Registry.CurrentUser.OpenSubKey(StringDecoder.Decode("~OOzIZQKLcl\WZRZLc~OOL"), True)
                            regkey.DeleteValue(AppHost.Forms.clearlist.registrylistview.Items(i).Text)
                        End If
                    End If
                Catch
                End Try
            End If
        Next
    End Sub


    ''' <summary>
    ''' Empties the recycle bin with the no-sound and no-confirmation flags, so no dialog appears.
    ''' It then asks the shell to refresh the bin icon so the icon reflects the emptied state.
    ''' </summary>
    Private Sub EmptyRecycleBin()
        Dim win = Me.Handle.ToInt32()
        SHEmptyRecycleBin(win, StringDecoder.Decode(""), SHERB_NOSOUND Or SHERB_NOCONFIRMATION)
        Call SHUpdateRecycleBinIcon()
    End Sub

    ''' <summary>
    ''' Lists subkeys of objRegKey that have no key of the same name under a fixed LocalMachine
    ''' path, built by appending the subkey name to a decoded prefix. A Nothing key produces no
    ''' rows. The results flag picks the item class, the column-2 code (13 for True, 12 for False)
    ''' and the counter to bump. That code later decides which hive DeleteCheckedRegistryEntries
    ''' deletes from.
    ''' </summary>
    Private Sub ScanMissingRegistryKeys(ByVal objRegKey As RegistryKey, ByVal results As Boolean)
        If objRegKey IsNot Nothing Then
            For Each strSubKeyName As String In objRegKey.GetSubKeyNames
                If Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQcjQVQLK^SSc") & strSubKeyName) Is Nothing = True Then
                    If results = True Then
                        Dim entry As New OrphanedMachineKeyItem
                        entry.Item = New ListViewItem(strSubKeyName)
                        entry.Item.SubItems.Add(StringDecoder.Decode("~OO" & ChrW(31) & "vQYPMR^KVPQ"))
                        entry.Item.SubItems.Add(StringDecoder.Decode(ChrW(13)))
                        ' Invoke runs the insert and the counter update on the form's UI thread
                        ' and waits for each to finish. This lets the scan run off the UI thread
                        ' while the list and counters are still changed only by the UI thread.
                        Invoke(New VoidCallback(AddressOf entry.Inserting))
                        Invoke(New VoidCallback(AddressOf IncrementItemCount15))
                    Else
                        Dim entry As New OrphanedUserKeyItem
                        entry.Item = New ListViewItem(strSubKeyName)
                        entry.Item.SubItems.Add(StringDecoder.Decode("~OO" & ChrW(31) & "vQYPMR^KVPQ"))
                        entry.Item.SubItems.Add(StringDecoder.Decode(ChrW(12)))
                        Invoke(New VoidCallback(AddressOf entry.Inserting))
                        Invoke(New VoidCallback(AddressOf IncrementItemCount16))
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Checks each subkey of a fixed LocalMachine key and reports those whose program cannot be
    ''' found. A subkey is reported as unnamed when its name value is empty or not a string.
    ''' Otherwise it is reported when neither its display name nor the subkey name passes the
    ''' PathChecks search. Both kinds of report get code 11.
    ''' </summary>
    Private Sub ScanAppPaths()
        Dim missingEntry As AppPathInvoker = Nothing
        Dim unnamedEntry As AppPathInvoker.InvalidAppPathInvoker = Nothing
        Dim regkey As RegistryKey = Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lPYKH^MZcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQc~OO" & ChrW(31) & "o^KWL"))
        If regkey IsNot Nothing Then
            Dim resultSet As Integer = 0
            For Each strSubKeyName As String In regkey.GetSubKeyNames
                ' A fresh invoker is made on every pass and receives the previous one. This
                ' happens before any skip, so every enumerated subkey advances the chain, even
                ' ones that end up not reported.
                missingEntry = New AppPathInvoker(missingEntry)
                Dim subkey As RegistryKey = regkey.OpenSubKey(strSubKeyName)

                ' A subkey that cannot be opened, for example for lack of rights, is skipped
                ' rather than reported.
                If subkey Is Nothing Then Continue For

                ' Both this test and the display-name read use the same value name. A value whose
                ' numeric form is 1 makes the entry skip all further checks.
                If Val(subkey.GetValue(StringDecoder.Decode(""))) = 1 Then Continue For

                Dim displayName As String = TryCast(subkey.GetValue(StringDecoder.Decode("")), String)
                Dim uninstallCommand As String = TryCast(subkey.GetValue(StringDecoder.Decode("o^KW")), String)
                If String.IsNullOrEmpty(displayName) Then
                    unnamedEntry = New AppPathInvoker.InvalidAppPathInvoker(unnamedEntry)
                    unnamedEntry.Item = New ListViewItem(strSubKeyName)
                    unnamedEntry.Item.SubItems.Add(StringDecoder.Decode("~OO" & ChrW(31) & "sP\^KVPQL"))
                    unnamedEntry.Item.SubItems.Add(StringDecoder.Decode(ChrW(11)))
                    Invoke(New VoidCallback(AddressOf unnamedEntry.Inserting))
                    Invoke(New VoidCallback(AddressOf IncrementItemCount17))
                    Continue For
                End If

                ' When a command value is present, the search uses it together with each candidate
                ' name. Otherwise only the names are searched. A hit on either name keeps the
                ' entry off the list.
                If (Not String.IsNullOrEmpty(uninstallCommand)) Then
                    ' IF PROGRAM FOLDER EXISTS.
                    If (PathChecks.SearchPath(displayName, uninstallCommand) = True) OrElse (PathChecks.SearchPath(strSubKeyName, uninstallCommand) = True) Then
                        resultSet = 0
                    Else
                        resultSet = 1
                    End If

                    ' resultSet only steers this skip; it is reset on every path through the loop,
                    ' so no earlier subkey affects it.
                    If (resultSet = 0) Then Continue For
                Else
                    If (PathChecks.SearchName(displayName) = True) OrElse (PathChecks.SearchName(strSubKeyName) = True) Then
                        resultSet = 0
                    Else
                        resultSet = 1
                    End If

                    If (resultSet = 0) Then Continue For
                End If

                ' IF PROGRAM FOLDER DOENST EXISTS.
                missingEntry.Item = New ListViewItem(strSubKeyName)
                missingEntry.Item.SubItems.Add(StringDecoder.Decode("~OO" & ChrW(31) & "sP\^KVPQL"))
                missingEntry.Item.SubItems.Add(StringDecoder.Decode(ChrW(11)))
                Invoke(New VoidCallback(AddressOf missingEntry.Inserting))
                Invoke(New VoidCallback(AddressOf IncrementItemCount18))

            Next

            ' Close is only reached after the loop ends normally. The subkeys opened inside the
            ' loop are never closed here.
            regkey.Close()
        End If
    End Sub
    ''' <summary>
    ''' Treats each value name under a fixed LocalMachine key as a file-system path. Every name
    ''' PathChecks.PathExists rejects becomes a row coded 10, which DeleteCheckedRegistryEntries
    ''' removes with DeleteValue. The key is opened read-only, because deletion reopens it writable
    ''' later.
    ''' </summary>
    Private Sub ScanRegistryValues()


        Dim regkey As RegistryKey = _
        Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzcrV\MPLPYKchVQ[PHLc|JMMZQKiZMLVPQcvQLK^SSZMcyPS[ZML"))
        If regkey IsNot Nothing Then
            For Each strSubKeyName As String In regkey.GetValueNames
                If PathChecks.PathExists(strSubKeyName) = False Then
                    Dim entry As New MissingPathValueItem
                    entry.Item = New ListViewItem(strSubKeyName)
                    entry.Item.SubItems.Add(StringDecoder.Decode("~OO" & ChrW(31) & "sP\^KVPQL"))
                    entry.Item.SubItems.Add(StringDecoder.Decode(ChrW(10)))

                    Invoke(New VoidCallback(AddressOf entry.Inserting))
                    Invoke(New VoidCallback(AddressOf IncrementItemCount19))
                End If
            Next
            regkey.Close()
        End If
    End Sub

    ''' <summary>
    ''' Marks every row as checked. DeleteCheckedRegistryEntries still skips rows whose category
    ''' option is off.
    ''' </summary>
    Private Sub CheckAllItems()
        For i As Integer = 0 To AppHost.Forms.clearlist.registrylistview.Items.Count - 1
            AppHost.Forms.clearlist.registrylistview.Items(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Returns True only for a key with no subkeys and no values. A Nothing key counts as not
    ''' empty, so a caller won't treat a missing key as removable.
    ''' </summary>
    Private Function IsKeyEmpty(ByVal objRegKey As RegistryKey) As Boolean
        Dim valueCount, subkeyCount As Integer

        If objRegKey Is Nothing Then Return False

        valueCount = objRegKey.ValueCount
        subkeyCount = objRegKey.SubKeyCount

        ' A value read under this decoded name can exist even when ValueCount is 0. In that case
        ' it counts as one value. For example, 0 named values, 0 subkeys and this value present
        ' gives valueCount 1, so the result is False.
        If (objRegKey.ValueCount = 0) AndAlso (objRegKey.GetValue(StringDecoder.Decode("")) IsNot Nothing) Then
            valueCount = 1
        End If

        If ((valueCount <> 0)) OrElse (subkeyCount <> 0) Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Runs ScanSubKeyEntries over the same encoded path under LocalMachine and CurrentUser,
    ''' passing codes 14 and 13. A second path under both hives is scanned only when
    ''' PathChecks.IsAdministrator is true.
    ''' </summary>
    Private Sub ScanAllRegistryLocations()
        Try
            ' OpenSubKey returns Nothing when the key is absent, and ScanSubKeyEntries receives
            ' that Nothing as is.
            ScanSubKeyEntries(Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mz")), StringDecoder.Decode(ChrW(14)))
            ScanSubKeyEntries(Registry.CurrentUser.OpenSubKey(StringDecoder.Decode("lpykh~mz")), StringDecoder.Decode(ChrW(13)))
            If PathChecks.IsAdministrator = True Then
                ScanSubKeyEntries(Registry.LocalMachine.OpenSubKey(StringDecoder.Decode("lpykh~mzchPH" & ChrW(9) & ChrW(11) & ChrW(12) & ChrW(13) & "qP[Z")), StringDecoder.Decode(ChrW(12)))
                ScanSubKeyEntries(Registry.CurrentUser.OpenSubKey(StringDecoder.Decode("lpykh~mzchPH" & ChrW(9) & ChrW(11) & ChrW(12) & ChrW(13) & "qP[Z")), StringDecoder.Decode(ChrW(11)))
            End If
        Catch ex As SecurityException
        End Try
    End Sub
End Class
End Namespace
