' A yes/no dialog that sizes its buttons and their highlight frames from the Spelers.Verhh scale
' and centres itself on screen. Arrow, numpad and page keys move focus between Ok and Nee, and
' Enter or B clicks the focused button. When a button loses focus, its Validating handler shows
' the Links or Rechts frame around the other button. Either click sets DialogResult, writes
' Scorebord.SluitenMetAfsluitknop and closes the dialog.
Option Compare Text

Public Class VraagAfsluiten
    Public Sub New()
        ' Dit roept de ontwerper aan en is vereist.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Set True only by the Enter or B key, so SluitenMetAfsluitknop becomes False for keyboard
    ''' closes and True for mouse clicks.
    ''' </summary>
    Dim afsl As Boolean = False
    ''' <summary>
    ''' While True, Left and PageUp cannot move focus to Ok; any key release or either button click
    ''' clears it.
    ''' </summary>
    Friend NoLeftKey As Boolean = False
    Private Sub OK_Click(sender As Object, e As EventArgs) Handles Ok.Click
        DialogResult = DialogResult.OK
        Scorebord.SluitenMetAfsluitknop = Not afsl
        NoLeftKey = False
        Close()
    End Sub
    Private Sub Nee_Button_Click(sender As Object, e As EventArgs) Handles Nee.Click
        DialogResult = DialogResult.No
        Scorebord.SluitenMetAfsluitknop = Not afsl
        NoLeftKey = False
        Close()
    End Sub

    Private Sub Me_keyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        NoLeftKey = False
    End Sub


    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' keyData includes modifier bits, so Shift+Left matches no case and falls through to
        ' Return False.
        Select Case CStr(keyData)
            Case Keys.Left ' linker pijl
                If Not NoLeftKey Then Ok.Select()
                ' Returning True marks the key as handled, so the form's own arrow-key focus
                ' navigation does not also run.
                Return True
            Case Keys.Right '  rechter pijl
                Nee.Select()
                Return True
            Case Keys.NumPad6 ' numpad 6
                Nee.Select()
                Return True
            Case Keys.NumPad4 ' numpad 4
                Ok.Select()
                Return True

            Case Keys.PageDown 'pagedown
                Nee.Select()
                Return True

            Case Keys.PageUp 'pageup
                If Not NoLeftKey Then Ok.Select()
                Return True
            Case Keys.B 'B
                afsl = True
                ' Clicks Nee whenever Ok lacks focus, including when neither button has it.
                If Ok.Focused Then
                    Ok.PerformClick()
                Else
                    Nee.PerformClick()
                End If
                Return True
            Case Keys.Enter
                afsl = True
                If Ok.Focused Then
                    Ok.PerformClick()
                Else
                    Nee.PerformClick()
                End If
                Return True
        End Select
        Return False
    End Function

    Private Sub VraagAfsluiten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        With Me
            .Width = 900 * Spelers.Verhh
            .Height = 250 * Spelers.Verhh
            Dim bh As Integer = Math.Ceiling(180 * Spelers.Verhh)
            Dim bv As Integer = Math.Ceiling(90 * Spelers.Verhh)
            Dim vh As Integer = Math.Ceiling(200 * Spelers.Verhh)
            Dim vv As Integer = Math.Ceiling(110 * Spelers.Verhh)
            ' Buttons are rounded down and frames rounded up to even sizes, so delta comes out
            ' whole and the frame overhangs evenly. With Verhh 1: button 180x90, frame 200x110,
            ' delta 10, giving a 10-pixel border on every side.
            If bh Mod 2 <> 0 Then bh -= 1
            If bv Mod 2 <> 0 Then bv -= 1
            If vh Mod 2 <> 0 Then vh += 1
            If vv Mod 2 <> 0 Then vv += 1
            Dim delta As Integer = (vh - bh) / 2
            .Location = New Point(Screen.PrimaryScreen.Bounds.Width / 2 - Me.Width / 2, Screen.PrimaryScreen.Bounds.Height / 2 - Me.Height / 2)

            With Label1
                .Height = 86 * Spelers.Verhh
                .Top = 10 * Spelers.Verhh
                .Left = Label1.Top
                .Width = Me.Width - 2 * Label1.Left
                .Font = New Font(.Font.Name, .Font.Size * Spelers.Verhh, FontStyle.Bold)
                .Font = Label1.Font
                .Cursor = Spelers.cur
            End With
            With Backvenster
                .Top = Label1.Bottom
                .Left = Label1.Left
                .Width = Label1.Width
                .Height = Me.Height - Label1.Height - 2 * Label1.Left
            End With

            With Ok
                .FlatAppearance.BorderSize = 5 * Spelers.Verhh
                .Font = Label1.Font
                .Height = bv
                .Width = bh
                .Left = (Me.Width / 2 - Ok.Width) - 50 * Spelers.Verhh
                .Cursor = Spelers.cur
                .Top = Label1.Bottom + 30 * Spelers.Verhh
            End With

            With Nee
                .FlatAppearance.BorderSize = 5 * Spelers.Verhh
                .Font = Ok.Font
                .Width = Ok.Width
                .Height = Ok.Height
                .Left = (Me.Width / 2) + 50 * Spelers.Verhh
                .Cursor = Spelers.cur
                .Top = Ok.Top
            End With

            With Links
                .Height = vv
                .Width = vh
                .Top = Nee.Top - delta
                .Left = Ok.Left - delta
                .Cursor = Spelers.cur
            End With


            With Rechts
                .Height = Links.Height
                .Width = Links.Width
                .Top = Links.Top
                .Left = Nee.Left - delta
                .Cursor = Spelers.cur
            End With
            ' Nee starts focused, so the frame around Ok is hidden.
            Nee.Select()
            Links.Visible = False

        End With
        Cursor = Spelers.cur
        ' Recentres on Spelers.ResH/ResV, replacing the primary-screen position set earlier.
        Left = CInt(Spelers.ResH / 2 - Width / 2)
        Top = CInt(Spelers.ResV / 2 - Height / 2)
        ' Turning TopMost on, pumping messages, then off brings the dialog to the front once
        ' without pinning it above other windows.
        TopMost = True
        Application.DoEvents()
        TopMost = False
    End Sub

    ''' <summary>
    ''' Validating runs as Ok loses focus to Nee, so the frame moves to Rechts, which surrounds Nee.
    ''' </summary>
    Private Sub Ok_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Ok.Validating
        Links.Visible = False
        Rechts.Visible = True
    End Sub
    Private Sub Nee_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Nee.Validating
        Rechts.Visible = False
        Links.Visible = True
    End Sub
End Class
