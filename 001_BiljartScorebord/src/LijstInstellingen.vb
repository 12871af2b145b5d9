<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LijstInstellingen
    Inherits System.Windows.Forms.Form

    'Microsoft Windows Forms Designer vereist deze
    Private components As System.ComponentModel.IContainer

    Friend Invoernaam As String = ""

    ''' <summary>
    ''' Copied from Spelers.LijstNummer once, when the form is constructed and before
    ''' InitializeComponent runs, so later changes to Spelers.LijstNummer do not reach it.
    ''' </summary>
    Private SelectedNr As Byte = Spelers.LijstNummer

    'Type en aantal sets te spelen
    Private Numwaarde As Integer = 0 'Int32 
    Private Setwaarde As Boolean = False
    Private Const VolUp As Integer = 655360    '&HA0000
    Private Const VolDn As Integer = 589824    '&H90000 
    Private Const MsgNo As Integer = 793       '&H319 
    Private Const VolMu As Integer = 524288    '&H80000            'Volume Mute mixer
    Private Speeltype As String = "", TeSpelenSets As Byte = 0
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds eleven entries, 0 through 10.
    ''' </summary>
    Private MaximumBeurten(10) As Integer
    Private Sel As Byte = 0
    Private setMax(10) As Boolean, SetShotTimer(10) As Boolean
    Private Bel5 As Boolean = False
    Private BelClicked As Boolean = False
    Private OngelijkeBrt As Boolean = False
    ''' <summary>
    ''' A one-time snapshot of Spelers.Kleurwissel taken at construction.
    ''' </summary>
    Private Setbalkleur As Boolean = Spelers.Kleurwissel
    Declare Function SendMessageW Lib "user32" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    ''' <summary>
    ''' Win32 suspends drawing of the window whose handle is passed, and IntPtr.Zero releases the
    ''' lock.
    ''' </summary>
    Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only managed components are disposed, and only when called from Dispose rather than
            ' a finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is always disposed, even if components.Dispose
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
