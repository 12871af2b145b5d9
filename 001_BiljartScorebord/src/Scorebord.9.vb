' Handles the scoreboard form's shutdown, the end of a set and the reset for a new or corrected
' set, keeping the marker files in Spelers.TempMap ("FileNotSaved", "WedstrijdNotEnded",
' "SetSerieNotEnded") in line with how far the match got. OngelijkEinde awards the set, rewrites
' the match record and shows the end-of-set buttons. ChangeSetsToPlay and VolgendeSetKnop_Click
' lead into Resetdata, which reverses the win counters and clears the board. Most steps read or
' set shared flags on Spelers and on this form (Endcolor, NormalClosed, GewA/GewB). NumLock is set
' through simulated key presses, often from one-shot timers.
Option Compare Text
Imports System.IO
Imports Microsoft.Win32
Imports NAudio
Imports NAudio.Wave
Imports NAudio.Wave.SampleProviders
Imports Biljart_Scorebord.Spelers
Imports System.Net.Mail
Imports ManagedWifi
Imports System.Management
Imports System.Printing
Imports System.Security.Cryptography

Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the opening and on-top flags, then deletes or recreates the marker files. Last, it
    ''' forces NumLock on and hands the on-top state back to Spelers.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Spelers.SingleReady = False
        Spelers.ScorebordIsOpening = False
        Spelers.ScorebordOnTop = False
        ' A normal close always removes the "not saved" marker. The flag is reset after the
        ' end-of-match cleanup below, so it holds for one close only.
        If NormalClosed Then
            If File.Exists(Spelers.TempMap & "FileNotSaved") Then
                File.Delete(Spelers.TempMap & "FileNotSaved")
            End If
            Application.DoEvents()
        End If
        ' A board still at zero turns counts as not played. With NPA also zero, both the unsaved
        ' and unfinished markers are dropped.
        If NPA.Visible And Val(BRT.Text) = 0 Then
            If Val(NPA.Text) = 0 Then
                If File.Exists(Spelers.TempMap & "FileNotSaved") Then
                    File.Delete(Spelers.TempMap & "FileNotSaved")
                End If
                If File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
                    File.Delete(Spelers.TempMap & "WedstrijdNotEnded")
                End If
            End If
            ' In list 10 a zero-turn close still clears the unfinished marker once more than one
            ' set was played. For a single-set match it also clears the set-series marker and the
            ' interrupted flag.
            If Spelers.LijstNummer = 10 Then
                If GespeeldeSets > 1 Then
                    If File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
                        File.Delete(Spelers.TempMap & "WedstrijdNotEnded")
                    End If
                ElseIf Spelers.AantalSets = 1 Then
                    If File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
                        File.Delete(Spelers.TempMap & "WedstrijdNotEnded")
                    End If
                    If File.Exists(Spelers.TempMap & "SetSerieNotEnded") Then
                        File.Delete(Spelers.TempMap & "SetSerieNotEnded")
                    End If
                    Spelers.SetsOnderbroken = False
                End If
            Else
                If File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
                    File.Delete(Spelers.TempMap & "WedstrijdNotEnded")
                End If
            End If
        End If
        ' Runs only after a set has ended (Endcolor) and the close was normal. It decides whether
        ' a multi-set series may resume later.
        If Endcolor And NormalClosed Then
            If Spelers.LijstNummer = 10 Then
                If Spelers.AantalSets > 1 Then
                    ' A player has won the series when their wins exceed half the sets. With
                    ' AantalSets = 5 the limit is 2.5, so 3 wins ends it and both markers go.
                    If GewA > Spelers.AantalSets / 2 Or GewB > Spelers.AantalSets / 2 Then
                        If File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
                            File.Delete(Spelers.TempMap & "WedstrijdNotEnded")
                        End If
                        If File.Exists(Spelers.TempMap & "SetSerieNotEnded") Then
                            File.Delete(Spelers.TempMap & "SetSerieNotEnded")
                        End If
                    Else
                        ' The attribute is reset before the empty file is written. An existing
                        ' file then gets overwritten, and the empty SetSerieNotEnded file marks
                        ' the series as open.
                        Spelers.SetAttribNormal(Spelers.TempMap & "SetSerieNotEnded")
                        Application.DoEvents()
                        Using sw As StreamWriter = New StreamWriter(Spelers.TempMap & "SetSerieNotEnded")
                        End Using
                        Application.DoEvents()
                    End If
                Else
                    Spelers.SetsOnderbroken = False
                    ' Any error while deleting these markers is swallowed, so the close goes on.
                    Try
                        If File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
                            File.Delete(Spelers.TempMap & "WedstrijdNotEnded")
                        End If
                        If File.Exists(Spelers.TempMap & "SetSerieNotEnded") Then
                            File.Delete(Spelers.TempMap & "SetSerieNotEnded")
                        End If
                    Catch ex As Exception
                    End Try
                End If
            Else
                If File.Exists(Spelers.TempMap & "SetSerieNotEnded") Then
                    File.Delete(Spelers.TempMap & "SetSerieNotEnded")
                End If
                If Endcolor = True Then
                    If File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
                        File.Delete(Spelers.TempMap & "WedstrijdNotEnded")
                    End If
                End If
            End If
        End If
        ' Cleared here so the next close has to set it again.
        NormalClosed = False
        Spelers.NaamSB = False
        Spelers.WedstrijdRecover = False
        Application.DoEvents()
        ' With automatic mail or backup enabled, PreventClosing is raised so that work can still
        ' run after the scoreboard closes.
        If Spelers.AutoMail Or Spelers.AutoMatischeBackup Then
            Spelers.PreventClosing = True
        End If
        ScoreBordClosing = True
        Application.DoEvents()
        ' The low bit of the key state is the NumLock toggle. 0 and -128 both have it clear, so a
        ' press and release is sent to turn NumLock on.
        If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
            keybd_event(VK_NUMLOCK, 0, 0, 0)
            keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
        End If
        Application.DoEvents()
        Spelers.SetSpelersOnTop()
    End Sub

    ''' <summary>
    ''' Ends the current set in an unequal-turns game. It credits the set to one side, stores the
    ''' new set score in the match record and switches the board to its end state.
    ''' </summary>
    Sub OngelijkEinde()
        ' The NaamSB flag decides which counter gets the set. When it is set, the win goes to GewB
        ' and WinSpB.
        If Spelers.DoNotSave = False Then
            If Spelers.NaamSB = True Then
                Spelers.WinSpB = True
                Spelers.WinSpA = False
                GewB += 1
            Else
                Spelers.WinSpA = True
                Spelers.WinSpB = False
                GewA += 1
            End If
            ' Multi-set list 10 matches only. The second line of LastMatchData is replaced by a
            ' set record and every other line is copied unchanged.
            If Spelers.LijstNummer = 10 And Spelers.AantalSets > 1 Then
                If File.Exists(Spelers.TempMap & "Ltemp") Then
                    Spelers.SetAttribNormal(Spelers.TempMap & "Ltemp")
                    File.Delete(Spelers.TempMap & "Ltemp")
                End If
                ' The record reads "MaxBeurten" or "SetTSP", then BeurtenMaximum, then "OB" for
                ' unequal or "GB" for equal turns, then GewA, GewB and GespeeldeSets, joined with
                ' ";".
                Using sw As StreamWriter = New StreamWriter(Spelers.TempMap & "Ltemp")
                    Using sr As StreamReader = New StreamReader(Spelers.LastMatchData)
                        sw.WriteLine(sr.ReadLine())
                        If Spelers.OngelijkeBeurten Then
                            If Spelers.SetTSPBRT Then
                                sw.WriteLine("MaxBeurten;" & Spelers.BeurtenMaximum & ";OB;" & GewA & ";" & GewB & ";" & GespeeldeSets)
                            Else
                                sw.WriteLine("SetTSP;" & Spelers.BeurtenMaximum & ";OB;" & GewA & ";" & GewB & ";" & GespeeldeSets)
                            End If
                        Else
                            If Spelers.SetTSPBRT Then
                                sw.WriteLine("MaxBeurten;" & Spelers.BeurtenMaximum & ";GB;" & GewA & ";" & GewB & ";" & GespeeldeSets)
                            Else
                                sw.WriteLine("SetTSP;" & Spelers.BeurtenMaximum & ";GB;" & GewA & ";" & GewB & ";" & GespeeldeSets)
                            End If
                        End If
                        ' The old second line is read and dropped. Everything after it is copied
                        ' as it stands.
                        sr.ReadLine()
                        Do While sr.EndOfStream = False
                            sw.WriteLine(sr.ReadLine())
                        Loop
                    End Using
                End Using
                Application.DoEvents()
                ' The original is deleted before the move because File.Move fails if the target
                ' exists.
                File.Delete(Spelers.LastMatchData)
                Application.DoEvents()
                File.Move(Spelers.TempMap & "Ltemp", Spelers.LastMatchData)
            End If

            SpelerBVerlies = True
            AdjustBackColors()
            ShottimeHide()
            Endcolor = True
            AfdrukKnop.Visible = True
            BeginKnop.Visible = True
            BeginKnop.BringToFront()
            SetNr.Visible = False
            SetStand.Visible = False
            ' The labels swap with NaamSB, so each set score sits under the player shown on that
            ' side.
            If Spelers.NaamSB Then
                SetPuntenA.Text = GewB
                SetpuntenB.Text = GewA
            Else
                SetPuntenA.Text = GewA
                SetpuntenB.Text = GewB
            End If

            SetP.Text = "Set " & GespeeldeSets
            ' Centres each label over its column. With BRT.Left = 100, BRT.Width = 80 and
            ' SetP.Width = 40, SetP.Left becomes 100 + 40 − 20 = 120.
            SetP.Left = BRT.Left + (BRT.Width / 2) - (SetP.Width / 2)
            SetPuntenA.Left = BPA.Left + (BPA.Width / 2) - (SetPuntenA.Width / 2)
            SetpuntenB.Left = BPB.Left + (BPB.Width / 2) - (SetpuntenB.Width / 2)
            ' The winner is known once either side has more than half the sets. With 3 sets that
            ' means 2 wins.
            If GewA > Spelers.AantalSets / 2 Or GewB > Spelers.AantalSets / 2 Then
                VolgendeSetKnop.Text = "Winnaar" & vbCrLf & "gekend"
                VolgendeSetKnop.BackColor = Color.Lime
                VolgendeSetKnop.ForeColor = Color.Black
            Else
                VolgendeSetKnop.Text = "Volgende set" & vbCrLf & "Starten"
                VolgendeSetKnop.BackColor = BeginKnop.BackColor
                VolgendeSetKnop.ForeColor = BeginKnop.ForeColor
            End If
            Dim GemInZero As String = ""
            Dim gemindeciaal As Decimal
            ' The average is kept in thousandths and truncated. With BPA = 25 and BRT = 30 this
            ' gives 833.33, which becomes 833.
            gemindeciaal = Math.Truncate(CDec(Val(BPA.Text) / Val(BRT.Text) * 1000))
            GemInZero = gemindeciaal.ToString
            ' The three checks pad the number to at least four digits, so the comma can go three
            ' places from the end. For example, 50 becomes "0050".
            If Val(GemInZero) < 1000 Then
                GemInZero = "0" & GemInZero
            End If
            If Val(GemInZero) < 100 Then
                GemInZero = "0" & GemInZero
            End If
            If Val(GemInZero) < 10 Then
                GemInZero = "0" & GemInZero
            End If
            ' "0833" becomes "0,833" and "0050" becomes "0,050". A zero average is shown as plain
            ' 0.
            If Val(GemInZero) > 0 Then
                GemA.Text = GemInZero.Insert(GemInZero.Length - 3, ",")
            Else
                GemA.Text = 0
            End If
            If Mid(GemA.Text, 1, 1) = "," Then
                GemA.Text = "0" & GemA.Text
            End If
            ' Moves the mouse pointer just above the next-set button, so it is ready for the next
            ' click.
            SetCursorPos(BeginKnop.Left + (BeginKnop.Width / 2), VolgendeSetKnop.Top - BeginKnop.Height)
            NTMA.Visible = False
            NTMB.Visible = False
            PTS1.Visible = False
            PTS2.Visible = False
            PTS3.Visible = False
            PTS4.Visible = False
            PTS5.Visible = False
            PBS1.Visible = False
            PBS2.Visible = False
            PBS3.Visible = False
            PBS4.Visible = False
            PBS5.Visible = False
            SetCursorPos(BeginKnop.Left + (BeginKnop.Width / 2), VolgendeSetKnop.Top - BeginKnop.Height)
            Application.DoEvents()
            ' ShowCursor raises the display count on each call. Looping until the count is at
            ' least 0 makes the pointer visible.
            Do While Spelers.MouseStatus < 0
                Spelers.MouseStatus = Spelers.ShowCursor(-1)
            Loop
            Mousetimer.Stop()
        End If
    End Sub

    Private Sub VolgendeSetKnop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolgendeSetKnop.Click
        ' A new set is started only in list 10 while neither side has reached half the sets. With
        ' 3 sets, 1–1 passes (1 < 1.5) but 2–0 does not.
        If Spelers.LijstNummer = 10 And GewA < Spelers.AantalSets / 2 And GewB < Spelers.AantalSets / 2 Then
            ResetWedstrijd()
        End If
    End Sub
#Region "Knopjes"
    ''' <summary>
    ''' Shows the sets dialog with a visible pointer and NumLock off. Afterwards it hides the
    ''' pointer again, restores NumLock for the input mode and refreshes the set labels. Once a set
    ''' has ended, it also resets the board.
    ''' </summary>
    Public Sub ChangeSetsToPlay()
        ' TopMost is dropped so the modal dialog can appear above the scoreboard.
        Me.TopMost = False
        Application.DoEvents()
        Dim tempsets = Spelers.AantalSets
        Mousetimer.Stop()
        MouseHideTimer.Stop()
        Me.TopMost = False
        Application.DoEvents()
        ' A one-shot timer turns NumLock off shortly after, while the dialog is open.
        NumLockOffTimer.Start()
        Do While Spelers.MouseStatus < 0
            Spelers.MouseStatus = Spelers.ShowCursor(-1)
        Loop
        Application.DoEvents()
        ' The dialog is disposed after closing, so the next call gets a fresh instance.
        AantalTespelenSets.ShowDialog()
        AantalTespelenSets.Dispose()
        Application.DoEvents()
        ' ShowCursor(0) lowers the display count. The loop stops once it is negative, which hides
        ' the pointer again.
        Do While Spelers.MouseStatus > -1
            Spelers.MouseStatus = Spelers.ShowCursor(0)
        Loop
        ' The pointer goes above the next-set button in multi-set list 10 games. Otherwise it goes
        ' above the print button.
        If Spelers.LijstNummer = 10 And Spelers.AantalSets > 1 Then
            SetCursorPos(BeginKnop.Left + (BeginKnop.Width / 2), VolgendeSetKnop.Top - BeginKnop.Height)
        Else
            SetCursorPos(BeginKnop.Left + (BeginKnop.Width / 2), AfdrukKnop.Top - BeginKnop.Height)
        End If
        If Spelers.MultiInput Then
            NumLockOnTimer.Start()
        Else
            NumLockOffTimer.Start()
        End If
        ' Single-set games hide the set number. SetStand then shows the list text with a line
        ' break after Onderdeel.
        If Spelers.AantalSets > 1 Then
            SetNr.Visible = True
            SetStand.Visible = True
        Else
            SetNr.Visible = False
            SetStand.Text = Spelers.CurrentList.Text.Replace(Spelers.Onderdeel, Spelers.Onderdeel & vbCrLf)
        End If
        Me.TopMost = False
        Application.DoEvents()
        ' The board is only reset after a set has ended and switching is not blocked. Under
        ' unequal turns, player B's current points are also cleared.
        If Endcolor = True And NietSchakelen = False Then
            Resetdata()
            If Spelers.OngelijkeBeurten = True Then
                NPB.Text = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Undoes the effect of an ended set: it finds the set winner again, takes that win back from
    ''' the counters and clears the board for play.
    ''' </summary>
    Public Sub Resetdata()
        TimeoutExtended = False
        TimeoutEnded = False
        NoSwitch = True
        ' When still at the first turn, the unfinished marker is deleted outside list 10, unless
        ' KeepFile asked to keep it.
        If Val(BRT.Text) = 1 Then
            Spelers.MatchClosedBeforeEnd = False
            If Not Spelers.LijstNummer = 10 Then
                If File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
                    If KeepFile = False Then
                        Try
                            File.Delete(Spelers.TempMap & "WedstrijdNotEnded")
                        Catch ex As Exception
                        End Try
                    End If
                End If
            End If
        End If
        ' KeepFile counts for this one call only.
        KeepFile = False
        Application.DoEvents()

        AfterEnding = True
        NoWrite = True
        Spelers.WinSpB = False
        Spelers.WinSpA = False
        ' The winner is found from points divided by target for each side. With 30/60 = 0.5
        ' against 40/50 = 0.8, side B is higher. With equal ratios, neither win flag is set.
        If Spelers.LijstNummer = 10 Then
            If Spelers.OngelijkeBeurten Then
                ' Under unequal turns a higher A ratio sets WinSpB when NaamSB is on. Otherwise it
                ' sets WinSpA.
                If Val(BPA.Text) / Val(TSPA.Text) > Val(BPB.Text) / Val(TSPB.Text) Then
                    If Spelers.NaamSB = True Then
                        Spelers.WinSpA = False
                        Spelers.WinSpB = True
                    Else
                        Spelers.WinSpA = True
                        Spelers.WinSpB = False
                    End If
                ElseIf Val(BPB.Text) / Val(TSPB.Text) > Val(BPA.Text) / Val(TSPA.Text) Then
                    If Spelers.NaamSB = True Then
                        Spelers.WinSpA = True
                        Spelers.WinSpB = False
                    Else
                        Spelers.WinSpA = False
                        Spelers.WinSpB = True
                    End If
                End If
            Else
                ' Without unequal turns the NaamSB mapping is the other way round: a higher A
                ' ratio sets WinSpA when NaamSB is on.
                If Val(BPA.Text) / Val(TSPA.Text) > Val(BPB.Text) / Val(TSPB.Text) Then
                    If Spelers.NaamSB = True Then
                        Spelers.WinSpA = True
                        Spelers.WinSpB = False
                    Else
                        Spelers.WinSpA = False
                        Spelers.WinSpB = True
                    End If
                End If
                If Val(BPB.Text) / Val(TSPB.Text) > Val(BPA.Text) / Val(TSPA.Text) Then
                    If Spelers.NaamSB = True Then
                        Spelers.WinSpA = False
                        Spelers.WinSpB = True
                    Else
                        Spelers.WinSpA = True
                        Spelers.WinSpB = False
                    End If
                End If
            End If
            ' Unequal turns: either A's last turn is taken back, or a set is moved between the
            ' counters.
            If Spelers.OngelijkeBeurten = True Then
                NTMB.Visible = False
                SpelerAUit = False
                SpelerBUit = False
                ' NPA gets A's points from the last turn (PuntenSA at index BRT). That turn is
                ' removed from the total, which is not allowed below 0, and the turn count drops
                ' by one.
                If Spelers.OngelijkAUit = True Then
                    CorrectionLeft = True
                    CorrectionRight = True
                    ' These correction flags are checked by the next call's else branch.
                    NPA.Text = PuntenSA(Val(BRT.Text))
                    DelLeft = True
                    DeleteLastData()
                    BPA.Text = Val(BPA.Text) - Val(NPA.Text)
                    If Val(BPA.Text) < 0 Then
                        BPA.Text = 0
                    End If
                    BRT.Text = Val(BRT.Text) - 1
                    HSA.Text = 0
                    If Spelers.WinSpA = True And GewA > 0 Then
                        GewA -= 1
                    End If
                    If Spelers.WinSpB = True And GewB > 0 Then
                        GewB -= 1
                    End If

                    ' The high run is found again as the largest PuntenSA entry from turn 0 up to
                    ' the new turn count.
                    For telz = 0 To Val(BRT.Text)
                        If PuntenSA(telz) > Val(HSA.Text) Then
                            HSA.Text = PuntenSA(telz)
                        End If
                    Next
                Else
                    ' With both correction flags false, GewB loses one and GewA gains one, then
                    ' loses it again. The net effect is one fewer B win. Every decrement stops at
                    ' 0.
                    If CorrectionRight = False Then
                        If GewB > 0 Then
                            GewB -= 1
                        End If
                        GewA += 1
                    End If
                    CorrectionRight = False
                    If CorrectionLeft = True Then
                        If GewB > 0 Then
                            GewB -= 1
                        End If
                    Else
                        If GewA > 0 Then
                            GewA -= 1
                        End If
                    End If
                    Application.DoEvents()
                    CorrectionLeft = False
                End If
            Else
                ' Equal turns: the win credited to the flagged winner is removed. When MatchReset
                ' is set, GewB is not lowered for an A win.
                NTMA.Visible = False
                If Spelers.WinSpA = True And MatchReset = False And GewB > 0 Then
                    GewB -= 1
                End If
                If Spelers.WinSpB = True And GewA > 0 Then
                    GewA -= 1
                End If
                If Spelers.WinSpA = True And GewA > 0 Then
                    GewA -= 1
                End If
            End If
            AfterEnding = True
        End If
        MatchReset = False
        ' SetStand lists the wins in display order, swapped when NaamSB is set.
        If Spelers.NaamSB = False Then
            SetStand.Text = GewA & " - " & GewB
        Else
            SetStand.Text = GewB & " - " & GewA
        End If
        DeleteLastData()
        GoBack()
        ShottimeOn()
        ' The shields are sized to the NPA and NPB columns before being shown, so they appear
        ' already in place.
        Shield1.Left = NPA.Left
        Shield1.Width = NPA.Width
        Shield2.Left = NPA.Left
        Shield2.Width = NPA.Width
        Shield3.Left = NPB.Left
        Shield3.Width = NPB.Width
        Shield4.Left = NPB.Left
        Shield4.Width = NPB.Width
        Application.DoEvents()
        Shield1.Visible = True
        Shield2.Visible = True
        Shield3.Visible = True
        Shield4.Visible = True
    End Sub
    ''' <summary>
    ''' Stopped first so the timer acts once. It sends a press only when the NumLock toggle bit is
    ''' set (1 or -127).
    ''' </summary>
    Private Sub NumLockOffTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumLockOffTimer.Tick
        NumLockOffTimer.Stop()
        If GetKeyState(VK_NUMLOCK) = 1 Or GetKeyState(VK_NUMLOCK) = -127 Then
            keybd_event(VK_NUMLOCK, 0, 0, 0)
            keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
        End If
    End Sub
    ''' <summary>
    ''' One-shot as well. It switches NumLock on when the toggle bit is clear (0 or -128).
    ''' </summary>
    Private Sub NumLockOnTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumLockOnTimer.Tick
        NumLockOnTimer.Stop()
        If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
            keybd_event(VK_NUMLOCK, 0, 0, 0)
            keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
        End If
    End Sub
#End Region
End Class
