' Partial Windows Forms class for a settings window, holding its option flags, Win32 device-change
' message constants and two user32 imports, with the designer's constructor and disposal. Several
' flags are seeded from values in Spelers when the form is built.
Imports System.Net.Mail
Imports System.Globalization
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Management
Imports System.Net.NetworkInformation
Imports System.IO.Compression


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Settings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents WinsluitenP As System.Windows.Forms.PictureBox
    Friend WithEvents Info As System.Windows.Forms.PictureBox
    Friend WithEvents Spelersbeheer As System.Windows.Forms.Label

#Region "Variabelen"

    Private culture As CultureInfo = New CultureInfo("nl-BE")
    Private Inf As Boolean = False
    ''' <summary>
    ''' Both Spelers values are Booleans copied once at construction, so later changes in Spelers
    ''' are not seen by this form.
    ''' </summary>
    Private Winafsluiten As Boolean = Spelers.ClosewindowsWhenClosed
    Private RelatGem As Boolean = False
    Private BlockOmschakelen As Boolean = False
    Private ResetKnop As Boolean = False
    Private BackupSend As Boolean = False
    Private DoAutoMail As Boolean = False
    Friend LastDrive As String = ""
    Private DMelding As Boolean = False
    Private DriveConnected As Boolean = False
    Friend BackupNotMade As Boolean = False
    Private Ting10sec As Boolean = False
    Private TOAuto As Boolean = False
    Private InspeeltijdBeeper As Boolean = False
    Private AfdrukkenInDubbel As Boolean = False
    Private AfstootWasSet As Boolean = False
    Private NotatiePPA As Boolean = False
    Private AfstootTimerSet As Boolean = False
    Private Balk As Boolean = False
    Private AutoStart As Boolean = False
    Private BeepSOn As Boolean = False
    Private BelIsAan As Boolean = False
    Private BellUit As Boolean = False

    Private AutmB As Boolean = Spelers.AutoMatischeBackup
#End Region

    ''' <summary>
    ''' These match the Win32 values WM_DEVICECHANGE (0x219), DBT_DEVICEARRIVAL (0x8000),
    ''' DBT_DEVICEREMOVECOMPLETE (0x8004), DBT_DEVICEREMOVEPENDING (0x8003) and DBT_DEVTYP_VOLUME
    ''' (2).
    ''' </summary>
    Private Const WM_DEVICECHANGE As Integer = 537
    Private Const DBT_DEVICEARRIVAL As Integer = 32768
    Private Const DBT_DEVICEREMOVECOMPLETE As Integer = 32772
    Private Const DBT_DEVICEREMOVEPENDING As Integer = 32771
    Private Const DBT_DEVTYP_VOLUME As Integer = 2

    ''' <summary>
    ''' Moves the mouse pointer to absolute screen coordinates and returns nonzero on success.
    ''' </summary>
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer

    ''' <summary>
    ''' The same string yields the same message number in every process, so windows can agree on a
    ''' private message.
    ''' </summary>
    Public Declare Auto Function RegisterWindowMessage Lib "User32.Dll" (ByVal lpString As String) As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Form dispose its handle even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
