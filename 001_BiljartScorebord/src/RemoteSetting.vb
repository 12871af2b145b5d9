' A dialog that checks which keys the remote's arrow buttons send, laid out at the scale
' Spelers.Verhh and centred on Spelers.ResH by Spelers.ResV. KeyDown counts held PageUp or
' PageDown presses, and ProcessCmdKey catches Left, Up and Right. Either one sets Testen, which
' marks the remote as sending the wrong keys. KeyUp then passes the key code to Dosub, or
' Keys.Down when Testen is set, and Dosub colours and rewrites the labels. InputTimer clears
' Testen, and while it runs, KeyUp drops later keys that arrive with Testen set. Option Compare
' Text makes the label text comparison in Dosub case-insensitive.
Option Compare Text
Imports System.Threading

Public Class RemoteSetting
    ''' <summary>
    ''' Key code of the last key handled by KeyUp, read by Dosub.
    ''' </summary>
    Dim KeyNr As Integer = 0
    ''' <summary>
    ''' Counts KeyDown events for PageUp or PageDown since the last KeyUp; a held key repeats
    ''' KeyDown, so a count above one means the button is not sending single presses.
    ''' </summary>
    Dim key1 As Integer
    Dim Testen As Boolean = False
    ''' <summary>
    ''' True until the first key reaches Dosub, so the first PageUp or PageDown reports okay
    ''' straight away.
    ''' </summary>
    Dim EersteKeer As Boolean = True
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub
    Private Sub RemoteSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each size is a base pixel value multiplied by Spelers.Verhh, and each control is placed
        ' relative to the one above, so the form height can be taken from the OK button.
        Me.Width = 790 * Spelers.Verhh
        With Label1
            .BackColor = Color.White
            .Left = 10 * Spelers.Verhh
            .Top = .Left
            .Width = Width - 2 * .Left
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
            .Height = 60 * Spelers.Verhh
        End With
        With Label2
            .Left = Label1.Left
            .Height = 260 * Spelers.Verhh
            .Width = Label1.Width
            .Top = Label1.Bottom + 10 * Spelers.Verhh
            .Font = Label1.Font
            .Text = "Pijltjestoetsen op de afstandsbediening" & vbCrLf & vbCrLf & "Druk op de afstandsbedienning het pijltje < of >"
        End With
        With Label3
            .Left = Label1.Left
            .Height = 80 * Spelers.Verhh
            .Width = 380 * Spelers.Verhh
            .Top = Label2.Bottom + 10 * Spelers.Verhh
            .Font = Label1.Font
            .Text = "Linker beeldschermknop" & vbCrLf & "Onderste knop"
        End With
        With Label4
            .Left = Label3.Right + 10 * Spelers.Verhh
            .Height = 80 * Spelers.Verhh
            .Width = Label3.Width
            .Top = Label3.Top
            .Font = Label1.Font
            .Text = "Rechter beeldschermknop" & vbCrLf & "Bovenste knop"
        End With
        With OK_Button
            .Width = 150 * Spelers.Verhh
            .Left = Me.Width / 2 - OK_Button.Width / 2
            .Font = Label1.Font
            .Top = Label3.Bottom + 20 * Spelers.Verhh
        End With

        Me.Height = OK_Button.Bottom + 20 * Spelers.Verhh
        ' Centres the dialog on a screen of Spelers.ResH by Spelers.ResV.
        Me.Left = Spelers.ResH / 2 - Me.Width / 2
        Me.Top = Spelers.ResV / 2 - Me.Height / 2
    End Sub

    Private Sub me_keyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If Not (e.KeyCode = Keys.F5 Or e.KeyCode = Keys.Enter Or
           e.KeyCode = Keys.P Or
           e.KeyCode = Keys.LWin Or
           e.KeyCode = Keys.Menu Or
           e.KeyCode = Keys.ControlKey) Then 'system sneltoetsen mogendoor sturen om beeldscherm te bewaren
            ' Example: holding PageDown raises KeyDown twice before KeyUp, so key1 reaches 2 and
            ' Testen is set; a single tap leaves key1 at 1.
            If e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Then
                key1 += 1
                If key1 > 1 Then Testen = True
            End If
        End If
    End Sub
    Public Sub Dosub()
        ' 33 and 34 are the Keys.PageUp and Keys.PageDown values; 27, 16 and 66 below are
        ' Keys.Escape, Keys.ShiftKey and Keys.B.
        If KeyNr = 33 Or KeyNr = 34 Then
            If EersteKeer Then
                EersteKeer = False
                Label2.Text = "Pijltjestoetsen op de afstandsbediening" & vbCrLf & vbCrLf & "Afstandsbediening instelling is okay"
            Else
                ' After the first press, each further PageUp or PageDown swaps between the okay
                ' and test messages, so every press gives a visible change.
                If Label2.Text = "Pijltjestoetsen op de afstandsbediening" & vbCrLf & vbCrLf & "Test de instelling met < of >" Then
                    Label2.Text = "Pijltjestoetsen op de afstandsbediening" & vbCrLf & vbCrLf & "Afstandsbediening instelling is okay"
                Else
                    Label2.Text = "Pijltjestoetsen op de afstandsbediening" & vbCrLf & vbCrLf & "Test de instelling met < of >"
                End If
            End If
            Application.DoEvents()
            Label2.BackColor = Color.Lime
        ElseIf KeyNr = 27 Or KeyNr = 16 Then
            Label3.BackColor = Color.Aqua
            Application.DoEvents()
        ElseIf KeyNr = 66 Then
            Label4.BackColor = Color.Aqua
            Application.DoEvents()
        Else
            EersteKeer = False
            ' Blanking and repainting first makes the text flash even when the same message is
            ' shown again.
            Label2.Text = ""
            Label2.BackColor = Color.Yellow
            Application.DoEvents()
            Label2.Text = "Pijltjestoetsen op de afstandsbediening" & vbCrLf & vbCrLf & "De afstandsbediening is fout ingesteld" & vbCrLf & "Druk < en > samen in" & vbCrLf & "Laat na 3 seconden beide knoppen los" & vbCrLf & "Druk nu op < of >" & vbCrLf & "Mogelijk dien je deze handeling te herhalen"
            Application.DoEvents()
        End If
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            ' Arrow keys are caught here; the function returns False by default, so the key is
            ' still processed normally.
            Case Keys.Left, Keys.Up, Keys.Right
                Testen = True
        End Select
    End Function

    Private Sub me_keyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        With e
            If .KeyCode = Keys.F5 Or .KeyCode = Keys.Enter Or
           .KeyCode = Keys.P Or
           .KeyCode = Keys.LWin Or
           .KeyCode = Keys.Menu Or
           .KeyCode = Keys.ControlKey Then 'system sneltoetsen mogendoor sturen om beeldscherm te bewaren
            Else
                ' Resets the hold counter for the next press.
                key1 = 0
                Application.DoEvents()
                KeyNr = .KeyCode
                ' With Testen set, the real key is replaced by Keys.Down and InputTimer starts;
                ' until it ticks, further KeyUps with Testen set return here without updating the
                ' labels.
                If Testen Then
                    KeyNr = Keys.Down
                    If InputTimer.Enabled Then
                        Exit Sub
                    End If
                    InputTimer.Start()
                End If
                Dosub()


                SendKeys.Flush()
                ' Escape, Shift and B got an Aqua highlight in Dosub; the half-second pause keeps
                ' it visible before both labels go back to yellow.
                If .KeyCode = Keys.B Or .KeyCode = Keys.ShiftKey Or .KeyCode = Keys.Escape Then
                    Thread.Sleep(500)
                End If
                Application.DoEvents()
                Label3.BackColor = Color.Yellow
                Label4.BackColor = Color.Yellow
                Application.DoEvents()
            End If
        End With
    End Sub
    Private Sub InputTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputTimer.Tick
        ' Clears Testen once the interval has passed, so later keys are judged on their own again.
        InputTimer.Stop()
        Testen = False
    End Sub
End Class
