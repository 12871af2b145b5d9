' Holds the form's controls, Win32 imports and shared state fields, and the keyboard handling for
' three entry boxes and one numeric box. Typing a name in TextBox1 capitalises its first letter
' and refuses keys that would make the text wider than the box. Enter moves focus from TextBox1 to
' TextBox2, which takes digits only, then to TextBox3, whose Enter calls Toevoegen and returns
' focus to TextBox1. Down arrow in any entry box moves focus into ListBox1 and selects row 0 of
' ListBox1, ListBox2 and ListBox3 together, so the three lists stay on matching rows. UnblockFiles
' creates the list folders and resets file attributes under them.
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Val reads the leading number from the command-line string and gives 0 when there is none, so
    ''' "12 abc" yields 12 and an empty command line yields 0.
    ''' </summary>
    Friend ScorebordSpelersLijst As Integer = Val(Command())
    ''' <summary>
    ''' Called with SB_VERT (1) to show or hide only a window's vertical scroll bar.
    ''' </summary>
    Private Declare Function ShowScrollBar Lib "user32" (ByVal hwnd As IntPtr,
                  ByVal wBar As Integer, ByVal bShow As Integer) As Integer
    Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    ''' <summary>
    ''' The Integer array for lParam is marshalled as a pointer to its first element, which is the
    ''' form EM_SETTABSTOPS expects for SetTabWidth.
    ''' </summary>
    Public Declare Auto Function SendMessage Lib "User32.dll" (ByVal h As IntPtr,
       ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam() As Integer) As IntPtr

    'Vereist door de Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents BestandToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpslaanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpslaanAlsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AantalPerPoule As TextBox
    Friend WithEvents Naam As Label
    Friend WithEvents TSP As Label
    Friend WithEvents Contact As Label
    Friend WithEvents AantalPP As Label
    Friend WithEvents ToevoegKnop As Button
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents SpelerVerwijderenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NaamAanpassenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Openbestand As Label
    Friend WithEvents GeselecteerdeSpelerVerwijderenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GeselecteerdeTeSpelenPuntenAanpassenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GeselecteerdeSpelersnaamAanpassenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ErrorTimer As Timer
    Friend WithEvents SluitenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NiewBestandOpenenTimer As Timer
    Friend WithEvents DubbelOfContact As Timer
    Friend WithEvents AantalInlijstLabel As Label
    Friend WithEvents AantalInLijst As Label
    Friend WithEvents ScrollTimer As Timer
    Friend WithEvents Scherm1 As Label
    Friend WithEvents Scherm2 As Label
    Friend WithEvents Scherm3 As Label
    Friend WithEvents GelecteerdeContactgegevensAanpassenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NamenCheckenInEenAndereLijstToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LijstVerwijderenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NamenInEenScorebordLijstPlaatsenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VerwijderenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LeegmakenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UitAndereLijstImpoterenToolStripMenuItem As ToolStripMenuItem

    Private Const EM_SETTABSTOPS As Integer = &HCB
    Private Const SB_VERT As Integer = 1
    Private Pticks As Integer = 0
    Private Afdruktext(0) As String
    Private NrOfPages As Integer = 0
    Private MultiPage As Boolean = False
    Private PrintNr As Integer = 0
    Private FileSaved As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' With wParam 1 and a single value, every tab stop is set at that same spacing. The value is
    ''' in dialog units, four per average character. Example: tabWidth 4 gives 16.
    ''' </summary>
    Public Overloads Shared Sub SetTabWidth(ByVal textbox As TextBox, ByVal tabWidth As Integer)
        SendMessage(textbox.Handle, EM_SETTABSTOPS, 1, {tabWidth * 4})
    End Sub

    ''' <summary>
    ''' No return type is declared, so the SizeF comes back as Object and callers read .width
    ''' late-bound. The Graphics is made for the desktop window (handle zero), so widths are screen
    ''' pixels for that font, and Using disposes it after each call.
    ''' </summary>
    Public Function MeasureString(input As String, Fontn As Font)
        Dim size As SizeF
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            size = g.MeasureString(input, Fontn)
        End Using
        Return size
    End Function

    Friend InvoerDrieband As Boolean = False
    Dim VrijspelMenu As Boolean = False
    Dim Driebandmenu As Boolean = False
    Dim UitploegLinks As Boolean = False
    Friend Max15 As Boolean = False
    ''' <summary>
    ''' The screen height minus the working-area height is the height the taskbar reserves, for
    ''' example 1080 - 1040 = 40.
    ''' </summary>
    Friend TaskBarHeight As Integer = My.Computer.Screen.Bounds.Height - My.Computer.Screen.WorkingArea.Height
    Friend ThuisploegInvullen As Boolean = False
    Friend ScorebordLijstNaam As String = ""
    Friend ScorebordMap As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Biljartscorebord\"
    Friend ScrollbarWidth As Byte = SystemInformation.VerticalScrollBarWidth
    Private ImportName As String
    Private ImportPNT As String
    Private ImportData As String
    Friend TextString As String = ""
    Private IsUcase As Boolean = False
    Friend Afdruk As String
    Friend AfdrukZonderContacten As String = ""
    ''' <summary>
    ''' Index -1 clears the selection, and all three lists are cleared together because they are
    ''' kept on the same row.
    ''' </summary>
    Private Sub TextBox1_Click(sender As Object, e As EventArgs) Handles TextBox1.Click
        ListBox1.SelectedIndex = -1 : ListBox2.SelectedIndex = -1 : ListBox3.SelectedIndex = -1
    End Sub

    Private FileIsSaved As Boolean = False
    Friend OpslagFile As String = "" : Friend OpslagMap As String = "" : Friend ScrollTicks As Byte = 0 : Friend Opslaankeuze As Byte = 0
    Private FileSave As Boolean = False
    Private Fout As Boolean = False
    Private OpslaanInOpenMap As Boolean = False
    Friend FileChanged As Boolean = False : Friend NieuwBestand As Boolean = False : Friend NieuwExcel As Boolean = False : Friend NieuwPdf As Boolean = False
    Private Lindex As Integer = 0
    ''' <summary>
    ''' Where the path separator is a backslash (Windows), lists go to "C:\BiljartScorebord
    ''' Spelerslijsten\", and otherwise under the user profile. SaveMap takes Usermap's value when
    ''' the form is built.
    ''' </summary>
    Friend OpenFile As String = "Spelerslijst.dat" : Friend Usermap As String = If(IO.Path.DirectorySeparatorChar = "\"c, "C:", Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)) & "\BiljartScorebord Spelerslijsten\" : Friend SaveMap As String = Usermap
    Private LocalMap As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Biljartscorebord\Spelerslijsten\"
    Private IniFile As String = ""
    ''' <summary>
    ''' These are untyped, so they hold Doubles: the screen size divided by 1600x900. A 1920-wide
    ''' screen gives Verhh = 1.2, which TextBox1_KeyDown uses to scale its margin.
    ''' </summary>
    Friend Verhh = (Screen.PrimaryScreen.Bounds.Width / 1600), Verhv = (Screen.PrimaryScreen.Bounds.Height / 900)
    ''' <summary>
    ''' Halving a Double and storing it in an Integer rounds to even, so a width of 1365 gives 682.
    ''' </summary>
    Friend MiddelW As Integer = Screen.PrimaryScreen.Bounds.Width / 2 : Friend MiddelH As Integer = Screen.PrimaryScreen.Bounds.Height / 2
    Friend EndFile(0) As String
    Public Sub UnblockFiles()
        ' LocalMap lies inside ScorebordMap, so creating LocalMap here also ensures ScorebordMap
        ' exists before GetFiles reads it, which would otherwise throw.
        If Directory.Exists(Usermap) = False Then Directory.CreateDirectory(Usermap)
        If Directory.Exists(LocalMap) = False Then Directory.CreateDirectory(LocalMap)
        Dim files As String() = Directory.GetFiles(ScorebordMap, "*.*", SearchOption.AllDirectories)
        If (files.Length > 0) Then
            For i As Integer = 0 To files.Length - 1
                ' Setting Normal clears read-only, hidden and similar attributes on every file in
                ' all subfolders.
                My.Computer.FileSystem.GetFileInfo(files(i)).Attributes = FileAttributes.Normal
            Next
        End If
        files = Directory.GetFiles(LocalMap, "*.*", SearchOption.AllDirectories)
        If (files.Length > 0) Then
            For i As Integer = 0 To files.Length - 1
                My.Computer.FileSystem.GetFileInfo(files(i)).Attributes = FileAttributes.Normal
            Next
        End If
        ' Lets pending window messages run before the caller continues.
        Application.DoEvents()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Delete AndAlso ListBox1.Items.Count > -1 Then
            ' PerformClick runs the same handler as choosing the menu item, so the Delete key and
            ' the menu remove a player in one way.
            GeselecteerdeSpelerVerwijderenToolStripMenuItem.PerformClick()
        End If
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        ' Caret and erase keys skip the width check, because they never make the text longer.
        If Not (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) Then
            IsUcase = False
            ' The key code converted with Chr and lowercased stands in for the character about to
            ' be typed, so the check measures an estimate of the next text.
            TextString = TextBox1.Text + LCase(Chr(e.KeyCode))

            ' The limit is the box width minus a margin of 10 scaled by Verhh, for example 200 -
            ' 12 = 188 pixels on a 1920-wide screen. Exit Sub also skips the Enter and Down
            ' handling below when the key is refused.
            If MeasureString(TextString, TextBox1.Font).width > (TextBox1.Width - (10 * Verhh)) Then
                e.SuppressKeyPress = True
                e.Handled = True
                Exit Sub
            End If

            If e.KeyCode = Keys.Enter And TextBox1.Text <> "" Then
                TextBox2.Select()

            End If
            ' Needs at least one row, because index 0 on an empty ListBox throws.
            If e.KeyCode = Keys.Down And ListBox1.Items.Count > 0 Then
                ListBox1.Select()
                ListBox1.SelectedIndex = 0
                ListBox2.SelectedIndex = 0
                ListBox3.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' Assigning Text moves the caret to the start, so the position is saved in A and restored
        ' after the first letter is upper-cased, for example "jan" becomes "Jan" with the caret
        ' still at the end.
        Dim SelPos As Int32 = TextBox1.SelectionStart
        If Not IsUcase Then
            Dim A = TextBox1.SelectionStart
            If TextBox1.TextLength > 1 Then
                TextBox1.Text = TextBox1.Text.Substring(0, 1).ToUpper + TextBox1.Text.Substring(1)
            ElseIf TextBox1.TextLength = 1 Then
                TextBox1.Text = TextBox1.Text.ToUpper
            End If
            TextBox1.SelectionStart = A
        End If
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Character 13 is Enter, and marking it handled stops the TextBox from beeping on it.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            If TextBox1.Text <> "" Then TextBox2.Select()
        End If
    End Sub
    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown
        ' Suppressing the period key keeps a decimal point out of the points box.
        If e.KeyCode = Keys.OemPeriod Then e.SuppressKeyPress = True
        If e.KeyCode = Keys.Down Then
            If ListBox1.Items.Count > 0 Then
                ListBox1.Select()
                ListBox1.SelectedIndex = 0
                ListBox2.SelectedIndex = 0
                ListBox3.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress
        ' Backspace (8) is let through so the user can still erase. Any other non-digit, Enter
        ' included, is discarded, so TextBox2 holds only digits.
        If Not Asc(e.KeyChar) = 8 Then
            If Not IsNumeric(e.KeyChar) Then
                e.Handled = True
            End If
        End If
        ' Enter was already discarded above, and this block adds the move of focus on to TextBox3.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            TextBox3.Select()
        End If
    End Sub

    Private Sub TextBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.Down Then
            If ListBox1.Items.Count > 0 Then
                ListBox1.Select()
                ListBox1.SelectedIndex = 0
                ListBox2.SelectedIndex = 0
                ListBox3.SelectedIndex = 0
            End If
        ElseIf Not (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Back) Then
            TextString = TextBox3.Text + LCase(Chr(e.KeyCode))

            If MeasureString(TextString, TextBox3.Font).width > TextBox3.Width Then
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            ' Nothing is added without a name. A lone space in the points or contact box is
            ' emptied first so that it is not stored as a value.
            If TextBox1.Text <> "" Then
                If TextBox2.Text = " " Then TextBox2.Text = ""
                If TextBox3.Text = " " Then TextBox3.Text = ""


                Toevoegen()
                ' Focus returns to the name box so the next player can be typed at once.
                TextBox1.Select()
            End If
        End If
    End Sub

    Private Sub AantalPerPoule_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AantalPerPoule.KeyPress
        ' Accepts only digits and Backspace, and Enter is swallowed without moving focus, unlike
        ' the player entry boxes.
        If Not Asc(e.KeyChar) = 8 Then
            If Not IsNumeric(e.KeyChar) Then
                e.Handled = True
            End If
        End If
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
        End If
    End Sub

End Class
