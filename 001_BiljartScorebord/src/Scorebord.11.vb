' Main window of the scoreboard, in part: it holds form-wide state flags, screen-scaled font sizes
' and two Short arrays for the rest of the class. It declares Win32 calls for window stacking,
' simulated keys and mouse clicks. It wraps NAudio's Core Audio API to read mute state, read
' volume and set volume on the default playback device. Each audio helper opens its own enumerator
' and endpoint and disposes both before returning. WndProc answers the shell's AutoPlay query so
' inserted media do not start AutoPlay while this form is in the foreground.
Imports Biljart_Scorebord.Spelers
Imports System.Runtime.InteropServices
Imports System.Math
Imports NAudio
Imports System.Globalization
Imports System.ComponentModel
Imports NAudio.CoreAudioApi

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    ' The best way to place a window in front of all other windows
    ' http://support.microsoft.com/kb/100466
    Private ReadOnly HWND_NOTOPMOST As New IntPtr(-2)
    ''' <summary>
    ''' SetWindowPos reads -1 and -2 as the special insert-after handles that set and clear
    ''' always-on-top.
    ''' </summary>
    Private ReadOnly HWND_TOPMOST As New IntPtr(-1)
    Dim CorrectionLeft As Boolean
    Dim CorrectionRight As Boolean
    Dim SpacebarPressed As Boolean
    Dim NoPlayerSwitch As Boolean
    Dim SetStandHeight As Boolean
    Dim KeepFile As Boolean
    Friend NietSchakelen As Boolean
    Dim ScoreBordClosing As Boolean
    Dim MaxBack As SByte = 3
    Dim MaxBackNPA, MaxBackNPB As Integer
    Dim CorPuntenA, CorPuntenB As Integer
    Dim TimeoutExtended, TimeoutEnded As Boolean
    Dim ExtraTime As Boolean
    Dim TimeOutTimerWasOn As Boolean
    Dim ExtraTimeout As Integer
    Dim TimeOutTime, TimeOutset As Integer
    Dim TimeOutBlockSize As Integer
    Dim TimeOutPos(0 To 4) As Integer
    Dim SingleKeyPress As Boolean
    Friend InPutFromF8 As Boolean
    Dim TimerOff As Boolean
    Dim WTellerEnd As Boolean
    Dim BeginTijd1Sec As Boolean
    Dim Bcolor As Color = Color.FromArgb(0, 0, 60)
    Dim FaultyClosed As Boolean
    Dim BarWidth As Integer
    Dim DelLeft As Boolean
    Dim AfterEnding As Boolean
    Friend InPutFromList As Boolean
    Dim InputPoints As Integer
    Dim Inputstring As String = ""
    Friend RingOn5 As Boolean
    Private Const VolUp As Integer = &HA0000
    Private Const VolDn As Integer = &H90000
    Private Const VolMu As Integer = &H80000
    Friend Muted As Boolean = False
    Friend SpelersFirstLoaded As Boolean = False
    Dim Uitslagmap As String = ""
    Friend Datum As String = ""
    Friend DatumFile As String = ""
    Dim Switch As Boolean
    Dim SPAL, SPBL As Integer
    Dim LastinputB As Boolean
    Friend CorrectionBlockA As Boolean
    Friend CorrectionBlockB As Boolean
    Dim currentKeys As New List(Of Keys)

    Dim sResH As Integer = Screen.PrimaryScreen.Bounds.Width
    Dim sResV As Integer = Screen.PrimaryScreen.Bounds.Height

    ''' <summary>
    ''' Width scale relative to a 1600-pixel-wide design. A 1920-wide screen gives 1.2, so FS
    ''' becomes Floor(86.4) = 86.
    ''' </summary>
    Dim sVerhh = Screen.PrimaryScreen.Bounds.Width / 1600
    ''' <summary>
    ''' Height scale relative to 900 pixels. A 1080-high screen gives 1.2, so FSV becomes 86.
    ''' </summary>
    Dim sVerhv = sResV / 900

    Friend FS As Integer = Math.Floor(72 * sVerhh)
    Dim FSV As Integer = Math.Floor(72 * sVerhv)

    ''' <summary>
    ''' Assigning the Double quotient to an Integer rounds half to even, so a 1365-wide screen gives
    ''' 682.
    ''' </summary>
    Friend Midden As Integer = sResH / 2

    ''' <summary>
    ''' Indices run from 0 to 1000, so the array holds 1001 elements.
    ''' </summary>
    Friend PuntenSA(1000) As Short

    Friend PuntenSB(1000) As Short

    Friend SpelerAUit As Boolean = False

    Friend SpelerBUit As Boolean = False

    ''' <summary>
    ''' Fixed Belgian Dutch culture, so formatting through it does not depend on the machine's
    ''' regional settings.
    ''' </summary>
    Private culture As CultureInfo = New CultureInfo("nl-BE")

    'Required by the Windows Form Designer

    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Long
    Public Declare Auto Function RegisterWindowMessage Lib "User32.Dll" (ByVal lpString As String) As Integer
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    Public Declare Function SendMessageW Lib "user32" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' A simulated click needs a LEFTDOWN event followed by a LEFTUP event.
    ''' </summary>
    Public Const MOUSEEVENTF_LEFTDOWN As Integer = &H2
    Public Const MOUSEEVENTF_LEFTUP As Integer = &H4
    Public Const VK_NUMLOCK As Integer = &H90
    ''' <summary>
    ''' A simulated key press needs one call without this flag and a second call with it.
    ''' </summary>
    Private Const KEYEVENTF_KEYUP As Integer = &H2
    ''' <summary>
    ''' The high bit of the result means the key is down, and the low bit means a toggle key such as
    ''' VK_NUMLOCK is on.
    ''' </summary>
    Public Declare Function GetKeyState Lib "user32" (ByVal ByValnVirtKey As Integer) As Short

    ' Send a key
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As UInteger) As Integer
    ''' <summary>
    ''' Passed to SetWindowPos, these flags keep the current size and position so that only the
    ''' z-order changes.
    ''' </summary>
    Private Shared ReadOnly SWP_NOSIZE As UInteger = Convert.ToUInt32(1)
    Private Shared ReadOnly SWP_NOMOVE As UInteger = Convert.ToUInt32(2)
    ''' <summary>
    ''' Passing IntPtr.Zero releases the lock and lets the locked window repaint.
    ''' </summary>
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    Public Declare Function GetForegroundWindow Lib "user32" () As IntPtr
    ' Declare a wrapper for the mouse_event function.
    Public Declare Sub mouse_event Lib "user32" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As Integer)

    ''' <summary>
    ''' Field initializers, including the screen-based sizes, have already run when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Function Getmute() As Boolean
        Using enumerator As New MMDeviceEnumerator()
            Using device = enumerator.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia)
                ' Reads the mute flag of the current default render endpoint at the moment of the
                ' call.
                If device.AudioEndpointVolume.Mute = True Then
                    Getmute = True
                Else
                    Getmute = False
                End If
            End Using
        End Using
    End Function

    Friend Function GetVol() As Integer
        GetVol = 0
        Using enumerator As New MMDeviceEnumerator()
            Using device = enumerator.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia)
                Dim Volume As Integer = 0
                ' The scalar runs from 0.0 to 1.0, so 0.42 becomes 42. The Integer conversion
                ' rounds rather than truncates.
                Volume = device.AudioEndpointVolume.MasterVolumeLevelScalar * 100
                If Volume < GetVol Then
                    Volume = GetVol / 100
                End If
                Return Volume
            End Using
        End Using
    End Function

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Default processing runs first, so only the result of the AutoPlay query is overridden.
        MyBase.WndProc(m)
        ' Registering the same string returns the same message id, so the comparison matches the
        ' shell's message.
        If m.Msg = RegisterWindowMessage(Convert.ToString("QueryCancelAutoPlay")) Then
            ' A nonzero result tells the shell to cancel AutoPlay.
            m.Result = CType(1, IntPtr)
        End If
    End Sub

    Friend Sub SetVol()

        Using enumerator As New MMDeviceEnumerator()
            Using device = enumerator.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia)

                ' The setting is read as a percentage, so 65 sets the scalar to 0.65.
                device.AudioEndpointVolume.MasterVolumeLevelScalar = Spelers.ScorebordSoundVolume / 100

            End Using
        End Using

    End Sub

End Class
