' Declares the main window of a Windows Forms application: its controls, the native Shell, System
' Restore and keyboard functions it can call, and the fields that carry state between its
' handlers. Field initializers run first, capturing the cursor position, the start-up drive root
' and empty lists, and then the constructor calls InitializeComponent. Dispose releases the
' component container before passing control to the base form, so anything registered in that
' container is freed along with the window.
Imports System.Threading
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Namespace TordaLor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the sequence number of a System Restore point and returns zero on success. DllImport
    ''' binds on the first call, not at load, so a system without Srclient.dll raises
    ''' DllNotFoundException only when this is invoked.
    ''' </summary>
    <DllImport("Srclient.dll")> _
    Public Shared Function SRRemoveRestorePoint(ByVal index As Integer) As Integer
    End Function
    ''' <summary>
    ''' The high bit of the returned Short is set, making the value negative, while the key is held
    ''' down at the moment of the call.
    ''' </summary>
    Public Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Short
    ''' <summary>
    ''' The alias selects the ANSI entry point, which matches Declare's default ANSI string
    ''' marshalling. dwFlags takes the SHERB constants below, combined with Or.
    ''' </summary>
    Private Declare Function SHEmptyRecycleBin Lib "shell32.dll" Alias "SHEmptyRecycleBinA" (ByVal hWnd As Integer, ByVal pszRootPath As String, ByVal dwFlags As Integer) As Integer
    ''' <summary>
    ''' Redraws the Recycle Bin icon so its empty or full look matches the bin's contents after a
    ''' change.
    ''' </summary>
    Private Declare Function SHUpdateRecycleBinIcon Lib "shell32.dll" () As Integer
    ''' <summary>
    ''' The StringBuilder must already have room for a full path, at least 260 characters, before
    ''' the call, because the function writes into it. The result is True on success, and fCreate
    ''' asks for the folder to be created if it is missing.
    ''' </summary>
    <DllImport("shell32.dll")> _
    Public Shared Function SHGetSpecialFolderPath(ByVal hwndOwner As IntPtr, _
    <Out()> ByVal strPath As StringBuilder, _
    ByVal nFolder As Integer, ByVal fCreate As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' Can stay Nothing when no component needs a container, which is why Dispose checks it before
    ''' use.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because of WithEvents, handlers declared with Handles attach automatically. Assigning a new
    ''' object to one of these fields moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents FormMenu As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents AppTitle As System.Windows.Forms.Label
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents settingstab As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents scantab As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BottomDockInfo As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents restoretab As System.Windows.Forms.Panel
    Friend WithEvents toolboxtab As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents lvSystemRestorePoints As System.Windows.Forms.ListView
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents scannertab As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FranceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private _dragging As Boolean
    Private _dragOffsetX As Integer
    Private _dragOffsetY As Integer
    ''' <summary>
    ''' With implicit conversion, the Integer 0 is stored as the string "0". The same applies to
    ''' _lastMessage and _elapsedText.
    ''' </summary>
    Private _itemCountText As String = 0
    Private _lastMessage As String = 0
    Private _workerThread As Thread
    Private _secondaryThread As Thread
    Private _isCancelled As Boolean = False
    ''' <summary>
    ''' Created stopped, so Elapsed reads zero until Start is called.
    ''' </summary>
    Private _scanTimer As New Stopwatch()
    Private _elapsedText As String = 0
    ''' <summary>
    ''' Field initializers run before the constructor body, so these hold the cursor position at the
    ''' moment the form was constructed.
    ''' </summary>
    Dim _lastCursorX As Integer = Cursor.Position.X
    Dim _lastCursorY As Integer = Cursor.Position.Y
    Private _restorePointNames As New List(Of String)
    Private _pendingPaths As New List(Of String)
    Dim _process As New System.Diagnostics.Process()
    ''' <summary>
    ''' The root of the start-up folder, for example "C:\" when the program runs from
    ''' "C:\Tools\App".
    ''' </summary>
    Dim _rootPath As String = System.IO.Path.GetPathRoot(Application.StartupPath)
    Public CleanupThread As System.Threading.Thread
    ''' <summary>
    ''' False converted to a string gives "False". The next two fields start the same way.
    ''' </summary>
    Dim _privacyEnabled As String = False
    Dim _tempFilesEnabled As String = False
    Dim _registryEnabled As String = False
    ''' <summary>
    ''' These flags are separate bits, so 1 Or 2 Or 4 = 7 turns off the confirmation prompt, the
    ''' progress window and the sound together.
    ''' </summary>
    Private Const SHERB_NOCONFIRMATION As Integer = 1
    Private Const SHERB_NOPROGRESSUI As Integer = 2
    Private Const SHERB_NOSOUND As Integer = 4
    ''' <summary>
    ''' The CSIDL value passed as nFolder to SHGetSpecialFolderPath to ask for the Fonts folder.
    ''' </summary>
    Private Const CSIDL_FONTS As Integer = 20

    ''' <summary>
    ''' WithEvents control fields stay Nothing until InitializeComponent assigns them, so no control
    ''' can be used before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the call comes from finalization, and managed components
            ' are left alone.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The Finally block makes the base form release its handle and resources even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
