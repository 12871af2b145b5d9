' Lays out a borderless, maximized two-player scoreboard when the form loads. Sizes come from
' designer values times sVerhh and sVerhv, and each player's column is centred on a quarter of the
' screen width. Each group of controls is placed from the controls placed before it: names,
' labels, big point boxes, innings, high series, averages, then the shields, series columns,
' buttons, progress bars and shot-clock blocks. InPutFromList decides whether the counters start
' from zero or keep their current values. The end shows set or match info and pulls the form in
' front.
Imports System.Resources

Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per form instance on Load; most steps read positions set a few steps earlier, so
    ''' moving a block changes everything placed after it.
    ''' </summary>
    Private Sub Scorebord_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Processes pending window messages before the long layout starts.
        System.Windows.Forms.Application.DoEvents()

        NormalClosed = False

        ' Only direct children of the form get ClickHandler; controls nested inside a container
        ' are not in Me.Controls and get no handler.
        For Each ctrl As Control In Me.Controls
            AddHandler ctrl.MouseClick, AddressOf ClickHandler
        Next

        ' Borderless plus maximized makes the form cover the whole screen.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.WindowState = Windows.Forms.FormWindowState.Maximized
        ' Mono has no window manager here to maximize the form: it gets the screen's size before it is laid out.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Bounds = Screen.PrimaryScreen.Bounds

        If Not InPutFromF8 Then
            AdjustBackColorsBlack()
        End If
        Me.Cursor = Spelers.cur

        ' Midden splits the screen into two halves, one per player: with sResH 1920 it is 960.
        Midden = sResH / 2

        If Spelers.MultiInput Then
            ' Blocktimer ticks every 100 ms when Spelers.MultiInput is set, otherwise every 200
            ' ms.
            Blocktimer.Interval = 100
        Else
            Blocktimer.Interval = 200
        End If

        Uitslagmap = Spelers.WedstrijdOpslagSubMap

        Label1.Visible = False

        Label1.Text = Spelers.CurrentList.Text

        ' Label1 stays hidden, but its text and 16-point font are still set, because its width is
        ' checked later to decide whether SetStand needs extra height.
        Label1.Font = New Font(SetStand.Font.Name, 16 * Spelers.Verhh)
        With Afsluiten
            .BackColor = Color.Black
            .Font = New Font(Afsluiten.Font.Name, Afsluiten.Font.Size * sVerhh)
            .Width = 210 * sVerhh
            .Height = 55 * sVerhh
            .Text = "Afsluiten"
            ' The button's top is its height above the bottom plus 2, so it overhangs the bottom
            ' edge by 2 pixels.
            .Top = Me.Bounds.Bottom - Afsluiten.Height + 2
            .Visible = False
            .Left = 0
        End With

        ' A fresh set counts one more played set and zeroes every counter; when the form is filled
        ' from the list, the current values are kept.
        If Not InPutFromList Then
            GespeeldeSets += 1
            GemA.Text = 0
            GemB.Text = 0
            NPA.Text = 0
            NPB.Text = 0
            BPA.Text = 0
            BPB.Text = 0
            BRT.Text = 0
            HSA.Text = 0
            HSB.Text = 0
            NTMA.Visible = False
            NTMB.Visible = False
            BeginKnop.Visible = False
            AfdrukKnop.Visible = False
        End If

        TSPA.Height = 120 * sVerhv
        TSPB.Height = TSPA.Height
        TSPA.Width = 300 * sVerhh
        TSPB.Width = TSPA.Width

        ' AutoSize makes Width follow the text, which the shrink loops below measure.
        SPA.AutoSize = True
        SPB.AutoSize = True
        ' From size FS the name font drops one point at a time until the name fits in half the
        ' screen minus 20 pixels (940 when Midden is 960).
        SPA.Font = New Font(SPA.Font.FontFamily, FS)

        'Player A Names and Labels 
        While SPA.Width > Midden - 20
            SPA.Font = New Font(SPA.Font.FontFamily, SPA.Font.Size - 1)
        End While
        ' B starts from A's already shrunk font, so its loop only shrinks further.
        SPB.Font = SPA.Font
        While SPB.Width > Midden - 20
            SPB.Font = New Font(SPB.Font.FontFamily, SPB.Font.Size - 1)
        End While
        ' Both names end up with the smaller of the two sizes, so they look alike even when only
        ' one was long.
        If SPA.Font.Size < SPB.Font.Size Then
            SPB.Font = SPA.Font
        Else
            SPA.Font = SPB.Font
        End If
        SPA.ForeColor = Color.White
        SPB.ForeColor = Color.White
        ' All small labels and values share this one Font object of size FS.
        TSPLA.Font = New Font(SPA.Font.FontFamily, FS)
        TSPLB.Font = TSPLA.Font
        TSPA.Font = TSPLA.Font
        TSPB.Font = TSPLA.Font
        PNTLA.Font = TSPLA.Font
        PNTLB.Font = TSPLA.Font
        ' The big numbers (points, innings, inning counters) share one bold font of 140 times
        ' sVerhh.
        BPA.Font = New Font(BPA.Font.Name, 140 * sVerhh, FontStyle.Bold)
        BPB.Font = BPA.Font
        HSLA.Font = TSPLA.Font
        HSLB.Font = TSPLA.Font
        HSA.Font = TSPLA.Font
        HSB.Font = TSPLA.Font
        BRTL.Font = TSPLA.Font

        BRT.Font = BPA.Font
        NPA.Font = BPA.Font
        NPB.Font = BPA.Font
        NTMA.Font = TSPLA.Font
        NTMB.Font = TSPLA.Font
        GemLA.Font = TSPLA.Font
        GemA.Font = TSPLA.Font
        GemLB.Font = TSPLA.Font
        GemB.Font = TSPLA.Font

        ' Each name is centred at sResH/4 for A and Midden + sResH/4 for B: on a 1920-wide screen,
        ' at x 480 and 1440.
        SPA.Location = New Point(sResH / 4 - SPA.Width / 2, 10 * sVerhv)
        SPB.Location = New Point(Midden + sResH / 4 - SPB.Width / 2, 10 * sVerhv)
        SPAL = SPA.Left
        SPBL = SPB.Left

        ' The label, not the label-plus-value pair, is centred on the quarter line; the value sits
        ' right after the label at the same top.
        TSPLA.Location = New Point(sResH / 4 - TSPLA.Width / 2, 120 * sVerhv)
        TSPA.Location = New Point(TSPLA.Bounds.Right, TSPLA.Top)
        TSPLB.Location = New Point(Midden + sResH / 4 - TSPLB.Width / 2, TSPLA.Top)
        TSPB.Location = New Point(TSPLB.Bounds.Right, TSPLA.Top)
        PNTLA.Location = New Point(sResH / 4 - PNTLA.Width / 2, 230 * sVerhv)
        PNTLB.Location = New Point(Midden + sResH / 4 - PNTLB.Width / 2, PNTLA.Top)
        ' The innings label is centred on Midden, between the two point columns.
        BRTL.Location = New Point(Midden - BRTL.Width / 2, PNTLA.Top)

        BPA.Width = 370 * sVerhh
        BPA.Height = 177 * sVerhv
        ' BPA is centred under PNTLA's centre; BRT and BPB repeat this under their own labels at
        ' the same top.
        BPA.Location = New Point(PNTLA.Location.X + PNTLA.Width / 2 - BPA.Width / 2, 305 * sVerhv)

        BRT.Width = BPA.Width
        BRT.Height = BPA.Height
        BRT.Location = New Point(BRTL.Location.X + BRTL.Width / 2 - BRT.Width / 2, BPA.Top)
        BPB.Width = BPA.Width
        BPB.Height = BPA.Height
        BPB.Location = New Point(PNTLB.Location.X + PNTLB.Width / 2 - BPB.Width / 2, BPA.Top)
        ' Mono draws no text in a label whose inside is not higher than its font's Height (Windows draws the line cut
        ' off): there the totals and the innings get the largest font that their height holds.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            BPA.Font = New Font(BPA.Font.Name, BPA.Font.Size * (BPA.Height - 1) / BPA.Font.Height, FontStyle.Bold)
            BPB.Font = BPA.Font
            BRT.Font = BPA.Font
        End If

        NPA.Text = 0
        NPB.Text = 0
        ' The inning counters sit 5 times sVerhv below their point box, centred under it.
        NPA.Location = New Point(BPA.Location.X + BPA.Width / 2 - NPA.Width / 2, BPA.Bottom + 5 * sVerhv)
        NPB.Location = New Point(BPB.Location.X + BPB.Width / 2 - NPB.Width / 2, NPA.Top)

        'Fouten regel 
        NTMA.Left = NPA.Right
        ' The error counters go directly to the right of each inning counter, on the same row.
        NTMA.Top = NPA.Top
        NTMB.Left = NPB.Right
        NTMB.Top = NPA.Top

        ' The high-series row starts 10 times sVerhv above the bottom of the inning counter and is
        ' left-aligned with the points label.
        HSLA.Location = New Point(PNTLA.Location.X, NPA.Bottom - 10 * sVerhv)
        HSA.Location = New Point(HSLA.Bounds.Right, HSLA.Top)
        HSLB.Location = New Point(PNTLB.Location.X, HSLA.Top)
        HSB.Location = New Point(HSLB.Bounds.Right, HSLA.Top)

        ' The average label is right-aligned to the high-series label's right edge, so both values
        ' start in the same column.
        GemLA.Location = New Point(HSLA.Bounds.Right - GemLA.Width, HSLA.Bottom - 10 * sVerhv)
        GemA.Location = New Point(GemLA.Bounds.Right, GemLA.Top)
        GemLB.Location = New Point(HSLB.Bounds.Right - GemLB.Width, GemLA.Top)
        GemB.Location = New Point(GemLB.Bounds.Right, GemLB.Top)

        ' Shields 1 and 2 are black strips 20 times sVerhv high over the top and bottom of NPA;
        ' shields 3 and 4 do the same over NPB.
        With Shield1
            .Left = NPA.Left
            .Top = NPA.Top
            .Width = NPA.Width
            .Height = 20 * sVerhv
            .Text = ""
            .BackColor = Color.Black
        End With

        With Shield2
            .Left = NPA.Left
            .Width = NPA.Width
            .Height = 20 * sVerhv
            .Text = ""
            .Top = NPA.Bottom - Shield2.Height
            .BackColor = Color.Black
        End With

        With Shield3
            .Left = NPB.Left
            .Top = NPB.Top
            .Width = NPB.Width
            .Height = 20 * sVerhv
            .Text = ""
            .BackColor = Color.Black
        End With

        With Shield4
            .Left = NPB.Left
            .Width = NPB.Width
            .Height = 20 * sVerhv
            .Text = ""
            ' Uses NPA's bottom; NPB was given NPA's top.
            .Top = NPA.Bottom - Shield4.Height
            .BackColor = Color.Black
        End With

        ' On a fresh set B's inning counter starts hidden.
        If Not InPutFromList Then
            NPB.Visible = False
        End If

        'Hoogste seriepuntenaantal
        With PTS1
            ' PTS1 to PTS5 form a column on the left edge, each one box high, stacked upward from
            ' just above HSA; the font size is 70% of the box height.
            .Width = 200 * sVerhh
            .Height = 90 * sVerhh
            .Left = -6 * sVerhh
            .Top = HSA.Top - PTS1.Height
            .Font = New Font(PTS1.Font.Name, PTS1.Height * 0.7)
            If Not InPutFromList Then
                .Text = ""
            End If
        End With
        With PTS2
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PTS1.Left
            .Top = PTS1.Top - PTS1.Height
            .Font = PTS1.Font
            If Not InPutFromList Then
                .Text = ""
            End If
        End With
        With PTS3
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PTS1.Left
            .Top = PTS2.Top - PTS1.Height
            .Font = PTS1.Font
            If Not InPutFromList Then
                .Text = ""
            End If
        End With
        With PTS4
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PTS1.Left
            .Top = PTS3.Top - PTS1.Height
            .Font = PTS1.Font
            If Not InPutFromList Then
                .Text = ""
            End If
        End With
        With PTS5
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PTS1.Left
            .Top = PTS4.Top - PTS1.Height
            .Font = PTS1.Font
            If Not InPutFromList Then
                .Text = ""
            End If
        End With
        'Welk Item van Hoogste seriepunten is best?
        With PBS1
            ' PBS1 to PBS5 mirror the PTS column on the right edge, row by row; SendToBack puts
            ' them behind any overlapping control. PBS1 scales its own designer height instead of
            ' copying PTS1's.
            .SendToBack()
            .Width = PTS1.Width
            .Height *= sVerhh
            .Left = sResH - PTS1.Width + 10 * sVerhh
            .Top = PTS1.Top
            .Font = PTS1.Font
            If Not InPutFromList Then
                .Text = ""
            End If
        End With
        With PBS2
            .SendToBack()
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PBS1.Left
            .Top = PTS2.Top
            .Font = PTS1.Font
            If Not InPutFromList Then
                .Text = ""
            End If
        End With
        With PBS3
            .SendToBack()
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PBS1.Left
            .Top = PTS3.Top
            .Font = PTS1.Font
            If Not InPutFromList Then
                .Text = ""
            End If
        End With
        With PBS4
            .SendToBack()
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PBS1.Left
            .Top = PTS4.Top
            .Font = PTS1.Font
            If Not InPutFromList Then
                .Text = ""
            End If
        End With
        With PBS5
            .SendToBack()
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PBS1.Left
            .Top = PTS5.Top
            .Font = PTS1.Font
            If Not InPutFromList Then
                .Text = ""
            End If
        End With

        'set next set button
        With BeginKnop
            ' The start button goes near the left edge, level with the averages row, and its
            ' designer size is scaled by sVerhh.
            .Font = New Font(SPA.Font.FontFamily, 16 * sVerhh)
            .BackColor = Color.Blue
            .ForeColor = Color.White
            .Location = New Point(20 * sVerhh, GemLA.Top + GemLA.Height * 0.15)
            .Height = BeginKnop.Height * sVerhh
            .Width = BeginKnop.Width * sVerhh
        End With

        With AfdrukKnop
            .Font = New Font(SPA.Font.FontFamily, 16 * sVerhh)
            .BackColor = Color.Blue
            .ForeColor = Color.White
            ' The print button sits one button height plus 10 times Verhh above the start button,
            ' and the next-set button the same distance above that.
            .Location = New Point(BeginKnop.Left, BeginKnop.Top - BeginKnop.Height - 10 * Spelers.Verhh)
            .Height = BeginKnop.Height
            .Width = BeginKnop.Width
        End With

        'VOLGENDE SETJE Knop
        With VolgendeSetKnop
            .Font = BeginKnop.Font
            .BackColor = Color.Blue
            .ForeColor = Color.White
            .Left = BeginKnop.Left
            .Height = BeginKnop.Height
            .Width = BeginKnop.Width
            .Top = AfdrukKnop.Top - AfdrukKnop.Height - 10 * Spelers.Verhh
            .Visible = False
        End With

        ' SetNr and SetStand take the colours and height of the buttons and cover the print and
        ' start buttons' spots; they stay hidden until the end of this routine.
        With SetNr
            .Visible = False
            .BackColor = BeginKnop.BackColor
            .ForeColor = BeginKnop.ForeColor
            .Height = BeginKnop.Height
            .Width = 200 * Spelers.Verhh
            .Left = BeginKnop.Left
            .Top = AfdrukKnop.Top

            .Font = New Font(SetNr.Font.Name, Math.Floor(40 * Spelers.Verhh), FontStyle.Regular)
        End With

        With SetStand
            .Visible = False
            .BackColor = BeginKnop.BackColor
            .ForeColor = BeginKnop.ForeColor
            .Height = BeginKnop.Height
            .Width = SetNr.Width
            .Left = BeginKnop.Left
            .Top = BeginKnop.Top
            .Font = SetNr.Font
        End With

        ' The bars are hidden when the progress bar is off or Spelers.SetTSPBRT is set, but they
        ' are still placed below so BarWidth can be computed.
        If Not Spelers.ProgresBar Or Spelers.SetTSPBRT Then
            ProgrA1.Visible = False
            ProgrA2.Visible = False
            ProgrAE.Visible = False
            ProgrB1.Visible = False
            ProgrB2.Visible = False
            ProgrBE.Visible = False
        End If

        ' Each bottom bar has a yellow part, a blue part filling up to an end marker, and the end
        ' marker; with Verhh 1, A's yellow runs 253 to 353, the marker is at 725 and the blue part
        ' is 372 wide.
        With ProgrA1
            .BackColor = Color.Yellow
            .Height = 10 * Spelers.Verhh
            .Top = Me.Bottom - ProgrA1.Height
            .Width = 100
            .Left = 253 * Spelers.Verhh
        End With
        With ProgrAE
            .Height = ProgrA1.Height
            .Top = ProgrA1.Top
            .Left = 725 * Spelers.Verhh
            .Width = 10 * Spelers.Verhh
        End With
        With ProgrA2
            .Height = ProgrA1.Height
            .Top = ProgrA1.Top
            .BackColor = Color.Blue
            .Left = ProgrA1.Right
            .Width = ProgrAE.Left - ProgrA1.Right
        End With
        With ProgrB1
            .BackColor = Color.Yellow
            .Height = ProgrA1.Height
            .Top = ProgrA1.Top
            .Width = 80
            ' B's bar repeats A's start offset in the right half of the screen; its end marker is
            ' at 1525 times Verhh.
            .Left = Spelers.ResH / 2 + 253 * Spelers.Verhh
        End With
        With ProgrBE
            .Height = ProgrA1.Height
            .Top = ProgrA1.Top
            .Left = 1525 * Spelers.Verhh
            .Width = 10 * Spelers.Verhh
        End With
        With ProgrB2
            .Height = ProgrA1.Height
            .Top = ProgrA1.Top
            .BackColor = Color.Blue
            .Left = ProgrB1.Right
            .Width = ProgrBE.Left - ProgrB1.Right
        End With
        With SetP
            .Font = HSLA.Font

            .Left = BRT.Left + BRT.Width / 2 - SetP.Width / 2
            .Top = HSLA.Top - HSLA.Height - 40 * Spelers.Verhv
            .BackColor = Color.Black
            .ForeColor = Color.Yellow
        End With

        With SetPuntenA
            .Font = HSLA.Font
            .Left = NPA.Left
            .Top = SetP.Top
            .BackColor = Color.Black
            .ForeColor = Color.Yellow
        End With
        With SetpuntenB
            .Font = HSLA.Font
            .Left = NPB.Left
            .Top = SetP.Top
            .BackColor = Color.Black
            .ForeColor = Color.Yellow
        End With

        ' BarWidth spans from the yellow part's left to the blue part's right: 725 − 253 = 472 in
        ' the example above.
        BarWidth = ProgrA2.Right - ProgrA1.Left

        ' A fresh set either hides the shot clock or starts and shows it; input from the list only
        ' hides it when shot timing is off.
        If Not InPutFromList Then
            If Not Spelers.MeetAfstoottijd Then
                ShottimeHide()
            Else
                ShottimeStart()
                ShottimeOn()
            End If
        Else
            If Not Spelers.MeetAfstoottijd Then
                ShottimeHide()
            End If
        End If

        ' The timeout row spans the gap between the inning counters minus 310 times Verhh, rounded
        ' down to a multiple of 40, so dividing by 4 and later by 10 stays exact. For example,
        ' lefts 350 and 1310 give 650, which becomes 640.
        TimeOutBlockSize = (NPB.Left - NPA.Left) - 310 * Spelers.Verhh
        TimeOutTime = 40
        TimeOutBlockSize -= TimeOutBlockSize Mod 40
        TimeOutset = TimeOutTime
        TOB.Width = TimeOutBlockSize
        TOB.Left = 4 + BRTL.Left + BRTL.Width / 2 - TimeOutBlockSize / 2
        ' Slides the row left one pixel at a time until its gap to NPA is no larger than its gap
        ' to NPB.
        While TOB.Left - NPA.Right > NPB.Left - TOB.Right
            TOB.Left -= 1
        End While
        ' Four blocks share the row: 640 gives blocks of 160.
        TimeOutBlockSize /= 4

        ' TO40 is the first block, 70 times Verhh high, standing on Shield2; TimeOutPos(4) keeps
        ' its left edge.
        With TO40
            .Height = 70 * Spelers.Verhh
            .Top = Shield2.Top - TO40.Height
            .Text = ""
            .Width = TimeOutBlockSize
            .Left = TOB.Left

            TimeOutPos(4) = TO40.Left
        End With

        ' Tijd shows the starting 40, centred over BRT and one counter height above the blocks.
        With Tijd
            .Text = 40
            .Width = 150 * Spelers.Verhh
            .Top = TO40.Top - NTMA.Height
            .Height = NTMA.Height
            .Font = New Font(NTMA.Font.Name, NTMA.Font.Size)
            .BackColor = Color.Black
            .ForeColor = Color.White
            .Left = BRT.Left + BRT.Width / 2 - Tijd.Width / 2
            .SendToBack()
        End With

        With TO1
            .Height = TO40.Height
            .Top = TO40.Top
            .Text = ""
            .Width = TimeOutBlockSize
            .Left = TOB.Left
            ' With shot timing TO1 moves right of TO40; otherwise both share TOB's left edge.
            If Spelers.MeetAfstoottijd Then
                TO1.Left = TO40.Right
            End If
            TimeOutPos(1) = TO1.Left
        End With

        With TOB
            .Height = TO40.Height
            .Top = TO1.Top
        End With

        ' Boord fills the row's area, and the black Binnenboord inset by 7 pixels on each side
        ' leaves a 7-pixel frame.
        With Boord
            .Height = TOB.Height
            .Width = TOB.Width
            .Left = TOB.Left
            .Top = TOB.Top
        End With

        With Binnenboord
            .Height = TOB.Height - 14
            .Width = TOB.Width - 14
            .Left = TOB.Left + 7
            .Top = Boord.Top + 7
            .BackColor = Color.Black
        End With

        ' Each SendToBack goes behind everything, so Tijd ends at the very back, then Boord, then
        ' Binnenboord.
        Binnenboord.SendToBack()
        Boord.SendToBack()
        Tijd.SendToBack()

        With TO2
            .Left = TO1.Right
            .Height = TO1.Height
            .Top = TO1.Top
            .Text = ""
            .Width = TimeOutBlockSize
            TimeOutPos(2) = TO2.Left
        End With

        With TO3
            .Left = TO2.Right
            .Height = TO1.Height
            .Top = TO1.Top
            .Text = ""
            .Width = TimeOutBlockSize
            ' TO3, the last block, is red.
            .BackColor = Color.FromArgb(255, 255, 0, 0)
        End With

        With Hoek
            .Height = 12 * sVerhv
            .Width = 50 * sVerhh
            .BackColor = BackColor
            .Left = -2
            .Top = Me.Bottom - 10 * sVerhv
            ' Records TO3's left edge, although it sits inside the Hoek block.
            TimeOutPos(3) = TO3.Left
        End With
        ' From here TimeOutBlockSize holds a tenth of one block: 160 becomes 16.
        TimeOutBlockSize /= 10
        AfdrukKnop.Visible = BeginKnop.Visible
        ' The timeout row shows only with shot timing; TOB stays hidden in both cases and serves
        ' only as the layout frame.
        If Not Spelers.MeetAfstoottijd Then
            Tijd.Visible = False
            Boord.Visible = False
            Binnenboord.Visible = False
            TO1.Visible = False
            TO2.Visible = False
            TO3.Visible = False
            TOB.Visible = False
        Else
            Tijd.Visible = True
            Boord.Visible = True
            Binnenboord.Visible = True
            TO1.Visible = True
            TO2.Visible = True
            TO3.Visible = True
            TO2.BringToFront()
            TO3.BringToFront()
            TOB.Visible = False
        End If

        ' Runs only after all bars are placed, since their widths are now final.
        BerekenSubBars() ' determine blocklength for all bars
        Me.Cursor = Spelers.cur 'set normal pointer
        System.Windows.Forms.Application.DoEvents()

        If Spelers.MeetAfstoottijd Then 'timeout blocks are known now
            TimeOutTimerWasOn = True
        End If

        VolgendeSetKnop.Text = "Volgende set" & vbCrLf & "Starten"
        System.Windows.Forms.Application.DoEvents()
        Me.TopMost = True
        HideCursor()
        ' Saving is turned back on only when the start button is hidden.
        If Not BeginKnop.Visible Then Spelers.DoNotSave = False 'enable normal saving again after end of match

        ' The set-point labels are centred again over BRT, BPA and BPB using their current widths,
        ' and take the form's background colour.
        SetP.Left = BRT.Left + BRT.Width / 2 - SetP.Width / 2
        SetPuntenA.Left = BPA.Left + BPA.Width / 2 - SetPuntenA.Width / 2
        SetpuntenB.Left = BPB.Left + BPB.Width / 2 - SetpuntenB.Width / 2
        SetP.BackColor = Me.BackColor
        SetPuntenA.BackColor = Me.BackColor
        SetpuntenB.BackColor = Me.BackColor
        ' With list 10 and more than one set, the next-set button and set points follow the start
        ' button's visibility; otherwise they are hidden.
        If Spelers.LijstNummer = 10 Then
            If Spelers.AantalSets > 1 Then
                VolgendeSetKnop.Visible = BeginKnop.Visible
                SetP.Visible = BeginKnop.Visible
                SetPuntenA.Visible = BeginKnop.Visible
                SetpuntenB.Visible = BeginKnop.Visible
            Else
                VolgendeSetKnop.Visible = False
                SetP.Visible = False
                SetPuntenA.Visible = False
                SetpuntenB.Visible = False
            End If
            ' A player has won the match after more than half the sets: with 3 sets that means 2
            ' wins, since 1.5 must be exceeded.
            If GewA > Spelers.AantalSets / 2 Or GewB > Spelers.AantalSets / 2 Then
                VolgendeSetKnop.Text = "Winnaar" & vbCrLf & "gekend"
                VolgendeSetKnop.BackColor = Color.Lime
                VolgendeSetKnop.ForeColor = Color.Black
            Else
                VolgendeSetKnop.Text = "Volgende set" & vbCrLf & "Starten"
                VolgendeSetKnop.BackColor = BeginKnop.BackColor
                VolgendeSetKnop.ForeColor = BeginKnop.ForeColor
            End If
        Else
            VolgendeSetKnop.Visible = False
            SetP.Visible = False
            SetPuntenA.Visible = False
            SetpuntenB.Visible = False
        End If
        ' A first entry of 11 in MaximumTSBeurten hides the set points whatever was decided above.
        If Spelers.MaximumTSBeurten(0) = 11 Then
            SetP.Visible = False
            SetPuntenA.Visible = False
            SetpuntenB.Visible = False
        End If
        ' Endcolor hides the shot clock and skips the set and match info below.
        If Endcolor Then ShottimeHide()
        If Not Endcolor Then
            If Spelers.LijstNummer = 10 Then
                If Spelers.AantalSets > 1 Then
                    SetNr.Text = "Set " & GespeeldeSets
                    SetNr.Visible = True
                    SetStand.Visible = True
                    ' Before any set is counted SetStand shows the list text in a 16-point font;
                    ' after that it shows the set score, such as "2 - 1", in SetNr's font.
                    If GespeeldeSets = 0 Then
                        SetStand.Text = Spelers.CurrentList.Text
                        SetStand.Font = New Font(SetStand.Font.Name, 16 * Spelers.Verhh)
                    Else
                        SetStand.Text = GewA & " - " & GewB
                        SetStand.Font = SetNr.Font
                    End If
                Else
                    If Spelers.WedstrijdInfo Then
                        SetStand.Font = New Font(SetStand.Font.Name, 16 * Spelers.Verhh)
                        ' A line break is inserted after Onderdeel, so the list text splits onto
                        ' two lines at that point.
                        SetStand.Text = Spelers.CurrentList.Text.Replace(Spelers.Onderdeel, Spelers.Onderdeel & vbCrLf)
                        SetStand.Visible = True
                    End If
                End If
            Else
                If Spelers.WedstrijdInfo Then
                    ' If the hidden Label1 is wider than SetStand minus a 30 times Verhh margin,
                    ' SetStand grows by a quarter and moves up by a quarter of its new height: 60
                    ' becomes 75 and the top rises about 19.
                    If Label1.Width > SetStand.Width - 30 * Spelers.Verhh Then
                        SetStand.Height *= 1.25
                        SetStand.Top -= SetStand.Height / 4
                    End If
                    SetStand.Font = New Font(SetStand.Font.Name, 16 * Spelers.Verhh)
                    SetStand.Text = Spelers.CurrentList.Text.Replace(Spelers.Onderdeel, Spelers.Onderdeel & vbCrLf)
                    SetStand.Visible = True
                End If
            End If
        End If
        System.Windows.Forms.Application.DoEvents()
        ' Starts the timer used for hiding the mouse pointer, then makes the form visible and
        ' gives it focus.
        MouseHideTimer.Start()
        Me.Opacity = 100
        Me.Select()
        Me.Activate()
        System.Windows.Forms.Application.DoEvents()
        ' TopMost on and then off lifts the form above other windows once, then lets other windows
        ' cover it again.
        Me.TopMost = True
        System.Windows.Forms.Application.DoEvents()
        Me.TopMost = False
    End Sub
End Class
