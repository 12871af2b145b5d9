' Shows a full-screen five-minute countdown that is started, stopped and reset from the keyboard.
' The key-down handler flips Run, then keeps it set only for a listed start key. The timer tick
' counts min and sec down and stops at 0:00, beeping if PictureBox1 is visible. PictureBox1's
' visibility is the beep setting: it is read from Spelers.KlokBeep, and pressing Multiply toggles
' it and writes On or Off to KlokBeep.dat. BlockKey and the key-up handler make each key press act
' only once.
Imports System.IO

Public Class Aftelklok

    Dim min As Byte = 5
    Dim sec As Byte = 0
    Dim Run As Boolean = False
    ''' <summary>
    ''' Set by the first accepted key-down and cleared by any key-up except F5, so the auto-repeat
    ''' of a held key cannot toggle the clock again.
    ''' </summary>
    Dim BlockKey As Boolean = False

    Private Sub Aftelklok_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mono has no window manager here to maximize the form: it gets the screen's size before it is laid out.
        ' Mono also makes the window of a form without an icon 6 pixels smaller than the form; this one shows none.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then ShowIcon = True : Bounds = Screen.PrimaryScreen.Bounds


        ' Scaled by Spelers.Verhh and floored; for example, a Verhh of 1.5 gives 375.
        Dim kFontSize As Integer = (Math.Floor(250 * Spelers.Verhh))

        With PictureBox1
            .Height = 100 * Spelers.Verhh
            .Width = .Height
            .Left = 20 * Spelers.Verhh
            .Top = 20 * Spelers.Verhh
            If Spelers.KlokBeep = True Then
                .Visible = True
            Else
                .Visible = False
            End If
        End With


        With Klok
            .Font = New Font(Klok.Font.Name, kFontSize)
            .Width = Me.Width
            .Height = Me.Height
            .Left = 0
            .Top = 0
        End With
        ' Raising and then dropping TopMost brings the form forward without pinning it above other
        ' windows.
        Me.TopMost = True
        Application.DoEvents()
        Me.TopMost = False

    End Sub

    Private Sub me_keyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If Not e.KeyCode = Keys.F5 Then
            Spelers.NoEnter = False
            BlockKey = False
        End If
    End Sub

    Private Sub me_keyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' F5 and Enter never reach the toggle below, so they neither start nor stop the clock.
        If e.KeyCode = Keys.F5 Or BlockKey = True Or e.KeyCode = Keys.Enter Then
            Exit Sub
        Else
            BlockKey = True
        End If

        If Run = False And (e.KeyCode = Keys.Decimal Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.ShiftKey Or e.KeyCode = Keys.Escape) Then
            Me.Close()
        End If


        If e.KeyCode = Keys.Multiply Then
            PictureBox1.Visible = Not PictureBox1.Visible
            Spelers.KlokBeep = PictureBox1.Visible
            Spelers.SetAttribNormal(Spelers.SettingMap & "KlokBeep.dat")
            Application.DoEvents()
            Using beepfile As StreamWriter = New StreamWriter(Spelers.SettingMap & "KlokBeep.dat")
                If Spelers.KlokBeep = True Then
                    beepfile.Write("On")
                Else
                    beepfile.Write("Off")
                End If

            End Using

        End If

        ' While stopped, a start key starts the clock; while running, any accepted key stops it and
        ' resets it to a white 5:00.
        Run = Not Run

        If Run = True Then
            ' Any other key undoes the toggle and leaves the clock stopped; Multiply, for
            ' instance, only switches the beep.
            If e.KeyCode = Keys.D0 Or e.KeyCode = Keys.NumPad0 Or e.KeyCode = Keys.Insert Or e.KeyCode = Keys.B Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Then
                KlokTimer.Stop()
                sec = 0
                min = 5
                ' Yellow marks a running clock; the stop branch and reaching 0:00 turn it white.
                Klok.ForeColor = Color.Yellow
                Klok.Text = "5:00"
                KlokTimer.Start()
            Else
                Run = False
            End If

        Else
            KlokTimer.Stop()
            sec = 0
            min = 5
            Klok.ForeColor = Color.White
            Klok.Text = "5:00"

        End If

        If e.KeyCode = Keys.F1 Then
            Help.ShowDialog()
            Help.Dispose()
        End If

    End Sub

    Private Sub Klok_Click(sender As Object, e As EventArgs) Handles Klok.Click
        Me.Close()
    End Sub

    Private Sub KlokTimer_Tick(sender As Object, e As EventArgs) Handles KlokTimer.Tick
        ' Borrows a minute when the seconds reach zero, so from 5:00 the first tick gives 4:59.
        If sec = 0 Then
            min -= 1
            sec = 59
        Else
            sec -= 1
        End If
        If min = 0 And sec = 0 Then
            Klok.Text = "0:00"
            KlokTimer.Stop()
            Klok.ForeColor = Color.White
            If PictureBox1.Visible = True Then
                My.Computer.Audio.Play(My.Resources.beep, AudioPlayMode.Background)
            End If
        Else
            Klok.Text = min & ":"
            ' Pads single-digit seconds, so 3 minutes 7 seconds shows as 3:07.
            If sec < 10 Then
                Klok.Text &= "0" & sec
            Else
                Klok.Text &= sec
            End If
        End If

    End Sub
End Class
