Imports System.Runtime.InteropServices

Namespace ___codefort
' The Windows Shell's automation objects (Shell.Application and its folders) and the shell32 call
' that reads an icon out of a file. They exist only on Windows: elsewhere their calls fail and the
' callers' own error handling goes on.

''' <summary>The Shell.Application object.</summary>
<ComImport(), Guid("D8F015C0-C278-11CE-A49E-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
Friend Interface IShellDispatch
    <DispId(&H60020002)> Function [NameSpace](ByVal vDir As Object) As Folder
End Interface

''' <summary>A Shell folder.</summary>
<ComImport(), Guid("BBCBDE60-C3FF-11CE-8350-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
Friend Interface Folder
    <DispId(&H60020004)> Function Items() As Object
End Interface

''' <summary>An item of a Shell folder.</summary>
<ComImport(), Guid("FAC32C80-CBE4-11CE-8350-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
Friend Interface FolderItem
    <DispId(&H60020004)> ReadOnly Property Path As String
    <DispId(&H6002000D)> ReadOnly Property Size As Integer
End Interface

''' <summary>The Shell's special folders by number.</summary>
Friend Enum ShellSpecialFolderConstants
    ''' <summary>The recycle bin.</summary>
    ssfBITBUCKET = 10
End Enum

Friend NotInheritable Class NativeIcons
    <DllImport("shell32.dll", CharSet:=CharSet.Auto)>
    Public Shared Function ExtractIcon(ByVal hInst As IntPtr, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As IntPtr
    End Function
End Class
End Namespace
