Imports System.Runtime.InteropServices

Namespace ___codefort
' The Windows Shell's automation objects (Shell.Application and its folders) and the shell32 call
' that reads an icon out of a file. They exist only on Windows: elsewhere their calls fail and the
' callers' own error handling goes on.

''' <summary>The Shell.Application object (IShellDispatch).</summary>
<ComImport(), Guid("D8F015C0-C278-11CE-A49E-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
Friend Interface IRecycleBinShell
    <DispId(&H60020002)> Function [NameSpace](ByVal folder As Object) As ITitledObject
End Interface

''' <summary>A Shell folder (Folder).</summary>
<ComImport(), Guid("BBCBDE60-C3FF-11CE-8350-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
Friend Interface ITitledObject
    ''' <summary>The folder's items (Folder.Items).</summary>
    <DispId(&H60020004)> Function GetHostedObject() As Object
End Interface

''' <summary>An item of a Shell folder (FolderItem).</summary>
<ComImport(), Guid("FAC32C80-CBE4-11CE-8350-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
Friend Interface INamedItem
    <DispId(&H60020004)> ReadOnly Property Path As String
    ''' <summary>The item's size (FolderItem.Size).</summary>
    <DispId(&H6002000D)> ReadOnly Property Attributes As Integer
End Interface

''' <summary>The Shell's special folders by number.</summary>
Friend Enum SpecialFolder
    ''' <summary>The recycle bin.</summary>
    SpecialFolder10 = 10
End Enum

Friend NotInheritable Class NativeIcons
    <DllImport("shell32.dll", CharSet:=CharSet.Auto)>
    Public Shared Function ExtractIcon(ByVal hInst As IntPtr, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As IntPtr
    End Function
End Class
End Namespace
