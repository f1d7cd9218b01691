Imports Microsoft.Win32

Namespace ___codefort
''' <summary>The values of one uninstall key, each property the value of its own name.</summary>
Friend NotInheritable Class InstalledProgram

    ''' <summary>
    ''' The key is kept but not closed here. Each property reads the registry again, so the key must
    ''' stay open for as long as properties are read.
    ''' </summary>
    Private ReadOnly _key As RegistryKey

    Public Sub New(ByVal key As RegistryKey)
        _key = key
    End Sub

    Private Function Text(ByVal name As String) As String
        ' Convert.ToString gives an empty string for a missing value (Nothing), so a missing text
        ' property reads as "" rather than Nothing.
        Return Convert.ToString(_key.GetValue(name))
    End Function

    ''' <summary>A flag is set when its value is the DWORD 1.</summary>
    Private Function Flag(ByVal name As String) As Boolean
        ' Object.Equals compares against a boxed Integer 1, which is how a DWORD comes back. A
        ' string "1", a QWORD 1 (a Long) or a missing value all give False.
        Return Equals(_key.GetValue(name), 1)
    End Function

    Public ReadOnly Property DisplayName As String
        Get
            Return Text("DisplayName")
        End Get
    End Property

    Public ReadOnly Property UninstallPath As String
        Get
            Return Text("UninstallPath")
        End Get
    End Property

    Public ReadOnly Property ReleaseChannel As String
        Get
            Return Text("ReleaseChannel")
        End Get
    End Property

    Public ReadOnly Property InstallDate As String
        Get
            Return Text("InstallDate")
        End Get
    End Property

    Public ReadOnly Property Note As String
        Get
            Return Text("Note")
        End Get
    End Property

    Public ReadOnly Property SystemComponent As Boolean
        Get
            Return Flag("SystemComponent")
        End Get
    End Property

    Public ReadOnly Property NoDisplay As Boolean
        Get
            Return Flag("NoDisplay")
        End Get
    End Property

    Public ReadOnly Property HasPatch As Boolean
        Get
            Return Flag("HasPatch")
        End Get
    End Property

End Class
End Namespace
