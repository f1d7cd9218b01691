Imports System.IO

Namespace ___codefort
''' <summary>The folders of browser, recent, cookie, history and cache files, and their cleaning.</summary>
Friend NotInheritable Class Bootstrap

    ''' <summary>
    ''' Joins the special folder with the parts, and creates the folder when it is missing. So the
    ''' Get…Path methods that use it return the full path of a folder that exists. CreateDirectory
    ''' leaves a folder that is already there as it is.
    ''' </summary>
    Private Shared Function UserFolder(ByVal root As Environment.SpecialFolder, ByVal ParamArray parts As String()) As String
        Return Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(root), Path.Combine(parts))).FullName
    End Function

    ''' <summary>The folder InitializeForm probes for firefox.</summary>
    Public Shared Function GetFireFoxProfilePath() As String
        ' The decoded text is appended straight to the folder path, with no Path.Combine, so any
        ' separator must come from the text itself. Unlike UserFolder, this does not create the
        ' folder.
        Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & StringDecoder.Decode("crPEVSS^cyVMZYPGcoMPYVSZL")
    End Function

    ''' <summary>The folder InitializeForm probes for chrome.</summary>
    Public Shared Function GetGoogleChromeProfilePath() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & StringDecoder.Decode("cxPPXSZc|WMPRZ")
    End Function

    Public Shared Function GetRecentFilesPath() As String
        Return UserFolder(Environment.SpecialFolder.ApplicationData, "Microsoft", "Windows", "Recent")
    End Function

    Public Shared Function GetCookiesPath() As String
        Return UserFolder(Environment.SpecialFolder.ApplicationData, "Microsoft", "Windows", "Cookies")
    End Function

    Public Shared Function GetHistoryPath() As String
        Return UserFolder(Environment.SpecialFolder.LocalApplicationData, "Microsoft", "Windows", "History")
    End Function

    Public Shared Function GetInternetCachePath() As String
        Return UserFolder(Environment.SpecialFolder.LocalApplicationData, "Microsoft", "Windows", "INetCache")
    End Function

    ''' <summary>Deletes every file under the folder; a file that cannot go stays, the rest go on.</summary>
    Private Shared Sub DeleteFilesUnder(ByVal folder As String)
        ' GetFiles with AllDirectories collects the whole tree before any file is deleted, and
        ' folders stay in place. Only Delete is guarded, so a missing or unreadable folder makes
        ' GetFiles throw out of this method.
        For Each file As String In Directory.GetFiles(folder, "*", SearchOption.AllDirectories)
            Try
                System.IO.File.Delete(file)
            Catch ex As Exception
            End Try
        Next
    End Sub

    Public Shared Sub CleanFirefox()
        DeleteFilesUnder(GetFireFoxProfilePath())
    End Sub

    Public Shared Sub CleanChrome()
        DeleteFilesUnder(GetGoogleChromeProfilePath())
    End Sub

    Public Shared Sub CleanRecentFiles()
        DeleteFilesUnder(GetRecentFilesPath())
    End Sub

    Public Shared Sub CleanCookies()
        DeleteFilesUnder(GetCookiesPath())
    End Sub

    Public Shared Sub CleanHistory()
        DeleteFilesUnder(GetHistoryPath())
    End Sub

    Public Shared Sub CleanTemp()
        ' Path.GetTempPath is the current user's temp folder. A file held open by a running
        ' program throws on Delete and is skipped.
        DeleteFilesUnder(Path.GetTempPath())
    End Sub

    Public Shared Sub CleanTemporaryFiles()
        DeleteFilesUnder(GetInternetCachePath())
    End Sub

End Class
End Namespace
