' Runs the scoreboard form's right-click menu, saves the running match to the last-match file, and
' draws the score progress bars, the panel colours and the shot clock. ActiveerTimeoutTime must
' run first: it sets the pixel step TimeOutBlockSize and the bar start positions in TimeOutPos.
' The shot-clock routines reuse those values to reset or extend the four countdown bars, and
' AfstootTimer_Tick shrinks the bars one second at a time. The shot-clock code shares TimeOutTime,
' ExtraTimeout and WTellerEnd. Handlers that open dialogs first make the cursor visible and set
' KeepMouseOn, then restore both afterwards.
Option Explicit On
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.IO
Imports System.Media
Imports System.Management
Imports System.Windows
Imports System.Drawing
Imports System.IO.Compression
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal


Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Right-click either starts a new match, when the game is at rest (Endcolor), or asks whether
    ''' to swap the players; the cursor is forced visible while a dialog is shown.
    ''' </summary>
    Private Sub ClickHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = MouseButtons.Right Then
            ' Als spel beëindigd is dan begin nieuwe wedstrijd
            If Endcolor Then ' spel rustend
                KeepMatchMouseVisible = True
                ' Spelers.ShowCursor is called with -1 repeatedly until the returned MouseStatus
                ' is no longer negative, so the cursor is visible however many times it was hidden
                ' before.
                While Spelers.MouseStatus < 0
                    Spelers.MouseStatus = Spelers.ShowCursor(-1)
                End While
                ' Moves the pointer to a fixed spot scaled by sVerhh and sVerhv, so the same
                ' relative position is used at any screen size.
                SetCursorPos(1150 * sVerhh, 500 * sVerhv)
                Me.TopMost = False
                KeepMouseOn = True
                ResetWedstrijd()
                KeepMouseOn = False
                ' After the reset, the pointer is parked centred over BeginKnop, one button height
                ' above AfdrukKnop.
                SetCursorPos(BeginKnop.Left + BeginKnop.Width / 2, AfdrukKnop.Top - BeginKnop.Height)
                Mousetimer.Stop()
                VraagAfsluiten.Dispose()

            Else
                ' Anders spelers omwisselen
                If (NoPlayerSwitch And Val(BRT.Text) > 0) OrElse (Spelers.LijstNummer = 10 And GespeeldeSets > 1) Then Exit Sub
                SetCursorPos(1150 * sVerhh, 500 * sVerhv)
                Me.TopMost = False
                KeepMouseOn = True
                While Spelers.MouseStatus < 0
                    Spelers.MouseStatus = Spelers.ShowCursor(-1)
                End While
                KeepMouseOn = True

                VraagAfsluiten.Label1.Text = "Spelers omwisselen?"
                VraagAfsluiten.ShowDialog()

                If VraagAfsluiten.DialogResult = Windows.Forms.DialogResult.OK Then
                    SwitchPlayers()
                End If
                VraagAfsluiten.Dispose()
                KeepMouseOn = False
                ' Calls ShowCursor(0) until MouseStatus drops to -1 or below, hiding the cursor
                ' again once the dialog has closed.
                While Spelers.MouseStatus > -1
                    Spelers.MouseStatus = Spelers.ShowCursor(0)
                End While
            End If

        End If
        ' Cleared whichever button was pressed, so the flag only holds while one of the branches
        ' above is running.
        KeepMatchMouseVisible = False
    End Sub

    Sub DeleteLastData()
        ' Resets the file's attributes through SetAttribNormal before the StreamWriter opens it
        ' for overwriting.
        Spelers.SetAttribNormal(Spelers.LastMatchData)
        Application.DoEvents()
        ' Schrijven naar betreffende file
        Using LastMatchStart As New StreamWriter(Spelers.LastMatchData)  ' Zend een eventuele uitzondering door naar de volgende code
            LastMatchStart.WriteLine(Spelers.SpelsoortNaam)
            If Spelers.OngelijkeBeurten Then
                If Spelers.SetTSPBRT Then
                    ' Settings line: "MaxBeurten" or "SetTSP" according to SetTSPBRT, then the
                    ' turn maximum, "OB" or "GB" according to OngelijkeBeurten, then GewA, GewB
                    ' and GespeeldeSets.
                    LastMatchStart.WriteLine("MaxBeurten;" + CStr(Spelers.BeurtenMaximum) + ";" + "OB;" + CStr(GewA) + ";" + CStr(GewB) + ";" + CStr(GespeeldeSets))
                Else
                    LastMatchStart.WriteLine("SetTSP;" + CStr(Spelers.BeurtenMaximum) + ";" + "OB;" + CStr(GewA) + ";" + CStr(GewB) + ";" + CStr(GespeeldeSets))
                End If
            Else
                If Spelers.SetTSPBRT Then
                    LastMatchStart.WriteLine("MaxBeurten;" + CStr(Spelers.BeurtenMaximum) + ";" + "GB;" + CStr(GewA) + ";" + CStr(GewB) + ";" + CStr(GespeeldeSets))
                Else
                    LastMatchStart.WriteLine("SetTSP;" + CStr(Spelers.BeurtenMaximum) + ";" + "GB;" + CStr(GewA) + ";" + CStr(GewB) + ";" + CStr(GespeeldeSets))
                End If
            End If
            LastMatchStart.WriteLine(DatumFile)
            LastMatchStart.WriteLine(SPA.Text)
            LastMatchStart.WriteLine(TSPA.Text)
            LastMatchStart.WriteLine(SPB.Text)
            ' Write without a line break: each later value is preceded by vbCrLf, so the file has
            ' no trailing empty line.
            LastMatchStart.Write(TSPB.Text)
            ' With DelLeft, B's points of the last turn are left out. For BRT = 3 this writes A1,
            ' B1, A2, B2, A3. Without DelLeft, only full turns 1 to BRT-1 are written (A1, B1, A2,
            ' B2). If BRT is 0 or not a number, Val gives 0 and no turns are written.
            If DelLeft Then
                For index As Double = 1 To Val(BRT.Text)
                    LastMatchStart.Write(vbCrLf + PuntenSA(index).ToString)
                    If index < Val(BRT.Text) Then LastMatchStart.Write(vbCrLf + PuntenSB(index).ToString) ' minder bij set maximum na verlaten set 
                Next
            Else
                For index As Double = 1 To Val(BRT.Text) - 1
                    LastMatchStart.Write(vbCrLf + PuntenSA(index).ToString)
                    LastMatchStart.Write(vbCrLf + PuntenSB(index).ToString)
                Next
            End If
            ' AfterEnding appends A's points of the current turn, so without DelLeft the file can
            ' also end on A3.
            If AfterEnding Then LastMatchStart.Write(vbCrLf + PuntenSA(Val(BRT.Text)).ToString)
            LastMatchStart.AutoFlush = True
        End Using
        Application.DoEvents()
        ' Both flags are cleared after writing, so each one affects only a single rewrite.
        AfterEnding = False
        DelLeft = False
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Sizes each player's progress bar in proportion to points reached over the target. For
    ''' example, with BarWidth 600, 20 + 5 points and a target of 50, ProgrA1 is 300 wide, and
    ''' ProgrA2 fills the rest up to ProgrAE.
    ''' </summary>
    Friend Sub BerekenSubBars()
        ' A target of 0 or an empty target makes the division Infinity or NaN, and CInt then
        ' throws. The empty Catch swallows this, and every bar and colour after the failing line
        ' keeps its previous value.
        Try
            ProgrA1.Width = CInt(BarWidth * (Val(BPA.Text) + Val(NPA.Text)) / Val(TSPA.Text))
            ProgrA2.Left = ProgrA1.Right
            ProgrA2.Width = ProgrAE.Left - ProgrA1.Right
            ProgrB1.Width = CInt(BarWidth * (Val(BPB.Text) + Val(NPB.Text)) / Val(TSPB.Text))
            ProgrB2.Left = ProgrB1.Right
            ProgrB2.Width = ProgrBE.Left - ProgrB1.Right
            ' Lime only when points exactly equal the target; any other total shows yellow.
            If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) Then
                ProgrA1.BackColor = Color.Lime
            Else
                ProgrA1.BackColor = Color.Yellow
            End If
            If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) Then
                ProgrB1.BackColor = Color.Lime
            Else
                ProgrB1.BackColor = Color.Yellow
            End If
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Restores the match colour Bcolor on every score panel. Update repaints each label
    ''' immediately instead of waiting for the message loop.
    ''' </summary>
    Sub AdjustBackColors()

        ' This only ever shows the set-point controls, for list 10 with more than one set;
        ' AdjustBackColorsBlack is where they are hidden.
        If Spelers.LijstNummer = 10 And Spelers.AantalSets > 1 Then

            SetP.Visible = True
            SetPuntenA.Visible = True
            SetpuntenB.Visible = True
            VolgendeSetKnop.Visible = True
        End If
        SetP.BackColor = Bcolor
        SetPuntenA.BackColor = Bcolor
        SetpuntenB.BackColor = Bcolor
        Shield1.BackColor = Bcolor
        Shield2.BackColor = Bcolor
        Shield3.BackColor = Bcolor
        Shield4.BackColor = Bcolor
        Hoek.BackColor = Bcolor
        GemA.BackColor = Bcolor
        GemB.BackColor = Bcolor
        BPA.BackColor = Bcolor
        BPB.BackColor = Bcolor
        BRT.BackColor = Bcolor
        TSPA.BackColor = Bcolor
        TSPB.BackColor = Bcolor
        SPA.BackColor = Bcolor
        SPB.BackColor = Bcolor
        TSPLA.BackColor = Bcolor
        TSPLB.BackColor = Bcolor
        HSA.BackColor = Bcolor
        HSB.BackColor = Bcolor
        HSLA.BackColor = Bcolor
        HSLB.BackColor = Bcolor
        PNTLA.BackColor = Bcolor
        PNTLB.BackColor = Bcolor
        BRTL.BackColor = Bcolor
        GemLA.BackColor = Bcolor
        GemLB.BackColor = Bcolor
        GemA.Update()
        GemB.Update()
        BPA.Update()
        BPB.Update()
        BRT.Update()
        TSPA.Update()
        TSPB.Update()
        SPA.Update()
        SPB.Update()
        TSPLA.Update()
        TSPLB.Update()
        HSA.Update()
        HSB.Update()
        HSLA.Update()
        HSLB.Update()
        PNTLA.Update()
        PNTLB.Update()
        BRTL.Update()
        GemLA.Update()
        GemLB.Update()
        Me.BackColor = Bcolor
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Turns every score panel black and hides the set-point controls. In its place, SetStand shows
    ''' either the set score or the match information.
    ''' </summary>
    Sub AdjustBackColorsBlack()
        ' Set punten benodigd voor balkjes  
        SetP.Visible = False
        SetPuntenA.Visible = False
        SetpuntenB.Visible = False
        VolgendeSetKnop.Visible = False

        If Spelers.LijstNummer = 10 And Spelers.AantalSets > 1 Then
            SetStand.Visible = True
            SetNr.Text = "Set " + CStr(GespeeldeSets)
            SetNr.Visible = True
            ' The order of the two set counts follows NaamSB, so B's sets come first when it is
            ' set.
            If Spelers.NaamSB Then
                SetStand.Text = CStr(GewB) + " - " + CStr(GewA)
            Else
                SetStand.Text = CStr(GewA) + " - " + CStr(GewB)

            End If
        Else
            SetNr.Visible = False
            If Spelers.WedstrijdInfo Then
                ' One-time enlargement, guarded by SetStandHeight, applied when Label1 is wider
                ' than SetStand minus a scaled 30 px margin. Example: a height of 80 becomes 100,
                ' and Top moves up 25 (a quarter of the new height).
                If Not SetStandHeight Then
                    SetStandHeight = True
                    If Label1.Width > SetStand.Width - 30 * Spelers.Verhh Then
                        SetStand.Height *= 1.25
                        SetStand.Top -= SetStand.Height / 4
                    End If
                End If
                SetStand.Font = New Font(SetStand.Font.Name, 16 * Spelers.Verhh)
                ' Inserts a line break after the Onderdeel part of the current list's text, so the
                ' information wraps onto two lines.
                SetStand.Text = Spelers.CurrentList.Text.Replace(Spelers.Onderdeel, Spelers.Onderdeel + vbCrLf)
                SetStand.Visible = True
            End If
        End If

        Shield1.BackColor = Color.Black
        Shield2.BackColor = Color.Black
        Shield3.BackColor = Color.Black
        Shield4.BackColor = Color.Black
        Hoek.BackColor = Color.Black
        GemA.BackColor = Color.Black
        GemB.BackColor = Color.Black
        BPA.BackColor = Color.Black
        BPB.BackColor = Color.Black
        BRT.BackColor = Color.Black
        TSPA.BackColor = Color.Black
        TSPB.BackColor = Color.Black
        SPA.BackColor = Color.Black
        SPB.BackColor = Color.Black
        TSPLA.BackColor = Color.Black
        TSPLB.BackColor = Color.Black
        HSA.BackColor = Color.Black
        HSB.BackColor = Color.Black
        HSLA.BackColor = Color.Black
        HSLB.BackColor = Color.Black
        PNTLA.BackColor = Color.Black
        PNTLB.BackColor = Color.Black
        BRTL.BackColor = Color.Black
        GemLA.BackColor = Color.Black
        GemLB.BackColor = Color.Black
        GemA.Update()
        GemB.Update()
        BPA.Update()
        BPB.Update()
        BRT.Update()
        TSPA.Update()
        TSPB.Update()
        SPA.Update()
        SPB.Update()
        TSPLA.Update()
        TSPLB.Update()
        HSA.Update()
        HSB.Update()
        HSLA.Update()
        HSLB.Update()
        PNTLA.Update()
        PNTLB.Update()
        BRTL.Update()
        GemLA.Update()
        GemLB.Update()
        Me.BackColor = Color.Black
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the shot clock once per tick while WTellerEnd is false. Any extension in ExtraTimeout
    ''' is used up before the normal countdown. Below 40 seconds, four 10-second bars shrink from
    ''' the left.
    ''' </summary>
    Private Sub AfstootTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AfstootTimer.Tick
        If Not WTellerEnd Then

            ' The first tick can come after the 1, 5 or 8 second delay set by ShottimeStart; every
            ' later tick is one second.
            AfstootTimer.Interval = 1000
            Tijd.Text = (ExtraTimeout + TimeOutTime).ToString
            If ExtraTimeout > 0 Then
                ExtraTimeout -= 1
                ' Ends the extension seamlessly. With TimeOutset 40 and 25 seconds left when 40
                ' extra were granted, the display counts down from 65. When ExtraTimeout reaches
                ' 15, 40 - 15 = 25 holds, so TimeOutTime jumps to a full 40 and the extension is
                ' dropped.
                If TimeOutset - ExtraTimeout = TimeOutTime Then
                    TimeOutTime = TimeOutset
                    ExtraTimeout = 0
                End If
                Tijd.Left = BRT.Left + BRT.Width / 2 - Tijd.Width / 2
            Else
                If TimeOutTime > -1 Then TimeOutTime -= 1
                Tijd.Text = TimeOutTime.ToString
                Tijd.Left = BRT.Left + BRT.Width / 2 - Tijd.Width / 2

                ' The display turns red from 10 seconds on.
                If TimeOutTime < 10 + 1 Then
                    Tijd.BackColor = Color.Red
                    Tijd.ForeColor = Color.White
                End If
                ' Segments: TO40 covers 30–39 s, TO1 20–29 s, TO2 10–19 s and TO3 1–9 s. Narrowing
                ' the width while moving Left by one step keeps the right edge fixed. For example,
                ' at 35 s with a 12-pixel step, TO40 is 60 wide.
                If TimeOutTime > 10 * 3 - 1 Then
                    TO40.Width = (TimeOutTime - 10 * 3) * TimeOutBlockSize
                    TO40.Left += TimeOutBlockSize
                ElseIf TimeOutTime > 10 * 2 - 1 Then
                    TO1.Width = (TimeOutTime - 10 * 2) * TimeOutBlockSize
                    TO1.Left += TimeOutBlockSize
                ElseIf TimeOutTime > 10 - 1 Then
                    TO2.Width = (TimeOutTime - 10) * TimeOutBlockSize
                    TO2.Left += TimeOutBlockSize
                    If Spelers.Bel10secTimeout And TimeOutTime = 10 Then My.Computer.Audio.Play(My.Resources.Ting, AudioPlayMode.Background)
                ElseIf TimeOutTime > 0 Then
                    TO3.Width = (TimeOutTime) * TimeOutBlockSize
                    TO3.Left += TimeOutBlockSize
                Else
                    TO3.Width = 0
                    TimeOutTime = TimeOutset
                    ExtraTimeout = 0
                    TimeOutTime = TimeOutset
                    WTellerEnd = True
                    AfstootTimer.Stop()
                    TimeoutEnded = True
                    If Spelers.MeetAfstoottijd And Spelers.BeepOn Then
                        My.Computer.Audio.Play(My.Resources.beep, Microsoft.VisualBasic.AudioPlayMode.Background)
                    End If
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets the shot clock to TimeOutset. It starts the countdown only with auto-start and TOB
    ''' hidden; blue marks a clock that is about to run.
    ''' </summary>
    Public Sub ShottimeStart()
        If Spelers.TimerAutoStart And Not TOB.Visible Then
            Tijd.BackColor = Color.Blue
            Tijd.ForeColor = Color.White
        Else
            Tijd.BackColor = Color.Black
            Tijd.ForeColor = Color.White
        End If
        Tijd.Text = TimeOutset.ToString
        TimeOutTime = TimeOutset
        ExtraTimeout = 0
        ExtraTime = False
        If Spelers.MeetAfstoottijd Then
            WTellerEnd = False
            AfstootTimer.Stop()
            ' Delay before the first tick: 1 s after the spacebar, 5 s with BeginTijd1Sec,
            ' otherwise 8 s. Both flags are cleared next, so each applies to one start only.
            If SpacebarPressed Then
                AfstootTimer.Interval = 1000
            ElseIf BeginTijd1Sec Then
                AfstootTimer.Interval = 5000
            Else
                AfstootTimer.Interval = 8000
            End If
            SpacebarPressed = False
            BeginTijd1Sec = False
            TO40.Left = TimeOutPos(4)
            TO1.Left = TimeOutPos(1)
            TO2.Left = TimeOutPos(2)
            TO3.Left = TimeOutPos(3)
            TO40.Width = 10 * TimeOutBlockSize
            TO1.Width = 10 * TimeOutBlockSize
            TO2.Width = 10 * TimeOutBlockSize
            TO3.Width = 10 * TimeOutBlockSize
            TO40.Visible = True
            Tijd.Visible = True
            Boord.Visible = True
            Binnenboord.Visible = True
            TO1.Visible = True
            TO2.Visible = True
            TO3.Visible = True
            TimeOutTime = TimeOutset
            Tijd.Text = TimeOutset.ToString
            ' TOB must still be tested before it is hidden on the next line; otherwise this check
            ' would always pass.
            If Spelers.TimerAutoStart And Not TOB.Visible Then AfstootTimer.Start()
            TOB.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Same reset and bar refill as ShottimeStart, but the timer stays stopped and its interval is
    ''' left unchanged.
    ''' </summary>
    Sub ShottimeOn()
        Tijd.BackColor = Color.Black
        Tijd.ForeColor = Color.White
        Tijd.Text = TimeOutset.ToString
        TimeOutTime = TimeOutset
        ExtraTimeout = 0
        ExtraTime = False
        If Spelers.MeetAfstoottijd Then
            WTellerEnd = False
            AfstootTimer.Stop()
            TO40.Left = TimeOutPos(4)
            TO1.Left = TimeOutPos(1)
            TO2.Left = TimeOutPos(2)
            TO3.Left = TimeOutPos(3)
            TO40.Width = 10 * TimeOutBlockSize
            TO1.Width = 10 * TimeOutBlockSize
            TO2.Width = 10 * TimeOutBlockSize
            TO3.Width = 10 * TimeOutBlockSize
            TO40.Visible = True
            Tijd.Visible = True
            Boord.Visible = True
            Binnenboord.Visible = True
            TO1.Visible = True
            TO2.Visible = True
            TO3.Visible = True
            TOB.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Stops and resets the clock but leaves it visible. WTellerEnd = True also makes any tick
    ''' already queued do nothing.
    ''' </summary>
    Sub ShottimeOff()
        Tijd.BackColor = Color.Black
        Tijd.ForeColor = Color.White
        If Spelers.MeetAfstoottijd Then
            WTellerEnd = True
            AfstootTimer.Stop()
            ExtraTime = False
            ExtraTimeout = 0
            TimeOutTime = TimeOutset
            Tijd.Text = TimeOutset.ToString
            Tijd.Left = BRT.Left + BRT.Width / 2 - Tijd.Width / 2
            TO40.Left = TimeOutPos(4)
            TO1.Left = TimeOutPos(1)
            TO2.Left = TimeOutPos(2)
            TO3.Left = TimeOutPos(3)
            TO40.Width = 10 * TimeOutBlockSize
            TO1.Width = 10 * TimeOutBlockSize
            TO2.Width = 10 * TimeOutBlockSize
            TO3.Width = 10 * TimeOutBlockSize
        End If
    End Sub
    ''' <summary>
    ''' Hides every shot-clock control and stops the timer; WTellerEnd is cleared so a later start
    ''' can count again.
    ''' </summary>
    Sub ShottimeHide()
        Tijd.BackColor = Color.Black
        Tijd.ForeColor = Color.White
        WTellerEnd = False
        AfstootTimer.Stop()
        Tijd.Visible = False
        TO40.Visible = False
        Boord.Visible = False
        Binnenboord.Visible = False
        TO1.Visible = False
        TO2.Visible = False
        TO3.Visible = False
        TOB.Visible = False

    End Sub

    ''' <summary>
    ''' One-shot timer: parks the pointer over the start button and hides it. It then records the
    ''' pointer position, which is now the parked spot.
    ''' </summary>
    Private Sub MouseHideTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseHideTimer.Tick
        MouseHideTimer.Stop()

        SetCursorPos(BeginKnop.Left + BeginKnop.Width / 2, AfdrukKnop.Top - BeginKnop.Height)
        While Spelers.MouseStatus > -1
            Spelers.MouseStatus = Spelers.ShowCursor(0)
        End While
        MouseX = Control.MousePosition.X
        MouseY = Control.MousePosition.Y
    End Sub

    Private Sub AfdrukKnop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AfdrukKnop.Click
        ' Ignored while the dialog is already open or while the cursor is hidden.
        If AfdrukkenDialog.Visible OrElse Spelers.MouseStatus < 0 Then
            Exit Sub
        End If
        Me.TopMost = False
        KeepMouseOn = True

        ' The shot clock is stopped and reset before the print dialog opens.
        ShottimeOff()
        AfdrukkenDialog.Printer.Visible = False
        AfdrukkenDialog.LaatsteWedstrijd.Select()
        AfdrukkenDialog.LaatsteWedstrijd.FlatAppearance.BorderSize = 5 * Spelers.Verhh
        AfdrukkenDialog.FromScorebord = True
        AfdrukkenDialog.ShowDialog()
        AfdrukkenDialog.Dispose()
        KeepMouseOn = False
    End Sub

    ''' <summary>
    ''' One-shot: clears SingleKeyPress when the timer expires.
    ''' </summary>
    Private Sub DubbelClickTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DubbelClickTimer.Tick
        DubbelClickTimer.Stop()
        SingleKeyPress = False
    End Sub

    ''' <summary>
    ''' Grants 40 extra seconds on top of the time left and shows the sum in yellow on red. It
    ''' refills the bars and restarts the countdown at 1-second ticks; AfstootTimer_Tick uses up the
    ''' extra time first.
    ''' </summary>
    Sub GetExtrTimeOutTime()
        ExtraTimeout = 40
        Tijd.Text = (ExtraTimeout + TimeOutTime).ToString
        Tijd.Left = BRT.Left + BRT.Width / 2 - Tijd.Width / 2
        Tijd.BackColor = Color.Yellow
        Tijd.ForeColor = Color.Red
        WTellerEnd = False
        AfstootTimer.Stop()

        TOB.Visible = False
        TO40.Left = TimeOutPos(4)
        TO1.Left = TimeOutPos(1)
        TO2.Left = TimeOutPos(2)
        TO3.Left = TimeOutPos(3)
        TO40.Width = 10 * TimeOutBlockSize
        TO1.Width = 10 * TimeOutBlockSize
        TO2.Width = 10 * TimeOutBlockSize
        TO3.Width = 10 * TimeOutBlockSize
        TO40.Visible = True
        Boord.Visible = True
        Binnenboord.Visible = True
        TO1.Visible = True
        TO2.Visible = True
        TO3.Visible = True
        AfstootTimer.Interval = 1000
        AfstootTimer.Start()
    End Sub
    ''' <summary>
    ''' Lays out the shot clock between NPA and NPB. TimeOutBlockSize ends as pixels per second, and
    ''' TimeOutPos(1..4) holds the left edges used to reset the bars.
    ''' </summary>
    Public Sub ActiveerTimeoutTime()
        ' Rounded down to a multiple of 40 so that the later divisions by 4 and by 10 are exact.
        ' Example: a gap of 800 at Verhh 1 gives 490, then 480. That gives 120 pixels per bar and
        ' finally 12 pixels per second.
        TimeOutBlockSize = (NPB.Left - NPA.Left) - 310 * Spelers.Verhh
        TimeOutBlockSize -= TimeOutBlockSize Mod 40
        TOB.Width = TimeOutBlockSize
        ' TOB is first centred under BRTL, then moved left until its gap to NPA is no larger than
        ' its gap to NPB.
        TOB.Left = 4 + BRTL.Left + BRTL.Width / 2 - TimeOutBlockSize / 2
        While TOB.Left - NPA.Right > NPB.Left - TOB.Right
            TOB.Left -= 1
        End While
        ' From here on the value is the width of one 10-second bar. TOB.Width above keeps the full
        ' width of all four bars.
        TimeOutBlockSize /= 4
        Tijd.Text = (40).ToString
        Tijd.Left = BRT.Left + BRT.Width / 2 - Tijd.Width / 2
        Tijd.Visible = Spelers.MeetAfstoottijd

        With TO40
            .Width = TimeOutBlockSize
            .Left = TOB.Left
            TimeOutPos(4) = TO40.Left
        End With

        With TO1
            .Width = TimeOutBlockSize
            .Left = TOB.Left
            TO1.Left = TO40.Right
            TimeOutPos(1) = TO1.Left
        End With

        With TOB
            .Height = TO40.Height
            .Top = TO1.Top
        End With

        With Boord
            .Width = TOB.Width
            .Left = TOB.Left
        End With

        ' Inset 7 px on each side of Boord so a frame shows around the bars.
        With Binnenboord
            .Width = TOB.Width - 14
            .Left = TOB.Left + 7
            .Top = Boord.Top + 7
            .BackColor = Color.Black

        End With
        ' Each later SendToBack goes further back, so Tijd ends at the bottom, with Boord above it
        ' and Binnenboord above Boord.
        Binnenboord.SendToBack()
        Boord.SendToBack()
        Tijd.SendToBack()
        With TO2
            .Left = TO1.Right
            .Width = TimeOutBlockSize
            TimeOutPos(2) = TO2.Left
        End With
        With TO3
            .Left = TO2.Right
            .Width = TimeOutBlockSize
            .BackColor = Color.FromArgb(255, 255, 0, 0)
            TimeOutPos(3) = TO3.Left
        End With
        ' Now pixels per second, the step AfstootTimer_Tick uses to shrink the bars.
        TimeOutBlockSize /= 10

        If Spelers.MeetAfstoottijd Then
            TO40.Visible = True
            TO1.Visible = True
            TO2.Visible = True
            TO3.Visible = True
            Tijd.Visible = True
            Boord.Visible = True
            Binnenboord.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' One-shot: resets EnterControle to 0 when the timer expires.
    ''' </summary>
    Private Sub BeurtenTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeurtenTimer.Tick
        BeurtenTimer.Stop()
        EnterControle = 0
    End Sub

End Class
