' Routes the scoreboard's keys, including the volume keys, through ProcessCmdKey. Each key is
' either swallowed, handed to dokey as a key code, or used to switch players, reset the match or
' close it. Shared flags decide what a key means. BRT and NPA both at zero mean nothing has been
' entered. With Endcolor set, the arrow and volume keys end or reset instead of scoring.
' AllButtonsBlock with Blocktimer stops fast repeats. Switch, reset and close actions are gated:
' the first press sets WaitToReset and Waiting and starts ActieTimer, and only a later press, once
' that timer is no longer enabled, carries the action out.
Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True just before CloseScore on the paths that close without a reset, namely Mkey with
    ''' Right and VolumeUp when LijstNummer is not 10.
    ''' </summary>
    Private Noresetvraag As Boolean
    ''' <summary>
    ''' Set once a gated action has run. While it is set, the gates in VolumeUp, Left, NumPad6 and
    ''' Right do nothing, so each action runs only once.
    ''' </summary>
    Private TussenTijd As Boolean
    ''' <summary>
    ''' Set together with WaitToReset on the first gated press. The Left, NumPad6 and Right gates
    ''' act only when it is cleared again and ActieTimer has stopped.
    ''' </summary>
    Private Waiting As Boolean
    Private AltKey As Boolean
    ''' <summary>
    ''' With LijstNummer 10, a value above 1 blocks player switches from VolumeUp and Left.
    ''' </summary>
    Friend GespeeldeSets As Byte
    ''' <summary>
    ''' GewA and GewB are compared against half of AantalSets to choose between the next set and
    ''' closing the match.
    ''' </summary>
    Friend GewA As Byte
    Friend GewB As Byte
    ''' <summary>
    ''' Lowered by one on each accepted Return press, but never below zero.
    ''' </summary>
    Private EnterControle As Byte
    Friend KeepMouseOn As Boolean
    ''' <summary>
    ''' Set by every Endcolor action on Left, NumPad6 and Right. From then on Right is swallowed
    ''' outright.
    ''' </summary>
    Private BlockSwitch As Boolean
    Private Ckey As Boolean
    Friend NoSwitch As Boolean
    Private Mkey As Boolean
    ''' <summary>
    ''' &amp;H319 is the Win32 WM_APPCOMMAND message, which the volume-key branches send to the
    ''' form's own handle.
    ''' </summary>
    Private Const MsgNo As Integer = &H319
    Private WaitToReset As Boolean
    ''' <summary>
    ''' Set after each key handed to dokey, and Blocktimer is started with it. While it is set, Up,
    ''' Down, Left, Right and Return are swallowed.
    ''' </summary>
    Private AllButtonsBlock As Boolean
    Friend FirstKeyDown As Boolean
    Friend Endcolor As Boolean
    ''' <summary>
    ''' Code read by dokey. The values 13, 37, 38, 39 and 40 equal the Keys values of Return, Left,
    ''' Up, Right and Down. FromKeys marks that dokey was reached from the keyboard.
    ''' </summary>
    Dim KEY As Byte
    Dim FromKeys As Boolean

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Every key first moves focus to BRTL, even a key that is then swallowed.
        BRTL.Focus()
        ' While LaatsteBeurten is shown, every key is swallowed. While Melding is shown, any key
        ' only closes and disposes it.
        If My.Forms.LaatsteBeurten.Visible Then
            Return True
        ElseIf My.Forms.Melding.Visible Then
            My.Forms.Melding.Close()
            My.Forms.Melding.Dispose()
            Return True
        End If

        Select Case keyData
            Case Keys.VolumeUp
                Try
                    ' Sends WM_APPCOMMAND with VolDn to the board itself. The empty Catch keeps a
                    ' failed send from stopping the key's own action.
                    SendMessageW(Me.Handle, MsgNo, Me.Handle, New IntPtr(VolDn))
                Catch ex As Exception
                End Try
                ' VolumeUp with nothing entered and no switch done yet switches players through
                ' the gate. With LijstNummer 10 this is allowed only while GespeeldeSets is 0 or
                ' 1.
                If Not Endcolor And Not NoSwitch And Val(BRT.Text) = 0 And Val(NPA.Text) = 0 Then
                    If My.Forms.Spelers.LijstNummer = 10 And GespeeldeSets > 1 Then
                        Return True
                    End If
                    If Not TussenTijd Then
                        ' First press: start ActieTimer and let DoEvents run pending messages. The
                        ' switch below runs only if the timer is no longer enabled at that point.
                        If Not WaitToReset And Not Waiting Then
                            WaitToReset = True
                            Waiting = True
                            ActieTimer.Start()
                            Application.DoEvents()
                        End If
                        If Not ActieTimer.Enabled Then
                            TussenTijd = True
                            NoSwitch = True
                            NTMA.Visible = False
                            NTMB.Visible = False
                            SwitchPlayers()
                            Return True
                        End If
                    End If
                End If
                ' Outside Endcolor, VolumeUp does nothing more. With Endcolor set, it ends the set
                ' or the match.
                If Not Endcolor Then
                    Return True
                End If
                If My.Forms.Spelers.LijstNummer <> 10 Then
                    My.Forms.Spelers.NoAction = True
                    Application.DoEvents()
                    Noresetvraag = True
                    CloseScore()
                ElseIf My.Forms.Spelers.AantalSets > 1 And (GewA < My.Forms.Spelers.AantalSets / 2 And GewB < My.Forms.Spelers.AantalSets / 2) Then
                    My.Forms.VraagAfsluiten.NoLeftKey = True
                    ResetWedstrijd()
                Else
                    My.Forms.VraagAfsluiten.NoLeftKey = True
                    CloseScore()
                End If
                Return True

            Case Keys.VolumeDown
                Try
                    SendMessageW(Me.Handle, MsgNo, Me.Handle, New IntPtr(VolUp))
                Catch ex As Exception
                End Try
                ' VolumeDown acts only with Endcolor set and WedstrijdReset on. It sets TussenTijd
                ' and NoEnter before ResetWedstrijd, without going through the ActieTimer gate.
                If Not Endcolor Then
                    Return True
                End If
                If My.Forms.Spelers.WedstrijdReset Then
                    TussenTijd = True
                    My.Forms.Spelers.NoEnter = True
                    ResetWedstrijd()
                End If
                Return True

            Case Keys.F5
                ' F5 is swallowed.
                Return True

            Case Keys.Up
                ' With Mkey set in LijstNummer 10, Up changes the number of sets instead of
                ' scoring, even while AllButtonsBlock is set.
                If Mkey And My.Forms.Spelers.LijstNummer = 10 Then
                    ChangeSetsToPlay()
                    Return True
                End If
                If AllButtonsBlock Then
                    Return True
                End If
                KEY = 38
                FromKeys = True
                dokey()
                AllButtonsBlock = True
                Blocktimer.Start()
                Return True

            Case Keys.Down
                If My.Forms.Spelers.SaveNotAllowed Then
                    Return True
                End If
                ' AltKey or Mkey with Down toggles TimerAutoStart. All three modifier flags are
                ' cleared first, so the next Down scores normally.
                If AltKey Or Mkey Then
                    AltKey = False
                    Ckey = False
                    Mkey = False
                    ' With MeetAfstoottijd off, the toggle is refused. A red popup is shown for
                    ' Tijd 3000, and the flag is left unchanged.
                    If Not My.Forms.Spelers.MeetAfstoottijd Then
                        My.Forms.Popup.Tijd = 3000
                        My.Forms.Popup.Width = 800
                        My.Forms.Popup.BackColor = Color.Red
                        My.Forms.Popup.Label1.Text = "Timeout autostart kan niet aan met Timeout timer uit"
                        My.Forms.Popup.ShowDialog()
                        My.Forms.Popup.Dispose()
                        Return True
                    End If
                    My.Forms.Spelers.TimerAutoStart = Not My.Forms.Spelers.TimerAutoStart
                    If My.Forms.Spelers.TimerAutoStart Then
                        My.Forms.Dialog1.Label1.Text = "Timeout autostart is aan"
                    Else
                        My.Forms.Dialog1.Label1.Text = "Timeout autostart is uit"
                    End If
                    My.Forms.Dialog1.AutoClose = True
                    ' TopMost is cleared before the dialog is shown and is not restored in this
                    ' method.
                    TopMost = False
                    My.Forms.Dialog1.ShowDialog()
                    My.Forms.Dialog1.Dispose()
                    HideCursor()
                    KeepMouseOn = False
                    Return True
                End If
                ' Down does nothing while BRT and NPA are both zero.
                If Val(NPA.Text) = 0 And Val(BRT.Text) = 0 Then
                    Return True
                End If
                If My.Forms.Spelers.SaveNotAllowed Then
                    Return True
                End If
                If AllButtonsBlock Then
                    Return True
                End If
                KEY = 40
                FromKeys = True
                dokey()
                AllButtonsBlock = True
                Blocktimer.Start()
                Return True

            Case Keys.Left
                If AllButtonsBlock Then
                    Return True
                End If
                ' Left with nothing entered can only switch players. It uses the same gate as
                ' VolumeUp but also waits for Waiting to clear. Every path inside returns True, so
                ' nothing reaches dokey.
                If Val(BRT.Text) = 0 And Val(NPA.Text) = 0 Then
                    If My.Forms.Spelers.SaveNotAllowed Then
                        Return True
                    End If
                    If Not Endcolor And Not NoSwitch And Val(BRT.Text) = 0 And Val(NPA.Text) = 0 Then
                        If My.Forms.Spelers.LijstNummer = 10 And GespeeldeSets > 1 Then
                            Return True
                        End If
                        If Not TussenTijd Then
                            If Not WaitToReset And Not Waiting Then
                                WaitToReset = True
                                Waiting = True
                                ActieTimer.Start()
                                Application.DoEvents()
                            End If
                            If Not ActieTimer.Enabled And Not Waiting Then
                                TussenTijd = True
                                NoSwitch = True
                                NTMA.Visible = False
                                NTMB.Visible = False
                                SwitchPlayers()
                                Return True
                            End If
                        End If
                    End If
                    Return True
                End If
                ' Left under Endcolor makes the same next-set-or-close choice as VolumeUp. It also
                ' sets BlockSwitch, so Right is swallowed afterwards.
                If Endcolor Then
                    If Not TussenTijd Then
                        If Not WaitToReset And Not Waiting Then
                            WaitToReset = True
                            Waiting = True
                            ActieTimer.Start()
                            Application.DoEvents()
                        End If
                        If Not ActieTimer.Enabled And Not Waiting Then
                            TussenTijd = True
                            If My.Forms.Spelers.LijstNummer <> 10 Then
                                My.Forms.Spelers.NoEnter = True
                                BlockSwitch = True
                                CloseScore()
                            ElseIf My.Forms.Spelers.AantalSets > 1 And (GewA < My.Forms.Spelers.AantalSets / 2 And GewB < My.Forms.Spelers.AantalSets / 2) Then
                                My.Forms.VraagAfsluiten.NoLeftKey = True
                                BlockSwitch = True
                                ResetWedstrijd()
                            Else
                                My.Forms.Spelers.NoEnter = True
                                BlockSwitch = True
                                CloseScore()
                            End If
                        End If
                    End If
                    Return True
                End If
                ' Left is swallowed while EnterTimer on Spelers is running.
                If My.Forms.Spelers.EnterTimer.Enabled Then
                    Return True
                End If
                If My.Forms.Spelers.SaveNotAllowed Then
                    Return True
                End If
                KEY = 37
                FromKeys = True
                dokey()
                ' dokey can set SaveNotAllowed. In that case the method returns before
                ' AllButtonsBlock and Blocktimer are set.
                If My.Forms.Spelers.SaveNotAllowed Then
                    Return True
                End If
                AllButtonsBlock = True
                Blocktimer.Start()
                Return True

            Case Keys.NumPad6
                ' NumPad6 acts only with Endcolor set and Mkey clear. Without LijstNummer 10 it
                ' resets only when WedstrijdReset is on. If the outer conditions fail, or
                ' TussenTijd is set, the case ends and the method returns False.
                If Not Mkey And Endcolor Then
                    If My.Forms.Spelers.SaveNotAllowed Then
                        Return True
                    End If
                    If Not TussenTijd Then
                        If Not WaitToReset And Not Waiting Then
                            WaitToReset = True
                            Waiting = True
                            ActieTimer.Start()
                            Application.DoEvents()
                        End If
                        If Not ActieTimer.Enabled And Not Waiting Then
                            TussenTijd = True
                            BlockSwitch = True
                            If My.Forms.Spelers.LijstNummer <> 10 Then
                                If My.Forms.Spelers.WedstrijdReset Then
                                    ResetWedstrijd()
                                End If
                            Else
                                ResetWedstrijd()
                            End If
                        End If
                        Return True
                    End If
                End If

            Case Keys.Right
                ' Once BlockSwitch or FirstKeyDown is set, Right is swallowed before any other
                ' check.
                If BlockSwitch Or FirstKeyDown Then
                    Return True
                End If
                ' Mkey with Right closes the board directly, with NoAction and Noresetvraag set.
                If Mkey Then
                    Mkey = False
                    My.Forms.Spelers.NoAction = True
                    Noresetvraag = True
                    CloseScore()
                    Return True
                End If
                If Endcolor Then
                    If My.Forms.Spelers.SaveNotAllowed Then
                        Return True
                    End If
                    If Not TussenTijd Then
                        If Not WaitToReset And Not Waiting Then
                            WaitToReset = True
                            Waiting = True
                            ActieTimer.Start()
                            Application.DoEvents()
                        End If
                        If Not ActieTimer.Enabled And Not Waiting Then
                            TussenTijd = True
                            My.Forms.Spelers.NoEnter = True
                            BlockSwitch = True
                            If My.Forms.Spelers.LijstNummer <> 10 Then
                                If My.Forms.Spelers.WedstrijdReset Then
                                    ResetWedstrijd()
                                End If
                            Else
                                ResetWedstrijd()
                            End If
                        End If
                    End If
                    Return True
                End If
                ' With NoEnter set, Right returns False rather than True, so the key goes on to
                ' normal key processing.
                If My.Forms.Spelers.NoEnter Then
                    Return False
                End If
                If My.Forms.Spelers.EnterTimer.Enabled Then
                    Return True
                End If
                If My.Forms.Spelers.SaveNotAllowed Then
                    Return True
                End If
                If AllButtonsBlock Then
                    Return True
                End If
                KEY = 39
                FromKeys = True
                dokey()
                AllButtonsBlock = True
                Blocktimer.Start()
                Return True

            Case Keys.Return
                If My.Forms.Spelers.SaveNotAllowed Then
                    Return True
                End If
                If AllButtonsBlock Then
                    Return True
                End If
                If My.Forms.Spelers.NoEnter Then
                    Return True
                End If
                KEY = 13
                ' EnterControle is a Byte, so the guard keeps the decrement from going below zero.
                If EnterControle > 0 Then
                    EnterControle -= 1
                End If
                ' BeurtenTimer is stopped before dokey handles the Enter.
                BeurtenTimer.Stop()
                FromKeys = True
                dokey()
                AllButtonsBlock = True
                Blocktimer.Start()
                Return True

            Case Keys.Tab
                If My.Forms.Spelers.SaveNotAllowed Then
                    Return True
                End If
                ' Tab is replaced by an Escape keystroke, which SendKeys sends to the control that
                ' has focus.
                SendKeys.Send("{ESC}")
                Return True
        End Select

        ' Keys not handled above return False and go on to normal processing.
        Return False
    End Function

    ''' <summary>
    ''' Under Mono a dialog disables the board while it is open (Windows leaves Enabled alone) and takes the keyboard
    ''' with it when it closes; the board takes the keys back as soon as the dialog enables it again.
    ''' </summary>
    Private Sub Scorebord_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        ' Focus is taken only when the board is visible, so a hidden board does not grab the
        ' keyboard.
        If Enabled And Visible Then Focus()
    End Sub

End Class
