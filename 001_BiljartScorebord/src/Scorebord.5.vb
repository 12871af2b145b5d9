' Turns each key pressed on the scoreboard form into an action: showing match info, opening
' dialogs, toggling the timeout timer, beep, progress-bar and input-mode settings, running the
' shot clock, switching players, resetting or closing the match, or passing the key to dokey for
' score entry. Me_keyDown runs a long chain of tests in which the first matching key usually acts
' and exits, so the order of the tests decides which action wins when conditions overlap. Modifier
' state lives in fields that outlast a single call: Mkey, Ckey and AltKey are raised by an earlier
' Decimal/Delete, Control or Alt key-down and read by later ones. Confirmation also uses shared
' fields: SingleKeyPress with DubbelClickTimer for double presses, and WaitToReset, Waiting,
' ActieTimer and TussenTijd for two-step actions. Setting toggles are stored by writing ON or OFF
' into files under Spelers.SettingMap, and each write is preceded by a call to
' Spelers.SetAttribNormal on that file.
Option Compare Text
Imports System.Math
Imports System.Threading
Imports System.Drawing.Image
Imports System.Media
Imports Microsoft.Win32
Imports ManagedWifi
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D


Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Central key dispatcher of the form. Each branch that handles its key ends with Exit Sub, so
    ''' a key that matches an earlier test never reaches a later one. Keys that match nothing fall
    ''' through to the Select on e.KeyCode near the end, and from there to dokey through the KEY
    ''' field.
    ''' </summary>
    Private Sub Me_keyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' While Spelers.EnterTimer runs, every key is ignored before any state is touched,
        ' including the modifier flags.
        If Spelers.EnterTimer.Enabled Then Exit Sub
        ' After the match has ended (Endcolor), the Enter counter used by the B key further down
        ' starts again from zero on every press.
        If Endcolor Then EnterControle = 0
        If ScoreBordClosing Then Exit Sub
        ' Keeps the NumLock state in line with the input mode. In MultiInput mode NumLock must be
        ' on; in point-by-point mode it must be off. GetKeyState values with the low bit clear (0,
        ' -128) mean the toggle is off and values with it set (1, -127) mean it is on. When the
        ' state is wrong, a NumLock press and release are synthesised and the current key is
        ' dropped, so the user has to press the key again.
        If Spelers.MultiInput Then
            If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
                keybd_event(VK_NUMLOCK, 0, 0, &H0)
                keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, &H0)
                Exit Sub
            End If
        Else
            If GetKeyState(VK_NUMLOCK) = 1 Or GetKeyState(VK_NUMLOCK) = -127 Then
                keybd_event(VK_NUMLOCK, 0, 0, &H0)
                keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, &H0)
                Exit Sub
            End If
        End If
        ' Before any key is handled, negative totals in BPA and BPB are clamped back to 0.
        If Val(BPA.Text) < 0 Then BPA.Text = 0
        If Val(BPB.Text) < 0 Then BPB.Text = 0
        If e.KeyCode = Keys.I And Not Endcolor Then
            If (Spelers.LijstNummer <> 10) Or (Spelers.LijstNummer = 10 And Spelers.AantalSets < 2) Then
                Spelers.WedstrijdInfo = Not Spelers.WedstrijdInfo
                If Spelers.WedstrijdInfo Then
                    ' Label1 gets the same text as SetStand so that its width can serve as a
                    ' measure of whether the text fits in SetStand.
                    Label1.Text = Spelers.CurrentList.Text
                    ' If the measured text is wider than SetStand minus a margin of 30 scaled by
                    ' Verhh, the panel grows by a quarter and moves up by a quarter of its new
                    ' height. Example: a height of 80 becomes 100 and Top moves up by 25, so the
                    ' bottom edge stays where it was.
                    If Label1.Width > (SetStand.Width - 30 * Spelers.Verhh) Then
                        SetStand.Height *= 1.25
                        SetStand.Top -= (SetStand.Height / 4)
                    End If
                    SetStand.Font = New Font(SetStand.Font.Name, 16 * Spelers.Verhh)
                    ' Adds a carriage return and line feed after the Spelers.Onderdeel part of the
                    ' text, so that the info splits into two lines inside the panel.
                    SetStand.Text = Spelers.CurrentList.Text.Replace(Spelers.Onderdeel, Spelers.Onderdeel + Chr(13) + Chr(10))
                    SetStand.Visible = True
                Else
                    ' Hiding the panel restores the height and top position of BeginKnop, which
                    ' undoes any growth applied when the panel was shown.
                    SetStand.Height = BeginKnop.Height
                    SetStand.Top = BeginKnop.Top
                    SetStand.Visible = False
                End If
                Exit Sub
            End If
        Else
            ' Any key other than Enter clears NoEnter. After an action sets NoEnter, only Enter
            ' presses are blocked by the gate below, and only until some other key is pressed.
            If e.KeyCode <> Keys.Enter Then Spelers.NoEnter = False
            ' Main gate. Keys are processed only when this is not the first key-down, Enter is not
            ' blocked, the key is not F5, and neither NoSwitch nor NoWrite is set.
            If Not FirstKeyDown And Not Spelers.NoEnter And e.KeyCode <> Keys.F5 And Not NoSwitch And Not NoWrite Then
                ' Decimal or Delete acts as a prefix key. Mkey stays raised after this call
                ' returns, so the next key is read as a prefixed combination, such as Decimal
                ' followed by NumPad3.
                If e.KeyCode = Keys.Decimal Or e.KeyCode = Keys.Delete Then Mkey = True
                ' Control and Alt are recorded the same way, in Ckey and AltKey, and are read by
                ' the combination tests that follow.
                If e.KeyCode = Keys.ControlKey Then Ckey = True
                If e.KeyCode = Keys.Menu Then AltKey = True
                If Mkey And e.KeyCode = Keys.Multiply And e.KeyCode = Keys.Back Then
                Else
                    If e.KeyCode = Keys.Back Then BackKey = True
                    ' F4, or Control with 4 or M, opens the MaximumBeurten dialog, but not after
                    ' the match has ended.
                    If (Ckey And e.KeyCode = Keys.D4) Or e.KeyCode = Keys.F4 Or (Ckey And (e.KeyCode = Keys.M Or e.KeyCode = Keys.D4)) Then
                        If Endcolor Then Exit Sub
                        ' Spelers.ShowCursor is called with -1 repeatedly until MouseStatus
                        ' reaches 0 or more, so that the mouse can be used in the dialog. The
                        ' matching loop after the dialog calls it with 0 until MouseStatus drops
                        ' below 0 again.
                        While Spelers.MouseStatus < 0
                            Spelers.MouseStatus = Spelers.ShowCursor(-1)
                        End While
                        ' The old turn limit is saved so that it can be compared with the value
                        ' after the dialog has closed.
                        Dim Vana As Integer = Spelers.BeurtenMaximum
                        TopMost = False
                        KeepMouseOn = True
                        MaximumBeurten.ShowDialog()
                        MaximumBeurten.Dispose()
                        Application.DoEvents()
                        KeepMouseOn = False
                        ' Before the cursor is hidden again, it is parked above VolgendeSetKnop in
                        ' a multi-set match of list 10, and above AfdrukKnop otherwise.
                        If Spelers.LijstNummer = 10 And Spelers.AantalSets > 1 Then
                            SetCursorPos(BeginKnop.Left + BeginKnop.Width / 2, VolgendeSetKnop.Top - BeginKnop.Height)
                        Else
                            SetCursorPos(BeginKnop.Left + BeginKnop.Width / 2, AfdrukKnop.Top - BeginKnop.Height)
                        End If
                        While Spelers.MouseStatus > -1
                            Spelers.MouseStatus = Spelers.ShowCursor(0)
                        End While
                        ' Recentres the pending-points boxes under the total boxes: X = BPA.X +
                        ' BPA.Width/2 - NPA.Width/2. Example: BPA at 100 with width 200 and NPA
                        ' width 80 gives 160. NPB reuses NPA.Top so that both stay on one row.
                        NPA.Location = New Point(BPA.Location.X + BPA.Width / 2 - NPA.Width / 2, NPA.Top)
                        NPB.Location = New Point(BPB.Location.X + BPB.Width / 2 - NPB.Width / 2, NPA.Top)
                        Application.DoEvents()
                        ' If the turn limit was raised, a player who has not yet reached the
                        ' target (total below TSPA or TSPB) is no longer marked out. Example: a
                        ' limit going from 20 to 25 with BPA 18 and TSPA 25 clears SpelerAUit.
                        If Vana < Spelers.BeurtenMaximum Then
                            If Val(BPA.Text) < Val(TSPA.Text) Then
                                SpelerAUit = False
                            End If
                            If Val(BPB.Text) < Val(TSPB.Text) Then
                                SpelerBUit = False
                            End If
                        End If
                        ' Endcolor was false when this branch was entered, so this test only fires
                        ' if the dialog or the DoEvents calls ended the match. In that case
                        ' BeurtenCor is set and GoBack runs.
                        If Endcolor Then
                            BeurtenCor = True
                            GoBack()
                        End If
                        Exit Sub
                    End If
                    ' Control+S changes the number of sets to play, but only in list 10.
                    ' SuppressKeyPress keeps the S from reaching any focused control.
                    If Spelers.LijstNummer = 10 AndAlso Ckey And e.KeyCode = Keys.S Then
                        e.SuppressKeyPress = True
                        ChangeSetsToPlay()
                        Exit Sub
                    End If
                    ' Alt+3, or the prefix with NumPad3 or PageDown, toggles the 10-second timeout
                    ' beep. All three modifier flags are cleared first, so the combination does
                    ' not carry over to the next key.
                    If (AltKey And e.KeyCode = Keys.D3) Or (Mkey And e.KeyCode = Keys.NumPad3) Or (Mkey And e.KeyCode = Keys.PageDown) Then
                        AltKey = False
                        Mkey = False
                        Ckey = False
                        ' The beep depends on the timeout timer. While Spelers.MeetAfstoottijd is
                        ' off, a red popup is shown and nothing is toggled.
                        If Not Spelers.MeetAfstoottijd Then
                            Popup.Tijd = 3000
                            Popup.Width = 650
                            Popup.BackColor = Color.Red
                            Popup.Label1.Text = "Beep kan niet aan met Timeout timer uit"
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Exit Sub
                        End If
                        Spelers.Bel10secTimeout = Not Spelers.Bel10secTimeout
                        ' Switching the beep on also forces Spelers.BeepOn to True. Switching it
                        ' off leaves BeepOn as it was.
                        If Spelers.Bel10secTimeout Then
                            Spelers.BeepOn = True
                            Dialog1.Label1.Text = "Timeout beeps is aan"
                        Else
                            Dialog1.Label1.Text = "Timeout 10 seconden beep is uit"
                        End If
                        Dialog1.AutoClose = True
                        TopMost = False
                        Dialog1.ShowDialog()
                        Dialog1.Dispose()
                        HideCursor()
                        KeepMouseOn = False
                        Exit Sub
                    End If
                    ' Every key that gets this far drops TopMost, whether or not a dialog follows,
                    ' so the form no longer stays above the windows opened from here.
                    TopMost = False
                    ' Alt+2, or the prefix with NumPad2, toggles automatic start of the timeout
                    ' timer. Like the beep, it is refused while the timeout timer itself is off.
                    If (AltKey And e.KeyCode = Keys.D2) Or (Mkey And e.KeyCode = Keys.NumPad2) Then
                        AltKey = False
                        Ckey = False
                        Mkey = False
                        If Not Spelers.MeetAfstoottijd Then
                            Popup.Tijd = 3000
                            Popup.Width = 800
                            Popup.BackColor = Color.Red
                            Popup.Label1.Text = "Timeout autostart kan niet aan met Timeout timer uit"
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Exit Sub
                        End If
                        Spelers.TimerAutoStart = Not Spelers.TimerAutoStart
                        If Spelers.TimerAutoStart Then
                            Dialog1.Label1.Text = "Timeout autostart is aan"
                        Else
                            Dialog1.Label1.Text = "Timeout autostart is uit"
                        End If
                        Dialog1.AutoClose = True
                        TopMost = False
                        Dialog1.ShowDialog()
                        Dialog1.Dispose()
                        HideCursor()
                        KeepMouseOn = False
                        Exit Sub
                    End If
                    ' After the match has ended, A, or the prefix with NumPad7 or Home, opens the
                    ' print dialog straight away with LaatsteWedstrijd preselected and the printer
                    ' choice hidden. It is skipped if the dialog is already showing.
                    If Endcolor = True And ((e.KeyCode = Keys.A) Or (Mkey And e.KeyCode = Keys.NumPad7) Or (Mkey And e.KeyCode = Keys.Home)) Then
                        Mkey = False
                        If AfdrukkenDialog.Visible Then Exit Sub
                        While Spelers.MouseStatus < 0
                            Spelers.MouseStatus = Spelers.ShowCursor(-1)
                        End While
                        TopMost = False
                        KeepMouseOn = True
                        AfdrukkenDialog.Printer.Visible = False
                        AfdrukkenDialog.LaatsteWedstrijd.Select()
                        ' The highlight border of the preselected button is scaled by
                        ' Spelers.Verhh, like the other scaled sizes on this form.
                        AfdrukkenDialog.LaatsteWedstrijd.FlatAppearance.BorderSize = 5 * Spelers.Verhh
                        AfdrukkenDialog.FromScorebord = True
                        AfdrukkenDialog.ShowDialog()
                        AfdrukkenDialog.Dispose()
                        KeepMouseOn = False
                        ' After the dialog closes, MouseHideTimer is started to hide the cursor
                        ' again, instead of the ShowCursor loop used elsewhere.
                        MouseHideTimer.Start()
                        Application.DoEvents()
                        Exit Sub
                    End If
                    ' This applies only before anything has been scored: no turns in BRT and no
                    ' pending points in NPA. K, or the prefix with NumPad0, D0 or Insert, stops
                    ' the shot clock, restores the full timeout value, recentres Tijd over BRT and
                    ' shows the Aftelklok countdown dialog.
                    If Val(BRT.Text) = 0 And Val(NPA.Text) = 0 Then
                        If (e.KeyCode = Keys.K) Or (Mkey And e.KeyCode = Keys.NumPad0) Or (Mkey And e.KeyCode = Keys.D0) Or (Mkey And e.KeyCode = Keys.Insert) Then
                            Mkey = False
                            AfstootTimer.Stop()
                            ExtraTime = False
                            ExtraTimeout = 0
                            TimeOutTime = TimeOutset
                            Tijd.Text = TimeOutset
                            Tijd.Left = BRT.Left + (BRT.Width / 2) - Tijd.Width / 2
                            Application.DoEvents()
                            Aftelklok.ShowDialog()
                            Aftelklok.Dispose()
                            ' NoEnter is raised after the countdown, so an Enter that follows is
                            ' ignored until another key clears NoEnter.
                            Spelers.NoEnter = True
                            ShottimeOff()
                            Exit Sub
                        End If
                    End If
                    ' Shot-clock keys are active only during play and only while the timeout timer
                    ' is switched on.
                    If Not Endcolor And Spelers.MeetAfstoottijd Then
                        If e.KeyCode = Keys.Space Then
                            ' Space is handled only while the timeout has not expired. In every
                            ' case it sets NoSwitch, which stops later key-downs from passing the
                            ' main gate until NoSwitch is cleared again.
                            If TimeoutEnded = False Then
                                NoSwitch = True
                                ' The colour of Tijd is set from its value and the clock state. At
                                ' 0 a red display is left alone and nothing else happens. A
                                ' running clock above 40 is shown blue; a running clock at 40 or
                                ' below is shown yellow on red and marks TimeoutExtended. A
                                ' stopped clock is blue at 40 or below and yellow above.
                                If Val(Tijd.Text) = 0 Then
                                    If Tijd.BackColor = Color.Red Then
                                        Exit Sub
                                    End If
                                    Tijd.BackColor = Color.Black
                                    Tijd.ForeColor = Color.White
                                ElseIf AfstootTimer.Enabled Then
                                    If Val(Tijd.Text) > 40 Then
                                        Tijd.BackColor = Color.Blue
                                        Tijd.ForeColor = Color.White
                                        TimeoutExtended = False
                                    Else
                                        Tijd.BackColor = Color.Yellow
                                        Tijd.ForeColor = Color.Red
                                        TimeoutExtended = True
                                    End If
                                ElseIf Val(Tijd.Text) <= 40 Then
                                    Tijd.BackColor = Color.Blue
                                    Tijd.ForeColor = Color.White
                                Else
                                    Tijd.BackColor = Color.Yellow
                                    Tijd.ForeColor = Color.Red
                                End If
                                ' If the TOB bar is showing, Space starts the shot clock with
                                ' one-second ticks and the blue colour, and nothing else is done.
                                If TOB.Visible = True Then
                                    ShottimeStart()
                                    Tijd.BackColor = Color.Blue
                                    Tijd.ForeColor = Color.White
                                    AfstootTimer.Interval = 1000
                                    AfstootTimer.Start()
                                    Exit Sub
                                End If
                                ' A stopped clock is simply started. WTellerEnd is cleared first
                                ' so that the countdown can report its end again.
                                If AfstootTimer.Enabled = False Then
                                    AfstootTimer.Interval = 1000
                                    WTellerEnd = False
                                    AfstootTimer.Start()
                                    Exit Sub
                                Else
                                    ' A Space press while the clock is running toggles ExtraTime.
                                    ' Turning it on asks GetExtrTimeOutTime for the extended
                                    ' value. Turning it off drops ExtraTimeout and puts
                                    ' TimeOutTime back into Tijd, and the Select below redraws the
                                    ' bar.
                                    ExtraTime = Not ExtraTime
                                    If ExtraTime = True Then
                                        GetExtrTimeOutTime()
                                        Exit Sub
                                    Else
                                        ExtraTimeout = 0
                                        Tijd.Text = TimeOutTime
                                        ' The bar is made of four ten-second segments, TO40, TO1,
                                        ' TO2 and TO3 from left to right, each 10 *
                                        ' TimeOutBlockSize wide when full. At exactly 40 all four
                                        ' are rebuilt at the stored TimeOutPos positions, and the
                                        ' clock restarts if autostart is on.
                                        Select Case TimeOutTime
                                            Case 40
                                                TO40.Left = TimeOutPos(4)
                                                TO1.Left = TimeOutPos(1)
                                                TO2.Left = TimeOutPos(2)
                                                TO3.Left = TimeOutPos(3)
                                                TO40.Width = 10 * TimeOutBlockSize
                                                TO1.Width = 10 * TimeOutBlockSize
                                                TO2.Width = 10 * TimeOutBlockSize
                                                TO3.Width = 10 * TimeOutBlockSize
                                                ExtraTimeout = 0
                                                WTellerEnd = False
                                                If Spelers.TimerAutoStart Then AfstootTimer.Start()
                                            ' Values from 30 to 39, and any value above 40, shrink
                                            ' only TO40 and keep it touching TO1. Example:
                                            ' TimeOutTime 35 and TimeOutBlockSize 8 give
                                            ' TO40.Width 40 and TO40.Left = TO1.Left - 40.
                                            Case Is > 29
                                                TO40.Width = (TimeOutTime - 30) * TimeOutBlockSize
                                                TO40.Left = TO1.Left - TO40.Width
                                            ' Values from 20 to 29 shrink TO1 against TO2 and
                                            ' empty TO40. Example: 25 gives TO1 a width of 5
                                            ' blocks.
                                            Case 20 To 29
                                                TO1.Width = (TimeOutTime - 20) * TimeOutBlockSize
                                                TO1.Left = TO2.Left - TO1.Width
                                                TO40.Width = 0
                                            Case 10 To 19
                                                TO2.Width = (TimeOutTime - 10) * TimeOutBlockSize
                                                TO2.Left = TO3.Left - TO2.Width
                                                TO1.Width = 0
                                                TO40.Width = 0
                                            ' Values of 9 or less shrink TO3, which stays aligned
                                            ' to the right edge of TOB, and the other three
                                            ' segments are emptied. Example: 4 gives TO3 a width
                                            ' of 4 blocks ending at TOB.Right.
                                            Case 1 To 9, Is <= 0
                                                TO3.Width = TimeOutTime * TimeOutBlockSize
                                                TO3.Left = TOB.Right - TO3.Width
                                                TO1.Width = 0
                                                TO2.Width = 0
                                                TO40.Width = 0
                                        End Select
                                        Exit Sub
                                    End If
                                End If
                            End If
                            Exit Sub
                        Else
                            ' Insert or D0 works the shot clock without changing colours through
                            ' Space. The timer interval is always reset to one second first.
                            If (e.KeyCode = Keys.Insert) Or (e.KeyCode = Keys.D0) Or (e.KeyCode = Keys.Insert) Then
                                AfstootTimer.Interval = 1000
                                Application.DoEvents()
                                If TimeoutEnded = False Then
                                    NoSwitch = True
                                    ' Without autostart, the key starts or stops the clock. On a
                                    ' start the colour follows the value and TimeoutExtended: blue
                                    ' for 40 or less when not extended, yellow on red otherwise.
                                    ' On a stop the display turns black.
                                    If Spelers.TimerAutoStart = False Then
                                        If AfstootTimer.Enabled = False Then
                                            If Val(Tijd.Text) <= 40 And TimeoutExtended = False Then
                                                Tijd.BackColor = Color.Blue
                                                Tijd.ForeColor = Color.White
                                            Else
                                                Tijd.BackColor = Color.Yellow
                                                Tijd.ForeColor = Color.Red
                                            End If
                                            AfstootTimer.Start()
                                        Else
                                            AfstootTimer.Stop()
                                            Tijd.BackColor = Color.Black
                                            Tijd.ForeColor = Color.White
                                        End If
                                    Else
                                        ' With autostart, the key stops a running clock and shows
                                        ' the TOB bar, or starts a stopped clock from the full
                                        ' TimeOutset value with BeginTijd1Sec and SpacebarPressed
                                        ' set. In both cases TimeOutTime and ExtraTimeout are
                                        ' reset.
                                        If AfstootTimer.Enabled Then
                                            ShottimeOff()
                                            TOB.Visible = True
                                            TimeOutTime = TimeOutset
                                            ExtraTimeout = 0
                                        Else
                                            TimeOutTime = TimeOutset
                                            ExtraTimeout = 0
                                            BeginTijd1Sec = True
                                            SpacebarPressed = True
                                            ShottimeStart()
                                        End If
                                    End If
                                Else
                                    ' Once the timeout has expired, this key only clears
                                    ' TimeoutEnded and switches the shot clock back on.
                                    TimeoutEnded = False
                                    ShottimeOn()
                                End If
                                Exit Sub
                            End If
                        End If
                    End If
                    ' After the match has ended, PageUp, Left or NumPad4 leads to closing the
                    ' match or starting the next set.
                    If Endcolor Then
                        If (e.KeyCode = Keys.PageUp) Or (e.KeyCode = Keys.Left) Or (e.KeyCode = Keys.NumPad4) Then
                            If (e.KeyCode = Keys.PageUp) Then
                                ' In a list-10 match where neither player has won more than half
                                ' of the sets (for example AantalSets 3 with GewA 1 and GewB 1,
                                ' since 1 < 1.5), a double press of PageUp resets the match for
                                ' the next set. Otherwise a double press clicks BeginKnop.
                                If Spelers.LijstNummer = 10 And Spelers.AantalSets > 1 And GewA < Spelers.AantalSets / 2 And GewB < Spelers.AantalSets / 2 Then
                                    If SingleKeyPress Then
                                        VraagAfsluiten.NoLeftKey = True
                                        ResetWedstrijd()
                                        Exit Sub
                                    Else
                                        ' The first PageUp only arms SingleKeyPress and starts
                                        ' DubbelClickTimer. A second press that finds
                                        ' SingleKeyPress still set performs the action.
                                        SingleKeyPress = True
                                        DubbelClickTimer.Start()
                                        Exit Sub
                                    End If
                                Else
                                    If SingleKeyPress Then
                                        BeginKnop.PerformClick()
                                        Exit Sub
                                    Else
                                        ' In the decided case the first press does not exit, so it
                                        ' also passes into the two-step confirmation below.
                                        SingleKeyPress = True
                                        DubbelClickTimer.Start()
                                    End If
                                End If
                            End If
                            ' NoReset is raised here, so the NoReset = False block further down is
                            ' skipped on later key-downs until NoReset is cleared again.
                            NoReset = True
                            If TussenTijd = False Then
                                ' Two-step confirmation. The first press raises WaitToReset and
                                ' Waiting and starts ActieTimer. Because Waiting was just set, the
                                ' same press never passes the next test. Only a later press, once
                                ' ActieTimer has stopped and Waiting is false again, reaches the
                                ' action.
                                If WaitToReset = False And Waiting = False Then
                                    WaitToReset = True
                                    Waiting = True
                                    ActieTimer.Start()
                                    Application.DoEvents()
                                End If
                                If ActieTimer.Enabled = False And Waiting = False Then
                                    TussenTijd = True
                                    ' Outside list 10 the scoreboard closes with Spelers.NoAction
                                    ' set. In list 10 an undecided multi-set match is reset for
                                    ' the next set, and a decided one is closed. Both list-10
                                    ' paths set VraagAfsluiten.NoLeftKey first.
                                    If Spelers.LijstNummer <> 10 Then
                                        Spelers.NoAction = True
                                        Application.DoEvents()
                                        CloseScore()
                                        Exit Sub
                                    Else
                                        If Spelers.AantalSets > 1 And GewA < Spelers.AantalSets / 2 And GewB < Spelers.AantalSets / 2 Then
                                            VraagAfsluiten.NoLeftKey = True
                                            ResetWedstrijd()
                                            Exit Sub
                                        Else
                                            VraagAfsluiten.NoLeftKey = True
                                            CloseScore()
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            Else
                                Exit Sub
                            End If
                        End If
                    End If
                    If NoReset = False Then
                        If Endcolor = True AndAlso ((e.KeyCode = Keys.B) Or (e.KeyCode = Keys.NumPad7) Or (e.KeyCode = Keys.Home)) Then
                            ' KeyIsDown guards against auto-repeat. While it is set, a held key
                            ' does not count as a second press.
                            If KeyIsDown = True Then Exit Sub
                            KeyIsDown = True
                            If AfdrukkenDialog.Visible Then Exit Sub
                            ' After the match has ended, a double press of B, NumPad7 or Home
                            ' opens the print dialog. Unlike the A key path, WaitToClick is set
                            ' and no ShowCursor loop is used; MouseHideTimer hides the cursor
                            ' afterwards.
                            If SingleKeyPress Then
                                KeepMouseOn = True
                                TopMost = False
                                Application.DoEvents()
                                AfdrukkenDialog.Printer.Visible = False
                                AfdrukkenDialog.LaatsteWedstrijd.Select()
                                AfdrukkenDialog.LaatsteWedstrijd.FlatAppearance.BorderSize = 5 * Spelers.Verhh
                                AfdrukkenDialog.FromScorebord = True
                                AfdrukkenDialog.WaitToClick = True
                                AfdrukkenDialog.ShowDialog()
                                AfdrukkenDialog.Dispose()
                                KeepMouseOn = False
                                MouseHideTimer.Start()
                                Exit Sub
                            Else
                                SingleKeyPress = True
                                DubbelClickTimer.Start()
                            End If
                        End If
                        ' Before anything has been scored in the turn (BRT and NPA both 0), and
                        ' without the prefix, PageUp, Subtract or OemMinus hands the turn to the
                        ' other player through the same two-step ActieTimer confirmation. The
                        ' timeout timer is switched back on first when it is enabled.
                        If Mkey = False AndAlso Endcolor = False AndAlso Val(BRT.Text) = 0 AndAlso Val(NPA.Text) = 0 Then
                            If (e.KeyCode = Keys.PageUp) Or (e.KeyCode = Keys.Subtract) Or (e.KeyCode = Keys.OemMinus) Then
                                If Spelers.MeetAfstoottijd Then
                                    ShottimeOn()
                                End If
                                ' The list-10 and other-list branches run the same steps, so both
                                ' lists switch players in the same way.
                                If Spelers.LijstNummer <> 10 Then
                                    If TussenTijd = False Then
                                        If WaitToReset = False And Waiting = False Then
                                            WaitToReset = True
                                            Waiting = True
                                            ActieTimer.Start()
                                            Application.DoEvents()
                                        End If
                                        If ActieTimer.Enabled = False And Waiting = False Then
                                            TussenTijd = True
                                            ' NoSwitch and the hidden NTMA and NTMB markers are
                                            ' set before SwitchPlayers runs, so the key-downs that
                                            ' follow are stopped at the main gate.
                                            NoSwitch = True
                                            NTMA.Visible = False
                                            NTMB.Visible = False
                                            SwitchPlayers()
                                            Exit Sub
                                        End If
                                    End If
                                Else
                                    If TussenTijd = False Then
                                        If WaitToReset = False And Waiting = False Then
                                            WaitToReset = True
                                            Waiting = True
                                            ActieTimer.Start()
                                            Application.DoEvents()
                                        End If
                                        If ActieTimer.Enabled = False And Waiting = False Then
                                            TussenTijd = True
                                            NoSwitch = True
                                            NTMA.Visible = False
                                            NTMB.Visible = False
                                            SwitchPlayers()
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                            ' PageUp in this state can also switch players by a double press,
                            ' guarded by KeyIsDown against auto-repeat.
                            If e.KeyCode = Keys.PageUp Then
                                If KeyIsDown = True Then Exit Sub
                                KeyIsDown = True
                                If SingleKeyPress Then
                                    SwitchPlayers()
                                    Exit Sub
                                Else
                                    SingleKeyPress = True
                                    DubbelClickTimer.Start()
                                End If
                            End If
                        End If
                        If Ckey = False OrElse e.KeyCode <> Keys.B Then
                            ' Alt+1, or the prefix with NumPad1 or End, toggles the timeout timer
                            ' and writes ON or OFF to Tijdmeting.dat. The modifier flags are
                            ' cleared first.
                            If AltKey And e.KeyCode = Keys.D1 Or (Mkey And e.KeyCode = Keys.NumPad1) Or (Mkey And e.KeyCode = Keys.End) Then
                                AltKey = False
                                Mkey = False
                                Ckey = False
                                Spelers.MeetAfstoottijd = Not Spelers.MeetAfstoottijd
                                ' The timeout timer does not work together with MultiInput.
                                ' Turning it on while MultiInput is active also switches
                                ' MultiInput off and explains this in Dialog2. The file write
                                ' happens before the timer is activated.
                                If Spelers.MultiInput Then
                                    Spelers.SetAttribNormal(Spelers.SettingMap & "Tijdmeting.dat")
                                    Application.DoEvents()
                                    If Spelers.MeetAfstoottijd Then
                                        ' Tijdmeting.dat is written with WriteLine, so it ends
                                        ' with a line break. ProgresBar.dat and Input.dat below
                                        ' are written with Write and have none.
                                        Using writer As New System.IO.StreamWriter(Spelers.SettingMap & "Tijdmeting.dat")
                                            writer.WriteLine("ON")
                                        End Using
                                        Application.DoEvents()
                                        TopMost = False
                                        KeepMouseOn = True
                                        Application.DoEvents()
                                        Spelers.MultiInput = False
                                        Dialog2.Autoclosing = True
                                        ActiveerTimeoutTime()
                                        Application.DoEvents()
                                        HideCursor()
                                        ShottimeOn()
                                        Dialog2.Label1.Text = "Timeout timer werkt enkel met de instelling Punt per punt noteren"
                                        Dialog2.Label2.Text = "Timeout timer is aan"
                                        Dialog2.ShowDialog()
                                        Dialog2.Dispose()
                                        KeepMouseOn = False
                                        HideCursor()
                                    Else
                                        Spelers.SetAttribNormal(Spelers.SettingMap & "Tijdmeting.dat")
                                        Application.DoEvents()
                                        Using writer As New System.IO.StreamWriter(Spelers.SettingMap & "Tijdmeting.dat")
                                            writer.WriteLine("OFF")
                                        End Using
                                        Application.DoEvents()
                                        ' Turning the timer off hides the shot-clock display
                                        ' before the confirmation dialog is shown.
                                        ShottimeHide()
                                        TopMost = False
                                        Application.DoEvents()
                                        KeepMouseOn = True
                                        Dialog1.AutoClose = True
                                        Dialog1.Label1.Text = "Timeout timer is uit"
                                        TopMost = False
                                        Dialog1.ShowDialog()
                                        Dialog1.Dispose()
                                        Application.DoEvents()
                                        HideCursor()
                                        KeepMouseOn = False
                                        HideCursor()
                                    End If
                                Else
                                    If Spelers.MeetAfstoottijd Then
                                        Spelers.SetAttribNormal(Spelers.SettingMap & "Tijdmeting.dat")
                                        Application.DoEvents()
                                        Using writer As New System.IO.StreamWriter(Spelers.SettingMap & "Tijdmeting.dat")
                                            writer.WriteLine("ON")
                                        End Using
                                        Application.DoEvents()
                                        TopMost = False
                                        KeepMouseOn = True
                                        ' In point-by-point mode, turning the timer on first
                                        ' activates the timeout time, then shows the confirmation,
                                        ' and only after the dialog calls ShottimeOn.
                                        ActiveerTimeoutTime()
                                        Application.DoEvents()
                                        Dialog1.AutoClose = True
                                        Dialog1.Label1.Text = "Timeout timer is aan"
                                        TopMost = False
                                        Dialog1.ShowDialog()
                                        Dialog1.Dispose()
                                        KeepMouseOn = False
                                        HideCursor()
                                        ShottimeOn()
                                        Application.DoEvents()
                                    Else
                                        Spelers.SetAttribNormal(Spelers.SettingMap & "Tijdmeting.dat")
                                        Application.DoEvents()
                                        Using writer As New System.IO.StreamWriter(Spelers.SettingMap & "Tijdmeting.dat")
                                            writer.WriteLine("OFF")
                                        End Using
                                        Application.DoEvents()
                                        TopMost = False
                                        Application.DoEvents()
                                        HideCursor()
                                        ShottimeHide()
                                        Dialog1.AutoClose = True
                                        Dialog1.Label1.Text = "Timeout timer is uit"
                                        TopMost = False
                                        Dialog1.ShowDialog()
                                        Dialog1.Dispose()
                                        HideCursor()
                                        KeepMouseOn = False
                                    End If
                                End If
                                Exit Sub
                            End If
                            ' Control+V toggles the progress bars of both players and writes the
                            ' choice to ProgresBar.dat. While Spelers.SetTSPBRT is set, the toggle
                            ' is refused and the Melding dialog is shown instead.
                            If Ckey And e.KeyCode = Keys.V Then
                                NoSwitch = True
                                If Spelers.SetTSPBRT Then
                                    TopMost = False
                                    Melding.ShowDialog()
                                    Exit Sub
                                Else
                                    ' After a toggle there is no Exit Sub, so the same key-down
                                    ' goes on through the tests below.
                                    Spelers.ProgresBar = Not Spelers.ProgresBar
                                    Application.DoEvents()
                                    If Spelers.ProgresBar = False Then
                                        ProgrA1.Visible = False
                                        ProgrA2.Visible = False
                                        ProgrAE.Visible = False
                                        ProgrB1.Visible = False
                                        ProgrB2.Visible = False
                                        ProgrBE.Visible = False
                                        Spelers.SetAttribNormal(Spelers.SettingMap & "ProgresBar.dat")
                                        Application.DoEvents()
                                        Using writer As New System.IO.StreamWriter(Spelers.SettingMap & "ProgresBar.dat")
                                            writer.Write("OFF")
                                        End Using
                                        Application.DoEvents()
                                    Else
                                        ProgrA1.Visible = True
                                        ProgrA2.Visible = True
                                        ProgrAE.Visible = True
                                        ProgrB1.Visible = True
                                        ProgrB2.Visible = True
                                        ProgrBE.Visible = True
                                        Spelers.SetAttribNormal(Spelers.SettingMap & "ProgresBar.dat")
                                        Application.DoEvents()
                                        Using writer As New System.IO.StreamWriter(Spelers.SettingMap & "ProgresBar.dat")
                                            writer.Write("ON")
                                        End Using
                                        Application.DoEvents()
                                    End If
                                End If
                            End If
                            ' Control+2, Control+F2, or the prefix with Multiply switches between
                            ' entering points one at a time and entering a typed number of points
                            ' (MultiInput). This is refused when Spelers.BlockNotatieOmschakelen
                            ' is set.
                            If (Ckey And (e.KeyCode = Keys.D2 Or e.KeyCode = Keys.F2)) Or (Mkey And e.KeyCode = Keys.Multiply) Then
                                Ckey = False
                                Mkey = False
                                If Spelers.BlockNotatieOmschakelen Then
                                    Popup.Tijd = 3000
                                    Popup.Width = 930
                                    Popup.Label1.Text = "Notatie omschakelen kan niet, setting staat op blokkeren"
                                    Popup.ShowDialog()
                                    Popup.Dispose()
                                    Exit Sub
                                End If
                                ' The switch is refused while a turn is in progress: NPA is
                                ' showing pending points, or NPB is showing pending points while
                                ' the shot clock runs.
                                If (NPA.Visible And Val(NPA.Text) > 0) Or (NPB.Visible And Val(NPB.Text) > 0 And AfstootTimer.Enabled) Then
                                    Spelers.MultiInput = False
                                    Dialog2.Autoclosing = True
                                    TopMost = False
                                    KeepMouseOn = True
                                    Dialog2.Label1.Text = "De wijze van punten noteren omschakelen kan niet tijdens een lopende beurt"
                                    Dialog2.Label2.Text = "Schakel om zodra de beurt ten einde is"
                                    Dialog2.ShowDialog()
                                    Dialog2.Dispose()
                                    KeepMouseOn = False
                                    While Spelers.MouseStatus > -1
                                        Spelers.MouseStatus = Spelers.ShowCursor(0)
                                    End While
                                    Exit Sub
                                End If
                                ' After the switch, any partly typed number and any pending points
                                ' are discarded, and the boxes and their shields are realigned,
                                ' because NPA and NPB may have changed width.
                                Spelers.MultiInput = Not Spelers.MultiInput
                                Inputstring = ""
                                If NPA.Visible Then NPA.Text = 0
                                If NPB.Visible Then NPB.Text = 0
                                NPB.Left = BPB.Location.X + BPB.Width / 2 - NPB.Width / 2
                                NPA.Left = BPA.Location.X + BPA.Width / 2 - NPA.Width / 2
                                Shield1.Left = NPA.Left
                                Shield1.Width = NPA.Width
                                Shield2.Left = NPA.Left
                                Shield2.Width = NPA.Width
                                Shield3.Left = NPB.Left
                                Shield3.Width = NPB.Width
                                Shield4.Left = NPB.Left
                                Shield4.Width = NPB.Width
                                NTMA.Left = NPA.Right
                                NTMB.Left = NPB.Right
                                ' Entering a number of points uses a shorter Blocktimer interval
                                ' (100 instead of 200), turns the timeout timer off and hides it,
                                ' and forces NumLock on so that the numeric keypad produces
                                ' digits.
                                If Spelers.MultiInput Then
                                    Dialog1.AutoClose = True
                                    TopMost = False
                                    Dialog1.Label1.Text = "Noteren per aantal punten"
                                    TopMost = False
                                    Dialog1.ShowDialog()
                                    Dialog1.Dispose()
                                    Blocktimer.Interval = 100
                                    Spelers.MeetAfstoottijd = False
                                    Application.DoEvents()
                                    ShottimeHide()
                                    Application.DoEvents()
                                    If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
                                        keybd_event(VK_NUMLOCK, 0, 0, &H0)
                                        keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, &H0)
                                    End If
                                Else
                                    ' Going back to point-by-point entry restores the timeout
                                    ' timer only if TimeOutTimerWasOn records that it was on, and
                                    ' forces NumLock off.
                                    If TimeOutTimerWasOn Then Spelers.MeetAfstoottijd = True
                                    ShottimeOn()
                                    TopMost = False
                                    Dialog1.AutoClose = True
                                    Dialog1.Label1.Text = "Noteren punt per punt"
                                    TopMost = False
                                    Dialog1.ShowDialog()
                                    Dialog1.Dispose()
                                    Blocktimer.Interval = 200
                                    If GetKeyState(VK_NUMLOCK) = 1 Or GetKeyState(VK_NUMLOCK) = -127 Then
                                        keybd_event(VK_NUMLOCK, 0, 0, &H0)
                                        keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, &H0)
                                    End If
                                End If
                                While Spelers.MouseStatus < 0
                                    Spelers.MouseStatus = Spelers.ShowCursor(-1)
                                End While
                                ' The new mode is stored in Input.dat as ON or OFF. The cursor is
                                ' then centred on the primary screen and hidden.
                                Spelers.SetAttribNormal(Spelers.SettingMap & "Input.dat")
                                Application.DoEvents()
                                Using writer As New System.IO.StreamWriter(Spelers.SettingMap & "Input.dat")
                                    If Spelers.MultiInput Then
                                        writer.Write("ON")
                                    Else
                                        writer.Write("OFF")
                                    End If
                                End Using
                                Application.DoEvents()
                                SetCursorPos(Screen.PrimaryScreen.Bounds.Width / 2, Screen.PrimaryScreen.Bounds.Height / 2)
                                While Spelers.MouseStatus > -1
                                    Spelers.MouseStatus = Spelers.ShowCursor(0)
                                End While
                                Exit Sub
                            End If
                            ' F9 and F10 send MsgNo to the form's own window with VolDn or VolUp
                            ' as the argument. Any exception from the call is ignored.
                            If e.KeyCode = Keys.F9 Then
                                Try
                                    SendMessageW(Handle, MsgNo, Handle, New IntPtr(VolDn))
                                Catch

                                End Try
                            Else
                                If e.KeyCode = Keys.F10 Then
                                    Try
                                        SendMessageW(Handle, MsgNo, Handle, New IntPtr(VolUp))
                                    Catch

                                    End Try
                                Else
                                    ' F1 or Control+1 opens the help dialog. The shot clock is
                                    ' stopped first and stays stopped after the dialog. Select and
                                    ' Activate return keyboard focus to the form.
                                    If e.KeyCode = Keys.F1 Or (Ckey And e.KeyCode = Keys.D1) Then
                                        While Spelers.MouseStatus < 0
                                            Spelers.MouseStatus = Spelers.ShowCursor(-1)
                                        End While
                                        AfstootTimer.Stop()
                                        TopMost = False
                                        KeepMouseOn = True
                                        Help.DoNot = True
                                        Help.ShowDialog()
                                        Help.Dispose()
                                        KeepMouseOn = False
                                        While Spelers.MouseStatus > -1
                                            Spelers.MouseStatus = Spelers.ShowCursor(0)
                                        End While
                                        Me.Select()
                                        Me.Activate()
                                        Exit Sub
                                    Else
                                        ' After the match has ended and without the prefix, a
                                        ' double press resets the match: PageDown when
                                        ' Spelers.WedstrijdReset is set, and PageUp or PageDown in
                                        ' list 10.
                                        If Not Mkey And Endcolor Then
                                            If (Spelers.WedstrijdReset And (e.KeyCode = Keys.PageDown)) Or (Spelers.LijstNummer = 10 And (e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown)) Then
                                                If SingleKeyPress Then
                                                    ResetWedstrijd()
                                                    Exit Sub
                                                Else
                                                    SingleKeyPress = True
                                                    DubbelClickTimer.Start()
                                                End If
                                            End If
                                            ' With WedstrijdReset set, PageDown, Subtract or
                                            ' OemMinus also reset the match through the two-step
                                            ' ActieTimer confirmation. This path always exits, so
                                            ' these keys never reach the tests below after the
                                            ' match has ended.
                                            If Spelers.WedstrijdReset And (e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus) Then
                                                e.SuppressKeyPress = True
                                                If TussenTijd Then
                                                    Exit Sub
                                                Else
                                                    If WaitToReset = False And Waiting = False Then
                                                        WaitToReset = True
                                                        Waiting = True
                                                        ActieTimer.Start()
                                                        Application.DoEvents()
                                                    End If
                                                    If ActieTimer.Enabled = False And Waiting = False Then
                                                        TussenTijd = True
                                                        Spelers.NoEnter = True
                                                        ResetWedstrijd()
                                                        Exit Sub
                                                    End If
                                                End If
                                                Exit Sub
                                            End If
                                            ' Control+R resets an ended match immediately, without
                                            ' confirmation.
                                            If Ckey And e.KeyCode = Keys.R Then
                                                ResetWedstrijd()
                                                Exit Sub
                                            End If
                                        End If
                                        ' Close keys: the prefix with NumPad6, F6, F12 or
                                        ' Control+6, or Shift, Escape, Divide or OemQuestion when
                                        ' nothing has been scored yet. They close the scoreboard,
                                        ' except in a list-10 match whose sets are still
                                        ' undecided; in that case the key does nothing.
                                        If (Mkey And e.KeyCode = Keys.NumPad6) Or (((e.KeyCode = Keys.ShiftKey) Or (e.KeyCode = Keys.Escape) Or (e.KeyCode = Keys.Divide) Or (e.KeyCode = Keys.OemQuestion)) And (Val(NPA.Text) = 0 And Val(BRT.Text) = 0)) Or (e.KeyCode = Keys.F6) Or (e.KeyCode = Keys.F12) Or (Ckey And e.KeyCode = Keys.D6) Then
                                            If Not (Spelers.LijstNummer = 10 And Spelers.AantalSets > 1 And GewA < Spelers.AantalSets / 2 And GewB < Spelers.AantalSets / 2) Then
                                                Mkey = False
                                                If e.KeyCode = Keys.NumPad6 Then Spelers.NoAction = False
                                                ' When nothing has been scored, the FileNotSaved
                                                ' marker in Spelers.TempMap is deleted before
                                                ' closing. File errors are ignored so that closing
                                                ' still goes ahead.
                                                If Val(NPA.Text) = 0 And Val(BRT.Text) = 0 Then
                                                    Try
                                                        If System.IO.File.Exists(Spelers.TempMap & "FileNotSaved") Then
                                                            System.IO.File.Delete(Spelers.TempMap & "FileNotSaved")
                                                        End If
                                                    Catch
                                                    End Try
                                                End If
                                                CloseScore()
                                                Exit Sub
                                            End If
                                        Else
                                            ' All remaining keys are dropped while
                                            ' Spelers.SaveNotAllowed is set. Otherwise the key is
                                            ' added to currentKeys before the tests below.
                                            If Spelers.SaveNotAllowed = True Then Exit Sub
                                            currentKeys.Add(e.KeyCode)
                                            If Not Endcolor Then
                                                ' During play, the prefix with Subtract or OemMinus,
                                                ' or Control+O, clears currentKeys and switches
                                                ' players at once. After the match has ended, the
                                                ' prefix with Subtract or OemMinus resets the match
                                                ' instead.
                                                If (Mkey = True And (e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus)) Or (e.KeyCode = Keys.Back And e.KeyCode = Keys.OemMinus) Then
                                                    Mkey = False
                                                    e.SuppressKeyPress = True
                                                    currentKeys.Clear()
                                                    NoSwitch = True
                                                    SwitchPlayers()
                                                    Exit Sub
                                                End If
                                                If (Ckey = True And e.KeyCode = Keys.O) Then
                                                    currentKeys.Clear()
                                                    NoSwitch = True
                                                    SwitchPlayers()
                                                    Exit Sub
                                                End If
                                            Else
                                                If (Mkey = True And (e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus)) Then
                                                    NoSwitch = True
                                                    Mkey = False
                                                    ResetWedstrijd()
                                                    Exit Sub
                                                End If
                                            End If
                                            ' After the match has ended with at least one turn
                                            ' played, Divide, OemQuestion, Shift or Escape keeps
                                            ' the match file, resets the data without switching
                                            ' players, marks the close as not normal, and creates
                                            ' an empty WedstrijdNotEnded marker in Spelers.TempMap
                                            ' if none exists.
                                            If ((e.KeyCode = Keys.Divide) Or (e.KeyCode = Keys.OemQuestion) Or (e.KeyCode = Keys.ShiftKey) Or (e.KeyCode = Keys.Escape)) And Val(BRT.Text) > 0 And Endcolor Then
                                                KeepFile = True
                                                NoPlayerSwitch = True
                                                Resetdata()
                                                NormalClosed = False
                                                If System.IO.File.Exists(Spelers.TempMap & "WedstrijdNotEnded") = False Then
                                                    Using writer As New StreamWriter(Spelers.TempMap & "WedstrijdNotEnded")
                                                    End Using
                                                    Application.DoEvents()
                                                    Exit Sub
                                                End If
                                            Else
                                                ' AllButtonsBlock lets one key through and
                                                ' suppresses the others. The key that passes raises
                                                ' the flag and starts Blocktimer, and any further
                                                ' key-down is suppressed while the flag is still
                                                ' set.
                                                If AllButtonsBlock Then
                                                    e.SuppressKeyPress = True
                                                    Exit Sub
                                                End If
                                                AllButtonsBlock = True
                                                ' When MaxBack is above 0, the block is lifted right
                                                ' away. In that case Control+C or the prefix with
                                                ' Divide runs a correction: it clears NoCor and the
                                                ' correction block of the player who is not at the
                                                ' table, and calls dokey with KEY 111.
                                                If MaxBack > 0 Then
                                                    AllButtonsBlock = False
                                                    If (Ckey And e.KeyCode = Keys.C) Or (Mkey And e.KeyCode = Keys.Divide) Then
                                                        NoCor = False
                                                        If NPA.Visible Then CorrectionBlockB = False
                                                        If NPB.Visible Then CorrectionBlockA = False
                                                        KEY = 111
                                                        dokey()
                                                    End If
                                                End If
                                                Blocktimer.Start()
                                                ' TimerOff is raised for Divide or when KEY holds
                                                ' 111. KEY is a field, so it may still hold the
                                                ' value from an earlier press.
                                                If e.KeyCode = Keys.Divide Or KEY = 111 Then TimerOff = True
                                                ' MultiInput entry: while the match is in progress,
                                                ' Backspace and key codes 96 to 105 (NumPad0 to
                                                ' NumPad9 in the Keys enumeration) build a typed
                                                ' number of points for the player at the table.
                                                If Spelers.MultiInput AndAlso Not Endcolor AndAlso ((e.KeyCode = Keys.Back) Or (e.KeyCode < 106 AndAlso e.KeyCode > 95)) Then
                                                    ' Unless SetTSPBRT is set, digits stop once the
                                                    ' pending number has as many digits as the target.
                                                    ' Example: with TSPA "25" and NPA "12", a third
                                                    ' digit is ignored. Backspace is always allowed.
                                                    If Spelers.SetTSPBRT = False And e.KeyCode <> Keys.Back Then
                                                        If NPA.Visible Then
                                                            If TSPA.Text.Length = NPA.Text.Length AndAlso Val(NPA.Text) > 0 Then Exit Sub
                                                        End If
                                                        If NPB.Visible Then
                                                            If TSPB.Text.Length = NPB.Text.Length AndAlso Val(NPB.Text) > 0 Then Exit Sub
                                                        End If
                                                    End If
                                                    If NPA.Visible Then Inputstring = NPA.Text
                                                    If NPB.Visible Then Inputstring = NPB.Text
                                                    ' NoInPut lets one digit through at a time. It is
                                                    ' raised here, so the next digit key exits at this
                                                    ' check until NoInPut is false again.
                                                    If NoInPut Then Exit Sub
                                                    NoInPut = True
                                                    Select Case e.KeyCode
                                                        Case Keys.Back
                                                            If Inputstring <> "" Then
                                                                Inputstring = Inputstring.Remove(Inputstring.Length - 1)
                                                            End If
                                                            NTMA.Visible = False
                                                            NTMB.Visible = False
                                                        Case Keys.NumPad0
                                                            Inputstring &= "0"
                                                        Case Keys.NumPad1
                                                            Inputstring &= "1"
                                                        Case Keys.NumPad2
                                                            Inputstring &= "2"
                                                        Case Keys.NumPad3
                                                            Inputstring &= "3"
                                                        Case Keys.NumPad4
                                                            Inputstring &= "4"
                                                        Case Keys.NumPad5
                                                            Inputstring &= "5"
                                                        Case Keys.NumPad6
                                                            Inputstring &= "6"
                                                        Case Keys.NumPad7
                                                            Inputstring &= "7"
                                                        Case Keys.NumPad8
                                                            Inputstring &= "8"
                                                        Case Keys.NumPad9
                                                            Inputstring &= "9"
                                                    End Select
                                                    ' Leading zeros are removed, so a first 0 leaves
                                                    ' Inputstring empty and the box shows 0.
                                                    Inputstring = Inputstring.TrimStart("0"c)
                                                    If NPA.Visible Then
                                                        If Spelers.SetTSPBRT = False Then
                                                            ' Without SetTSPBRT, the typed number is capped at
                                                            ' the points still needed. Example: BPA 18, TSPA 25
                                                            ' and a typed 9 give 27, which is above 25, so
                                                            ' Inputstring becomes 7.
                                                            If Val(BPA.Text) + Val(Inputstring) > Val(TSPA.Text) Then
                                                                Inputstring = Val(TSPA.Text) - Val(BPA.Text)
                                                            End If
                                                        End If
                                                        If Inputstring = "" Then
                                                            NPA.Text = 0
                                                        Else
                                                            NPA.Text = Val(Inputstring)
                                                        End If
                                                        ' Below the target the boxes keep the normal
                                                        ' colours: the active box white and the other
                                                        ' yellow. In list 10 with Kleurwissel, the colours
                                                        ' are swapped in sets where GespeeldeSets is even.
                                                        ' Reaching the target turns the box blue unless
                                                        ' SetTSPBRT is set, and hides the shot clock if it
                                                        ' is in use.
                                                        If Val(NPA.Text) + Val(BPA.Text) < Val(TSPA.Text) Then
                                                            If Spelers.LijstNummer <> 10 Then
                                                                NPA.BackColor = Color.White
                                                                NPB.BackColor = Color.Yellow
                                                            Else
                                                                If Spelers.Kleurwissel AndAlso GespeeldeSets Mod 2 = 0 Then
                                                                    NPA.BackColor = Color.Yellow
                                                                    NPB.BackColor = Color.White
                                                                Else
                                                                    NPA.BackColor = Color.White
                                                                    NPB.BackColor = Color.Yellow
                                                                End If
                                                            End If
                                                            NPA.ForeColor = Color.Red
                                                            NPB.ForeColor = Color.Red
                                                        Else
                                                            If Spelers.SetTSPBRT Then
                                                                If Spelers.LijstNummer <> 10 Then
                                                                    NPA.BackColor = Color.White
                                                                    NPB.BackColor = Color.Yellow
                                                                Else
                                                                    If Spelers.Kleurwissel AndAlso GespeeldeSets Mod 2 = 0 Then
                                                                        NPA.BackColor = Color.Yellow
                                                                        NPB.BackColor = Color.White
                                                                    Else
                                                                        NPA.BackColor = Color.White
                                                                        NPB.BackColor = Color.Yellow
                                                                    End If
                                                                End If
                                                                NPA.ForeColor = Color.Red
                                                                NPB.ForeColor = Color.Red
                                                            Else
                                                                NPA.BackColor = Color.Blue
                                                                NPA.ForeColor = Color.White
                                                                If Spelers.MeetAfstoottijd Then ShottimeHide()
                                                            End If
                                                        End If
                                                    End If
                                                    ' Player B follows the same cap and colour rules as
                                                    ' player A, except that no Kleurwissel swap applies
                                                    ' to its box.
                                                    If NPB.Visible Then
                                                        If Spelers.SetTSPBRT = False Then
                                                            If Val(BPB.Text) + Val(Inputstring) > Val(TSPB.Text) Then
                                                                Inputstring = Val(TSPB.Text) - Val(BPB.Text)
                                                            End If
                                                        End If
                                                        If Inputstring = "" Then
                                                            NPB.Text = 0
                                                        Else
                                                            NPB.Text = Val(Inputstring)
                                                        End If
                                                        If Val(NPB.Text) + Val(BPB.Text) < Val(TSPB.Text) Then
                                                            NPB.BackColor = Color.Yellow
                                                            NPB.ForeColor = Color.Red
                                                        Else
                                                            If Spelers.SetTSPBRT Then
                                                                NPB.BackColor = Color.Yellow
                                                                NPB.ForeColor = Color.Red
                                                            Else
                                                                NPB.BackColor = Color.Blue
                                                                NPB.ForeColor = Color.White
                                                                If Spelers.MeetAfstoottijd Then ShottimeHide()
                                                            End If
                                                        End If
                                                    End If
                                                    ' The sub-bars are recalculated, and because the
                                                    ' width of NPA or NPB may have changed with the
                                                    ' number of digits, the boxes, shields and NTMA/NTMB
                                                    ' markers are recentred.
                                                    BerekenSubBars()
                                                    NPA.Left = BPA.Location.X + BPA.Width / 2 - NPA.Width / 2
                                                    NPB.Left = BPB.Location.X + BPB.Width / 2 - NPB.Width / 2
                                                    Shield1.Left = NPA.Left
                                                    Shield1.Width = NPA.Width
                                                    Shield2.Left = NPA.Left
                                                    Shield2.Width = NPA.Width
                                                    Shield3.Left = NPB.Left
                                                    Shield3.Width = NPB.Width
                                                    Shield4.Left = NPB.Left
                                                    Shield4.Width = NPB.Width
                                                    NTMA.Left = NPA.Right
                                                    NTMB.Left = NPB.Right
                                                    Application.DoEvents()
                                                    Exit Sub
                                                End If
                                                Select Case e.KeyCode
                                                    ' These keys are swallowed here so that they never
                                                    ' reach dokey as scoring input.
                                                    Case Keys.CapsLock, Keys.Space, Keys.Insert, Keys.Delete, Keys.LWin, Keys.RWin, Keys.Apps, Keys.NumPad0, Keys.Decimal
                                                        e.SuppressKeyPress = True
                                                        Exit Sub
                                                    ' C, Divide, Shift, and OemQuestion or Escape when
                                                    ' neither target is "0", send KEY 111 to dokey and
                                                    ' lower EnterControle by one, never below 0.
                                                    Case Keys.C, Keys.Divide
                                                        KEY = 111
                                                        If EnterControle > 0 Then EnterControle -= 1
                                                        e.SuppressKeyPress = True
                                                        dokey()
                                                        Exit Sub
                                                    Case Keys.OemQuestion
                                                        If TSPA.Text = "0" Or TSPB.Text = "0" Then Exit Sub
                                                        KEY = 111
                                                        If EnterControle > 0 Then EnterControle -= 1
                                                        e.SuppressKeyPress = True
                                                        dokey()
                                                        Exit Sub
                                                    Case Keys.ShiftKey
                                                        KEY = 111
                                                        If EnterControle > 0 Then EnterControle -= 1
                                                        e.SuppressKeyPress = True
                                                        dokey()
                                                        Exit Sub
                                                    Case Keys.Escape
                                                        If TSPA.Text = "0" Or TSPB.Text = "0" Then Exit Sub
                                                        KEY = 111
                                                        If EnterControle > 0 Then EnterControle -= 1
                                                        e.SuppressKeyPress = True
                                                        dokey()
                                                        Exit Sub
                                                    ' B restarts BeurtenTimer and sends KEY 13 to dokey
                                                    ' at most twice in a row. EnterControle goes from 0
                                                    ' to 1 and from 1 to 2, and at 2 further B presses
                                                    ' exit. An end-of-match key-down resets the count,
                                                    ' and the keys above lower it.
                                                    Case Keys.B
                                                        BeurtenTimer.Stop()
                                                        BeurtenTimer.Start()
                                                        If EnterControle > 1 Then Exit Sub
                                                        EnterControle += 1
                                                        KEY = 13
                                                        dokey()
                                                        Exit Sub
                                                End Select
                                                ' Backspace, Home, NumPad7 and Delete are neither
                                                ' suppressed nor sent on. Every other key is
                                                ' suppressed, and its code, when below 256, is
                                                ' passed to dokey as KEY.
                                                If (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Home) Or (e.KeyCode = Keys.NumPad7) Or (e.KeyCode = Keys.Delete) Then
                                                Else
                                                    e.SuppressKeyPress = True
                                                    If e.KeyCode < 256 Then
                                                        KEY = e.KeyCode
                                                        dokey()
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
End Class
