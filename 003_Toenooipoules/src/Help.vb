' Shows the program's help text across the whole screen, with every size scaled to the screen, and
' a search box that finds the typed text case-insensitively from the last match onward. Load lays
' out the controls relative to each other and records ScrolMax, the scroll position read once the
' text is filled in. The key handlers compare the current position with ScrolMax, so most keys
' close the form once that position is reached. FindAllDown, the search box's TextChanged and the
' text's Click share TBPositie and StringFound, which decide where the next search starts.
Imports System.Runtime.InteropServices
Public Class Help

    <DllImport("user32", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True, EntryPoint:="LockWindowUpdate")> _
       Public Shared Function LockWindowUpdate(ByVal hWnd As IntPtr) As Boolean
    End Function
    <DllImport("user32", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True, EntryPoint:="SetCursorPos")> _
    Private Shared Function SetCursorPos(ByVal X As Int32, ByVal Y As Int32) As Int32
    End Function
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal handle As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Public Shared Function GetScrollPos(ByVal hWnd As IntPtr, ByVal nBar As Integer) As Integer
    End Function
    Private Const SB_VERT = 1

    Declare Function GetKeyState Lib "user32" (ByVal ByValnVirtKey As Integer) As Short
    Public Const VK_NUMLOCK = &H90
    ''' <summary>
    ''' Scale factor for sizes and fonts, based on a 1600-pixel-wide screen: on a 1920-wide screen
    ''' it is 1.2, so the 75-pixel Sluiten button becomes 90 pixels high.
    ''' </summary>
    Friend VerhH = Screen.PrimaryScreen.Bounds.Width / 1600
    Friend VerhV = Screen.PrimaryScreen.Bounds.Height / 900
    ''' <summary>
    ''' Scroll position of TextBox1 read in Load just after the help text and closing line are
    ''' added; reaching it again counts as being at the end.
    ''' </summary>
    Dim ScrolMax As Integer = 0
    ''' <summary>
    ''' Set to False only when a key reaches TextBox1 at ScrolMax, right before the form closes;
    ''' Enter searches only while it is True.
    ''' </summary>
    Dim SearchMode As Boolean = True
    ''' <summary>
    ''' While True, keys in TextBox1 are ignored; a key release on the form sets it back to False.
    ''' </summary>
    Friend DoNot As Boolean = False
    Dim StringFound As Boolean = False
    Dim TBText As String = ""
    ''' <summary>
    ''' Index of the last match, or the position just before where the next search starts; it is -1
    ''' after a search that found nothing more.
    ''' </summary>
    Dim TBPositie As Integer = 0


    ''' <summary>
    ''' Reads the position of TextBox1's vertical scroll box from the system; assigning it has no
    ''' effect.
    ''' </summary>
    Public Property VScrollPos As Integer
        Get
            Return GetScrollPos(TextBox1.Handle, SB_VERT)

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    Private Sub Help_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono has no window manager here to maximize the form: it gets the screen's size before it is laid out.
        ' Mono also makes the window of a form without an icon 6 pixels smaller than the form; this one shows none.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then ShowIcon = True : Bounds = Screen.PrimaryScreen.Bounds
        ' Freezes drawing of the form while it is resized and laid out; LockWindowUpdate(0) near
        ' the end releases it.
        LockWindowUpdate(Me.Handle)
        Me.WindowState = FormWindowState.Normal
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height
        With Sluiten
            .Font = New Font(Sluiten.Font.Name, Sluiten.Font.Size * VerhH)
            .Height = 75 * VerhH
            .Width = 1300 * VerhH
            .Left = 0
            .Top = 0
        End With
        ' Fills the rest of the top strip to the right of Sluiten, 2 pixels shorter than the
        ' button.
        With ZoekenBack
            .Top = 0
            .Height = Sluiten.Height - 2
            .Width = Me.Width - Sluiten.Right
            .Left = Sluiten.Right

        End With


        With TextBox2
            .BackColor = Color.AliceBlue
            .Left = Sluiten.Right + 8
            .Top = 8
            .Width = (ZoekenBack.Width - 16)
            .Font = New Font(TextBox2.Font.Name, TextBox2.Font.Size * VerhH)
        End With

        ' Sits behind TextBox2 in the same colour and is 4 pixels wider on each side, giving the
        ' search box a margin.
        With AchterTextBox
            .BackColor = TextBox2.BackColor
            .Width = (TextBox2.Width + 8)
            .Height = TextBox2.Height
            .Left = TextBox2.Left - 4
            .Top = TextBox2.Top
            .SendToBack()
        End With

        ' Half as wide as TextBox2 and shifted right by half its own width, so it is centred under
        ' the search box and fills the strip's height below it.
        With Zoeken
            .Width = (TextBox2.Width / 2)
            .Font = New Font(TextBox2.Font.Name, TextBox2.Font.Size * VerhH)
            .Height = ZoekenBack.Height - TextBox2.Height - 16
            .Left = TextBox2.Left + (Zoeken.Width / 2)
            .Top = TextBox2.Bottom + 4
            .BackColor = Color.Yellow
        End With

        ZoekenBack.SendToBack()
        ' Mono leaves the search box and its button beneath ZoekenBack on the screen: they are brought forward.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Zoeken.BringToFront() : TextBox2.BringToFront()


        TextBox1.Top = Sluiten.Bottom
        TextBox1.Width = Me.Width
        TextBox1.Height = Me.Height - Sluiten.Height
        TextBox1.Font = New Font(TextBox1.Font.Name, 20 * VerhH, FontStyle.Regular)
        TextBox1.TextAlign = HorizontalAlignment.Left
        TextBox1.Text = My.Resources.Help
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText(vbNewLine & " Druk een willekeurige toets om deze help af te sluiten")
        ' Read after appending and before the caret goes back to the start; the key handlers treat
        ' this position as the end. When the text needs no scrolling, both positions are 0, so the
        ' first other key closes the form.
        ScrolMax = VScrollPos
        Me.Left = 0
        Me.Top = 0
        TextBox1.Select(0, 0)
        TextBox1.ScrollToCaret()
        ' Places the mouse pointer at the horizontal middle of Zoeken before the search box gets
        ' the focus.
        SetCursorPos(Zoeken.Left + (Zoeken.Width / 2), Zoeken.Height * 4)
        TextBox2.Select()
        LockWindowUpdate(0)
        Me.Opacity = 100

    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        ' GetKeyState is negative while a key is held: holding Delete or numpad decimal together
        ' with Insert or numpad 0 closes the form.
        If (GetKeyState(Keys.Delete) < 0 Or GetKeyState(Keys.Decimal) < 0) And (GetKeyState(Keys.NumPad0) < 0 Or GetKeyState(Keys.Insert) < 0) Then
            Me.Close()
        End If
        If DoNot = False Then

            ' Left and Right are also swallowed in ProcessCmdKey while TextBox1 has focus.
            If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then

            Else
                If e.KeyCode = Keys.Enter And SearchMode = True Then

                    FindAllDown(TextBox2.Text)

                Else
                    ' Any other key closes the form at ScrolMax; elsewhere it only turns
                    ' SearchMode back on, so keys can be used to read on.
                    If VScrollPos = ScrolMax Then
                        SearchMode = False

                    Else
                        SearchMode = True

                    End If

                    If SearchMode = False Then
                        Me.Close()

                    End If
                End If

            End If
        Else

        End If
    End Sub

    Private Sub me_keyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        DoNot = False

    End Sub

    Private Sub Sluiten_Click(sender As Object, e As EventArgs) Handles Sluiten.Click
        ' Closed, not disposed: under Mono a dialog that disposes itself leaves its owner disabled; its callers dispose it.
        Me.Close()

    End Sub

    Private Sub Voorwaards_Click(sender As Object, e As EventArgs) Handles Zoeken.Click
        If TextBox2.Text = "" Then
            TextBox2.Select()
        Else
            FindAllDown(TextBox2.Text)
        End If

    End Sub
    Private Sub FindAllDown(substring As String)
        Dim lang As Integer = substring.Length
        ' 0 without an earlier match means no search yet. -1 makes IndexOf start at index 0.
        If TBPositie = 0 And StringFound = False Then TBPositie = -1

        Do
            ' Upper-casing both texts makes the search case-insensitive; starting one past the
            ' last match steps to the next occurrence, e.g. a match at 40 makes the next search
            ' begin at 41.
            TBPositie = UCase(TextBox1.Text).IndexOf(UCase(substring), TBPositie + 1)
            If TBPositie <> -1 Then
                TextBox1.SelectionStart = TBPositie
                TextBox1.SelectionLength = lang

                TextBox1.ScrollToCaret()
                TextBox1.Select()
                StringFound = True
                Exit Sub

            End If
            ' The label is set only when nothing was found since the search began; after earlier
            ' matches the dialog keeps the label it has.
            If StringFound = False Then
                NoWordFound.Label1.Text = "Niets gevonden"


            End If
            ' After the dialog, the selection and view go back to the start; TBPositie is now -1,
            ' so the loop ends and the next search wraps around to index 0.
            NoWordFound.ShowDialog()

            TextBox1.SelectionStart = 0
            TextBox1.SelectionLength = 0
            TextBox1.ScrollToCaret()

        Loop Until TBPositie = -1

    End Sub

    ''' <summary>
    ''' A new search text restarts the search from the top.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        TBPositie = 0
        StringFound = False
    End Sub

    Private Sub TextBox1_Click(sender As Object, e As EventArgs) Handles TextBox1.Click
        ' The next search begins at the clicked caret position, since FindAllDown adds 1.
        TBPositie = TextBox1.SelectionStart - 1
        StringFound = False

    End Sub

    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown
        If (GetKeyState(Keys.Delete) < 0 Or GetKeyState(Keys.Decimal) < 0) And (GetKeyState(Keys.NumPad0) < 0 Or GetKeyState(Keys.Insert) < 0) Then
            Me.Close()
        End If
        ' Typing in the search box closes the form while the text is at ScrolMax; only Enter
        ' searches then.
        If VScrollPos = ScrolMax And e.KeyCode <> Keys.Enter Then
            Me.Close()
        Else
            If e.KeyCode = Keys.Enter Then
                SearchMode = True

                ' Keeps the Enter key from reaching the box as a character; the pointer then moves
                ' to Zoeken's centre and the search runs.
                e.SuppressKeyPress = True
                SetCursorPos(Zoeken.Left + (Zoeken.Width / 2), Zoeken.Top + (Zoeken.Height / 2))
                FindAllDown(TextBox2.Text)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs before the controls' key events. Up and Down are sent to TextBox1 as message 182 with a
    ''' vertical argument of -1 or 1, whatever control has focus, and returning True keeps them from
    ''' any KeyDown handler. Other keys return False and are handled normally.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Up
                SendMessage(TextBox1.Handle, 182, 0, -1)
                Return True

            Case Keys.Down
                SendMessage(TextBox1.Handle, 182, 0, 1)
                Return True

            Case Keys.Left, Keys.Right
                If TextBox1.Focused = True Then

                    Return True
                End If
        End Select

        Return False


    End Function

    ''' <summary>
    ''' Under Mono a dialog of the help disables it while it is open and leaves the keyboard with no control when it
    ''' closes: the control that had the keys takes them back (posted: Mono enables the controls after this event).
    ''' </summary>
    Private Sub Help_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        If Enabled And Visible Then BeginInvoke(New MethodInvoker(Sub() If ActiveControl IsNot Nothing Then ActiveControl.Focus() Else Focus()))
    End Sub
End Class
