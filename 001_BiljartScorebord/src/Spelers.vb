' Declares part of the Spelers form, marked as designer-generated: a group of labels and text
' boxes, two Windows Forms timers, private fields for form state, and Win32 functions from user32
' and kernel32 with the constants passed to them. The form can call the imported functions to send
' window messages, synthesize keyboard and mouse input, show or hide windows, read key states and
' keep the system awake.
Imports System.ComponentModel
Imports System.Management
Imports System.Threading
Imports System.Drawing.Printing

Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports ManagedWifi
Imports NAudio.Wave
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Spelers
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' The labels and the TSP and TextBox fields numbered 25 to 30 are declared WithEvents, so any
    ''' method in the class can handle their events with a Handles clause.
    ''' </summary>
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TSP30 As System.Windows.Forms.TextBox
    Friend WithEvents TSP29 As System.Windows.Forms.TextBox
    Friend WithEvents TSP28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TSP27 As System.Windows.Forms.TextBox
    Friend WithEvents TSP26 As System.Windows.Forms.TextBox
    Friend WithEvents TSP25 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can touch the form's
    ''' controls without marshalling.
    ''' </summary>
    Friend WithEvents ScorebordOnTopTimer As System.Windows.Forms.Timer
    Friend WithEvents DubbelClickTime As System.Windows.Forms.Timer

    Private RecoverSetMaxBeurten As String
    Friend TitlebarHeight As Integer
    Friend BeurtenMaximum As Integer
    ''' <summary>
    ''' These hold references to existing controls, not copies, and stay Nothing until assigned.
    ''' </summary>
    Private SelectedTxtbox As System.Windows.Forms.TextBox
    Private SelectedLabel As System.Windows.Forms.Label
    Private MouseX As Integer
    Private MouseY As Integer
    Friend ptrCur As IntPtr
    Friend cur As System.Windows.Forms.Cursor
    Private Lfont As System.Drawing.Font
    Private TtextBox As System.Windows.Forms.TextBox
    Private TtextBox2 As System.Windows.Forms.TextBox
    Private TTSPbox As System.Windows.Forms.TextBox
    Private Labelbox As System.Windows.Forms.Label
    Private LabelNr As System.Windows.Forms.Label
    ''' <summary>
    ''' Shared, so one value is used by every Spelers instance rather than one per form.
    ''' </summary>
    Private Shared _KeyboardDelay As Integer


    ''' <summary>
    ''' Each import has an empty body that the runtime binds to the named export. ExactSpelling
    ''' stops the search for A or W suffixed names, and SetLastError lets Marshal.GetLastWin32Error
    ''' read the failure code after a call.
    ''' </summary>
    <DllImport("user32", EntryPoint:="GetForegroundWindow", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function GetForegroundWindow() As Long

    End Function
    <DllImport("user32", EntryPoint:="GetKeyboardState", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Private Shared Function GetKeyboardState(ByVal pbKeyState() As Byte) As Long


    End Function
    ''' <summary>
    ''' VBByRefStr passes the Visual Basic string by reference, so the native side can write back
    ''' into it.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("User32.Dll", EntryPoint:="RegisterWindowMessage", CharSet:=Runtime.InteropServices.CharSet.Auto, SetLastError:=True)>
    Public Shared Function RegisterWindowMessage(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpString As String) As Integer
    End Function

    <DllImport("user32", EntryPoint:="ShowCursor", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function ShowCursor(ByVal bShow As Integer) As Integer

    End Function
    ''' <summary>
    ''' Binds the ANSI export explicitly, matching CharSet.Ansi for both string arguments.
    ''' </summary>
    <DllImport("user32", EntryPoint:="FindWindowA", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function FindWindow(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpClassName As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpWindowName As String) As IntPtr


    End Function

    <DllImport("user32", EntryPoint:="SetWindowPos", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function SetWindowPos(ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Long


    End Function
    <DllImport("user32", EntryPoint:="ShowCaret", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function ShowCaret(ByVal hWnd As IntPtr) As Boolean
    End Function

    <DllImport("user32", EntryPoint:="HideCaret", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function HideCaret(ByVal hwnd As Int32) As Int32

    End Function
    <DllImport("user32", EntryPoint:="mouse_event", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Sub mouse_event(ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As IntPtr)


    End Sub
    <DllImport("user32", EntryPoint:="keybd_event", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Private Shared Sub keybd_event(ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)


    End Sub

    <DllImport("user32", EntryPoint:="GetKeyState", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function GetKeyState(ByVal ByValnVirtKey As Integer) As Short


    End Function
    <DllImport("user32", EntryPoint:="SetCursorPos", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Private Shared Function SetCursorPos(ByVal X As Integer, ByVal Y As Integer) As Int32

    End Function
    ''' <summary>
    ''' Every argument is a handle or number, so the CharSet setting does not affect how this call
    ''' is marshalled.
    ''' </summary>
    <DllImport("user32", EntryPoint:="SendMessageW", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function SendMessageW(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr


    End Function
    <DllImport("user32", EntryPoint:="LockWindowUpdate", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function LockWindowUpdate(ByVal hWnd As IntPtr) As Boolean

    End Function
    ''' <summary>
    ''' Volume app-command codes sit in the high word of lParam for WM_APPCOMMAND (MsgNo,
    ''' &amp;H319). For example, 10 shifted left 16 gives &amp;HA0000 for volume up, 9 gives
    ''' &amp;H90000 for volume down, and 8 gives &amp;H80000 for mute.
    ''' </summary>
    Const VolUp As Integer = &HA0000
    Const VolDn As Integer = &H90000
    Const MsgNo As Integer = &H319
    Const VolMu As Integer = &H80000
    ''' <summary>
    ''' Virtual-key codes for Num Lock and the numeric keypad's divide, subtract and multiply keys.
    ''' </summary>
    Public Const VK_NUMLOCK As Integer = &H90
    Public Const VK_DIVIDE As Integer = &H6F
    Public Const VK_SUBTRACT As Integer = &H6D
    Public Const VK_MULTIPLY As Integer = &H6A
    ''' <summary>
    ''' Without this flag keybd_event reports a key press, so a full synthetic keystroke needs a
    ''' second call with this flag to release the key.
    ''' </summary>
    Private Const KEYEVENTF_KEYUP As Integer = &H2
    ''' <summary>
    ''' A synthetic left click is a LEFTDOWN event followed by a LEFTUP event.
    ''' </summary>
    Public Const MOUSEEVENTF_LEFTDOWN As Integer = &H2
    Public Const MOUSEEVENTF_LEFTUP As Integer = &H4
    ''' <summary>
    ''' SetWindowPos flags that hide or show the window while it is being positioned.
    ''' </summary>
    Public Const SWP_HIDEWINDOW As Integer = &H80
    Public Const SWP_SHOWWINDOW As Integer = &H40
    ''' <summary>
    ''' Tells Windows whether the calling thread needs the system or display to stay on, and returns
    ''' the previous state.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="SetThreadExecutionState", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Private Shared Function SetThreadExecutionState(ByVal esflags As EXECUTION_STATE) As EXECUTION_STATE

    End Function
    ''' <summary>
    ''' The Keys value is passed as its integer virtual-key code. If the high-order bit of the
    ''' result is set, the key is down at the time of the call.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetAsyncKeyState")> Private Shared Function GetAsyncKeyState(ByVal vKey As Keys) As Short


    End Function

End Class
