' Drives a two-player scoreboard form whose on-screen labels hold the match state as text, parsed
' with Val wherever a number is needed. SwitchPlayers swaps the two players' names and targets,
' decides whether either has reached the target and the game has ended, trims the per-turn arrays
' PuntenSA/PuntenSB to the turn where a target was reached, recomputes the highest turn scores,
' rewrites the LastMatchData file and lays out the input and hint labels. GoBack reverses B's last
' entry, or rewrites the file in the OngelijkAUit case, and refills the PBS side labels from
' PuntenSB. ResetZijpunten blanks those side labels.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports NAudio.Wave
Imports System.Drawing.Printing
Imports System.Drawing.Text


Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Blanks all ten side-score labels; PBS2 is also given PTS1's size and font and placed at
    ''' PBS1's column and PTS2's row, so it lines up with the grid.
    ''' </summary>
    Friend Sub ResetZijpunten()
        PTS1.Text = ""
        PTS2.Text = ""
        PTS3.Text = ""
        PTS4.Text = ""
        PTS5.Text = ""
        PBS1.Text = ""
        With PBS2
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PBS1.Left
            .Top = PTS2.Top
            .Font = PTS1.Font
            .Text = ""

        End With
        PBS3.Text = ""
        PBS4.Text = ""
        PBS5.Text = ""
    End Sub

    Sub SwitchPlayers()
        ' Two guards end the call early: NoPlayerSwitch once at least one turn (BRT) is recorded,
        ' or either player's total BP already equal to that player's target TSP.
        If NoPlayerSwitch And Val(BRT.Text) > 0 Then
            Exit Sub
        End If

        If Val(BPA.Text) = Val(TSPA.Text) Or Val(BPB.Text) = Val(TSPB.Text) Then
            Exit Sub
        End If

        ' Repeats the hide call until the value returned into MouseStatus drops below zero, so the
        ' cursor stays hidden however many times it was shown before; SetNomouseOff is then
        ' started.
        Do While Spelers.MouseStatus > -1
            ' The corrected way to hide the cursor 8/7/2013
            Spelers.MouseStatus = Spelers.ShowCursor(0) ' Hide the Cursor
        Loop
        SetNomouseOff.Start()
        Dim buf As String
        ' Names and targets trade places, so every later comparison of BPA or BPB uses the swapped
        ' TSPA and TSPB.
        buf = TSPA.Text
        TSPA.Text = TSPB.Text
        TSPB.Text = buf
        buf = SPA.Text
        SPA.Text = SPB.Text
        SPB.Text = buf
        Switch = Not Switch
        If Switch = True Then
            SPA.Left = SPBL - Midden
            SPB.Left = SPAL + Midden
        Else
            SPA.Left = SPAL
            SPB.Left = SPBL
        End If

        ' Centres each name in its half of the width Midden; for example, with Midden 800 and a
        ' name 200 wide, SPA.Left is 300 and SPB.Left is 1100.
        SPA.Left = (Midden - SPA.Width) / 2
        SPB.Left = (Midden - SPB.Width) / 2 + Midden

        ' Input colours: A white and B yellow, except in list 10 with Kleurwissel on, where an
        ' even GespeeldeSets count gives A yellow and B white.
        If Spelers.LijstNummer <> 10 Then
            NPA.BackColor = Color.White
            NPB.BackColor = Color.Yellow
        ElseIf Spelers.Kleurwissel = True And ((GespeeldeSets Mod 2) = 0) Then
            NPA.BackColor = Color.Yellow
            NPB.BackColor = Color.White
        Else
            NPA.BackColor = Color.White
            NPB.BackColor = Color.Yellow
        End If

        NPA.ForeColor = Color.Red
        NPB.ForeColor = Color.Red

        ' End-of-game flags are cleared here and set again below only if a target has been
        ' reached.
        SpelerAUit = False
        SpelerBUit = False
        Endcolor = False
        Application.DoEvents()
        AfterEnding = False
        DelLeft = False

        Application.DoEvents()


        ' A has reached or passed the target: BPA is clamped to TSPA and NPA cut back so the two
        ' never add up past it. With LastinputB the game is over: the print and begin buttons
        ' appear and the set number is hidden; otherwise A's input is hidden.
        If Val(BPA.Text) >= Val(TSPA.Text) Then
            BPA.Text = TSPA.Text
            If Val(TSPA.Text) < Val(NPA.Text) + Val(BPA.Text) Then
                NPA.Text = Val(TSPA.Text) - Val(BPA.Text)
            End If

            SpelerAUit = True

            If LastinputB Then
                ShottimeHide()
                Endcolor = True
                AfdrukKnop.Visible = True
                BeginKnop.Visible = True
                BeginKnop.BringToFront()
                SetNr.Visible = False
            Else
                NPA.Visible = False
                AfdrukKnop.Visible = False
                BeginKnop.Visible = False
            End If
        Else
            ' A's pending NPA would reach the target, so NPA is cut to the points still missing;
            ' for example, TSPA 30, BPA 26 and NPA 7 gives NPA 4. Without SetTSPBRT the input
            ' turns blue on white to flag the finishing turn.
            If Val(TSPA.Text) <= Val(NPA.Text) + Val(BPA.Text) Then
                NPA.Text = Val(TSPA.Text) - Val(BPA.Text)
                If Spelers.SetTSPBRT = False Then
                    NPA.BackColor = Color.Blue
                    NPA.ForeColor = Color.White
                    If Spelers.MeetAfstoottijd Then
                        ShottimeHide()
                    End If
                Else
                    If Spelers.LijstNummer <> 10 Then
                        NPA.BackColor = Color.White
                        NPB.BackColor = Color.Yellow
                    ElseIf Spelers.Kleurwissel = True And ((GespeeldeSets Mod 2) = 0) Then
                        NPA.BackColor = Color.Yellow
                        NPB.BackColor = Color.White
                    Else
                        NPA.BackColor = Color.White
                        NPB.BackColor = Color.Yellow
                    End If

                    NPA.ForeColor = Color.Red
                    NPB.ForeColor = Color.Red
                End If

            End If

            If NPA.Visible Then
                NPB.Visible = False
            End If
        End If

        Application.DoEvents()

        ' The same clamping for B. Here the game ends when A's input is still showing or
        ' LastinputB is set, and that path also sets SpelerBUit.
        If Val(BPB.Text) >= Val(TSPB.Text) Then
            BPB.Text = TSPB.Text
            If Val(TSPB.Text) <= Val(NPB.Text) + Val(BPB.Text) Then
                NPB.Text = Val(TSPB.Text) - Val(BPB.Text)
            End If

            If Val(NPB.Text) + Val(BPB.Text) = Val(TSPB.Text) Then
                If Spelers.SetTSPBRT = False Then
                    NPB.BackColor = Color.Blue
                    NPB.ForeColor = Color.White
                    If Spelers.MeetAfstoottijd Then
                        ShottimeHide()
                    End If
                Else
                    If Spelers.Kleurwissel = True And ((GespeeldeSets Mod 2) = 0) Then
                        NPA.BackColor = Color.Yellow
                        NPB.BackColor = Color.White
                    Else
                        NPA.BackColor = Color.White
                        NPB.BackColor = Color.Yellow
                    End If

                    NPA.ForeColor = Color.Red
                    NPB.ForeColor = Color.Red
                End If
                Application.DoEvents()
            End If
            If NPA.Visible = True Or LastinputB Then
                ShottimeHide()
                NPA.Visible = False
                SpelerBUit = True
                Endcolor = True
                AfdrukKnop.Visible = True
                BeginKnop.Visible = True
                BeginKnop.BringToFront()
                SetNr.Visible = False
                Application.DoEvents()
            End If
        Else
            ' B has not reached the target but the pending NPB would: NPB is cut to the remaining
            ' points and highlighted, or left yellow and red when SetTSPBRT is set.
            If Val(TSPB.Text) <= Val(NPB.Text) + Val(BPB.Text) Then
                NPB.Text = Val(TSPB.Text) - Val(BPB.Text)
                If Spelers.SetTSPBRT = False Then
                    NPB.BackColor = Color.Blue
                    NPB.ForeColor = Color.White
                    If Spelers.MeetAfstoottijd Then
                        ShottimeHide()
                    End If
                Else
                    NPB.BackColor = Color.Yellow
                    NPB.ForeColor = Color.Red
                End If
                Application.DoEvents()
            End If

            If Val(TSPB.Text) <= Val(NPB.Text) + Val(BPB.Text) Then
                SpelerBUit = False
                If NPA.Visible = True And LastinputB Then
                    NPB.Visible = False
                End If
            ElseIf NPA.Visible Then
                NPB.Visible = False
            End If
            Application.DoEvents()
        End If

        Dim HSPA As Integer = 0
        Dim HSPB As Integer = 0
        Dim ReachedTSP As Boolean = False
        Dim HVentrade As Integer = 0
        Dim HViOld As Integer = 0
        Dim ScoreA As Integer = 0
        Dim ScoreB As Integer = 0
        Dim BRTCor As Integer

        ' Walks the recorded turns, keeping running totals for A and B. The first turn where
        ' either total reaches its target sets ReachedTSP and BRTCor; that turn's score is cut to
        ' exactly what was missing, and every later turn is zeroed. For example, with TSPA 10 and
        ' A scores 3, 4, 5, the totals are 3, 7 and 12, so turn 3 becomes 10 - 7 = 3 and BRTCor is
        ' 3.
        For cnt = 1 To Val(BRT.Text)
            If Not ReachedTSP Then
                BRTCor = cnt
                HVentrade = HVentrade + PuntenSA(cnt)
                HViOld = HViOld + PuntenSB(cnt)
                If HVentrade >= Val(TSPA.Text) Or HViOld >= Val(TSPB.Text) Then
                    ReachedTSP = True
                End If

                If Not ReachedTSP Then
                    ' A turn counts toward the highest score only before the reaching turn, and
                    ' only if it beats the current best and, added to it, stays within the target.
                    ' In the example above, HSPA becomes 3 and then 4, and the trimmed turn 3 is
                    ' never compared.
                    If HSPA < PuntenSA(cnt) And HSPA + PuntenSA(cnt) <= Val(TSPA.Text) Then
                        HSPA = PuntenSA(cnt)
                    End If

                    If HSPB < PuntenSB(cnt) And HSPB + PuntenSB(cnt) <= Val(TSPB.Text) Then
                        HSPB = PuntenSB(cnt)
                    End If
                Else
                    If HVentrade >= Val(TSPA.Text) Then
                        PuntenSA(cnt) = Val(TSPA.Text) - ScoreA
                    End If

                    If HViOld >= Val(TSPB.Text) Then
                        PuntenSB(cnt) = Val(TSPB.Text) - ScoreB
                    End If
                End If
            Else
                PuntenSA(cnt) = 0
                PuntenSB(cnt) = 0
            End If

            ' ScoreA and ScoreB keep the total before the next turn, which the trim above
            ' subtracts from the target.
            ScoreA = HVentrade
            ScoreB = HViOld
        Next

        ' In list 10, NaamSB is flipped on every switch that gets past the guards.
        If Spelers.LijstNummer = 10 Then
            Spelers.NaamSB = Not Spelers.NaamSB
        End If

        ' Overwrites LastMatchData after making its attributes normal. The file holds the game
        ' type, a semicolon-separated header (mode, BeurtenMaximum, OB or GB, GewA, GewB,
        ' GespeeldeSets), the date, each name followed by its target, then A and B scores
        ' alternating per turn up to BRTCor.
        If Val(BRT.Text) > 0 Then
            Spelers.SetAttribNormal(Spelers.LastMatchData)
            Application.DoEvents()
            Using sw As New StreamWriter(Spelers.LastMatchData)
                sw.WriteLine(Spelers.SpelsoortNaam)
                If Spelers.OngelijkeBeurten = True Then
                    If Spelers.SetTSPBRT = True Then
                        sw.WriteLine("MaxBeurten" & ";" & Spelers.BeurtenMaximum & ";" & "OB" & ";" & GewA & ";" & GewB & ";" & GespeeldeSets)
                    Else
                        sw.WriteLine("SetTSP" & ";" & Spelers.BeurtenMaximum & ";" & "OB" & ";" & GewA & ";" & GewB & ";" & GespeeldeSets)
                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        sw.WriteLine("MaxBeurten" & ";" & Spelers.BeurtenMaximum & ";" & "GB" & ";" & GewA & ";" & GewB & ";" & GespeeldeSets)
                    Else
                        sw.WriteLine("SetTSP" & ";" & Spelers.BeurtenMaximum & ";" & "GB" & ";" & GewA & ";" & GewB & ";" & GespeeldeSets)
                    End If
                End If
                sw.WriteLine(DatumFile)
                sw.WriteLine(SPA.Text)
                sw.WriteLine(TSPA.Text)
                sw.WriteLine(SPB.Text)
                ' Write rather than WriteLine here, because each turn value is preceded by a
                ' newline, so the file ends without a trailing newline.
                sw.Write(TSPB.Text)
                For cnt2 = 1 To Val(BRTCor)
                    sw.Write(vbNewLine & PuntenSA(cnt2).ToString)
                    sw.Write(vbNewLine & PuntenSB(cnt2).ToString)
                Next

                ' While B's input is visible, one more line with A's score for the last counted
                ' turn is added.
                If NPB.Visible = True Then
                    sw.Write(vbNewLine & PuntenSA(Val(BRTCor)).ToString)
                End If
                sw.AutoFlush = True
            End Using
            Application.DoEvents()
        End If
        Application.DoEvents()

        ' The turn count is cut back to the reaching turn. BRTCor stays 0 when no turns were
        ' recorded, since the loop never runs.
        BRT.Text = BRTCor
        HSA.Text = HSPA
        HSB.Text = HSPB

        ' After the game ends, both inputs are hidden with the end colours. Otherwise exactly one
        ' input stays visible: B if it already was, else A, else B is shown.
        If Endcolor Then
            AdjustBackColors()
            Application.DoEvents()
            NPA.Visible = False
            NPB.Visible = False
        Else
            AdjustBackColorsBlack()
            Application.DoEvents()

            If NPB.Visible = True Then
                NPA.Visible = False
            ElseIf NPA.Visible = True Then
                NPB.Visible = False
            Else
                NPB.Visible = True
            End If
        End If

        ' Each input is centred under its total, the shields follow its position and width, and
        ' the hint label sits just to its right.
        NPB.Left = BPB.Location.X + (BPB.Width / 2) - (NPB.Width / 2)
        NPA.Left = BPA.Location.X + (BPA.Width / 2) - (NPA.Width / 2)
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

        If Endcolor = False Then
            ' The hint text is what would remain after the pending input. Its visibility tests the
            ' target minus NP when BP is 0, and otherwise the target minus BP alone. For example,
            ' TSPA 20, BPA 15 and NPA 2 show 3, and with Ring5 the hint is visible because 20 - 15
            ' = 5 < 6.
            NTMA.Text = Val(TSPA.Text) - Val(NPA.Text) - Val(BPA.Text)
            NTMB.Text = Val(TSPB.Text) - Val(NPB.Text) - Val(BPB.Text)

            ' With Ring5 the hint shows when fewer than 6 points remain, otherwise when fewer
            ' than 4 remain.
            If Spelers.Ring5 Then
                If NPA.Visible Then
                    If Val(BPA.Text) = 0 Then
                        If Val(TSPA.Text) - Val(NPA.Text) < 6 Then
                            NTMA.Visible = True
                        Else
                            NTMA.Visible = False
                        End If
                    ElseIf Val(TSPA.Text) - Val(BPA.Text) < 6 Then
                        NTMA.Visible = True
                    Else
                        NTMA.Visible = False
                    End If
                End If

                If NPB.Visible Then
                    If Val(BPB.Text) = 0 Then
                        If Val(TSPB.Text) - Val(NPB.Text) < 6 Then
                            NTMB.Visible = True
                        Else
                            NTMB.Visible = False
                        End If
                    ElseIf Val(TSPB.Text) - Val(BPB.Text) < 6 Then
                        NTMB.Visible = True
                    Else
                        NTMB.Visible = False
                    End If
                End If

            Else
                If NPA.Visible Then
                    If Val(BPA.Text) = 0 Then
                        If Val(TSPA.Text) - Val(NPA.Text) < 4 Then
                            NTMA.Visible = True
                        Else
                            NTMA.Visible = False
                        End If
                    ElseIf Val(TSPA.Text) - Val(BPA.Text) < 4 Then
                        NTMA.Visible = True
                    Else
                        NTMA.Visible = False
                    End If
                End If

                If NPB.Visible Then
                    If Val(BPB.Text) = 0 Then
                        If Val(TSPB.Text) - Val(NPB.Text) < 4 Then
                            NTMB.Visible = True
                        Else
                            NTMB.Visible = False
                        End If
                    ElseIf Val(TSPB.Text) - Val(BPB.Text) < 4 Then
                        NTMB.Visible = True
                    Else
                        NTMB.Visible = False
                    End If
                End If
            End If
        Else
            NTMA.Visible = False
            NTMB.Visible = False
        End If

        If Spelers.MeetAfstoottijd Then
            ShottimeOff()
        End If

        ' Parks the cursor horizontally at the centre of the begin button, one button height above
        ' the print button.
        SetCursorPos(BeginKnop.Left + (BeginKnop.Width / 2), AfdrukKnop.Top - BeginKnop.Height)
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Clears the end-of-game state, hides the end buttons and turns B's input red on yellow before
    ''' one of the two undo paths runs.
    ''' </summary>
    Public Sub GoBack()
        AdjustBackColorsBlack()
        Endcolor = False
        AfdrukKnop.Visible = False
        BeginKnop.Visible = False
        SpelerBUit = False
        NPB.BackColor = Color.Red
        NPB.ForeColor = Color.Yellow
        SpelerBUit = False

        Dim HSP As Integer
        ' With OngelijkAUit, A's input is restored from the entry after the last turn, B's from
        ' the last turn, and BPA is rebuilt as the target minus that input. The file is then
        ' rewritten with the same header and with every value on its own line, the last one
        ' without a newline.
        If Spelers.OngelijkAUit Then
            NPA.BackColor = Color.Red
            NPA.ForeColor = Color.Yellow
            NPA.Visible = True
            NPA.Text = PuntenSA(Val(BRT.Text) + 1)
            NPB.Text = PuntenSB(Val(BRT.Text))
            BPA.Text = Val(TSPA.Text) - Val(NPA.Text)
            SpelerBUit = False
            SpelerAUit = False
            Spelers.SetAttribNormal(Spelers.LastMatchData)
            Application.DoEvents()
            Using sw As New StreamWriter(Spelers.LastMatchData)
                sw.WriteLine(Spelers.SpelsoortNaam)
                If Spelers.OngelijkeBeurten = True Then
                    If Spelers.SetTSPBRT = True Then
                        sw.WriteLine("MaxBeurten" & ";" & Spelers.BeurtenMaximum & ";" & "OB" & ";" & GewA & ";" & GewB & ";" & GespeeldeSets)
                    Else
                        sw.WriteLine("SetTSP" & ";" & Spelers.BeurtenMaximum & ";" & "OB" & ";" & GewA & ";" & GewB & ";" & GespeeldeSets)
                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        sw.WriteLine("MaxBeurten" & ";" & Spelers.BeurtenMaximum & ";" & "GB" & ";" & GewA & ";" & GewB & ";" & GespeeldeSets)
                    Else
                        sw.WriteLine("SetTSP" & ";" & Spelers.BeurtenMaximum & ";" & "GB" & ";" & GewA & ";" & GewB & ";" & GespeeldeSets)
                    End If
                End If
                sw.WriteLine(DatumFile)
                sw.WriteLine(SPA.Text)
                sw.WriteLine(TSPA.Text)
                sw.WriteLine(SPB.Text)
                sw.WriteLine(TSPB.Text)
                For cnt2 = 1 To Val(BRT.Text) - 1
                    sw.WriteLine(PuntenSA(cnt2))
                    sw.WriteLine(PuntenSB(cnt2))
                Next
                sw.WriteLine(PuntenSA(Val(BRT.Text)))
                sw.Write(PuntenSB(Val(BRT.Text)))
                sw.AutoFlush = True
            End Using
        Else
            ' Otherwise B's last turn score goes back into the input and is subtracted from BPB;
            ' for example, BPB 25 with a last turn of 4 gives BPB 21 and NPB 4. BeurtenCor decides
            ' whether A's input or B's input is shown.
            NPB.Text = PuntenSB(Val(BRT.Text))
            BPB.Text = Val(BPB.Text) - Val(NPB.Text)
            If BeurtenCor Then
                NPA.Visible = True
            Else
                NPB.BackColor = Color.Red
                NPB.ForeColor = Color.Yellow
                NPB.Visible = True
            End If
        End If

        HSP = 0
        ' The highest B score is taken over indexes 0 to BRT - 1, so the turn just moved back into
        ' the input is left out.
        For cnt = 0 To Val(BRT.Text) - 1
            If PuntenSB(cnt) >= HSP Then
                HSP = PuntenSB(cnt)
            End If
        Next
        HSB.Text = HSP

        ' BeurtenCor and KEY are cleared so the next entry starts from a normal state.
        BeurtenCor = False
        KEY = 0

        NPA.Left = BPA.Location.X + (BPA.Width / 2) - (NPA.Width / 2)
        NPB.Left = BPB.Location.X + (BPB.Width / 2) - (NPB.Width / 2)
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
        ' B's hint appears only when 1 to 3 points would remain after the pending input; A's hint
        ' is always hidden here.
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
            NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
            NTMB.Visible = True
        Else
            NTMB.Visible = False
        End If
        NTMA.Visible = False

        ' Fills PBS1 to PBS5 with B's latest turn scores, newest first, each only if that many
        ' turns exist. For example, with BRT 3, PBS1 to PBS3 get turns 3, 2 and 1, and PBS4 and
        ' PBS5 keep their text.
        If Val(BRT.Text) > 0 Then
            PBS1.Text = PuntenSB(Val(BRT.Text))
        End If

        If Val(BRT.Text) > 1 Then
            PBS2.Text = PuntenSB(Val(BRT.Text - 1))
        End If

        If Val(BRT.Text) > 2 Then
            PBS3.Text = PuntenSB(Val(BRT.Text - 2))
        End If

        If Val(BRT.Text) > 3 Then
            PBS4.Text = PuntenSB(Val(BRT.Text - 3))
        End If

        If Val(BRT.Text) > 4 Then
            PBS5.Text = PuntenSB(Val(BRT.Text - 4))
        End If

        ' All ten side labels are made visible whether or not they were just filled.
        PTS1.Visible = True
        PTS2.Visible = True
        PTS3.Visible = True
        PTS4.Visible = True
        PTS5.Visible = True
        PBS1.Visible = True
        PBS2.Visible = True
        PBS3.Visible = True
        PBS4.Visible = True
        PBS5.Visible = True
        Do While Spelers.MouseStatus > -1
            ' The corrected way to hide the cursor
            Spelers.MouseStatus = Spelers.ShowCursor(0) ' Hide the Cursor
        Loop
        Application.DoEvents()
    End Sub

End Class
