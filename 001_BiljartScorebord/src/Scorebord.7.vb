' Drives the scoreboard form's end-of-match and pointer behaviour: an idle timer hides the cursor
' and parks it near the start button, movement of more than a few pixels shows it again, and a
' short NoMouse window keeps the parking move from counting as user movement. Hovering the corner
' tile reveals a yellow close button that acts only while yellow. The start button saves the
' result through UitslagOpslaan, which may ask whether to close an unfinished set match and can
' block closing through NotAllowClosing. It then hands names, targets and per-inning points to
' Spelers and closes the form. Saving either appends a numbered block to the day's result file or,
' for a reopened match, rewrites that file with the block replaced, and copies the last-match data
' to a per-pair .dat file whose path goes into Laatstewedstrijd.dat.
Option Compare Text
Imports System.Math
Imports System.IO
Imports System.Net.Mail
Imports System.Management
Imports System.Printing
Imports System.Security.Permissions
Imports NAudio.Wave
Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' UitslagOpslaan sets this to True at its start and again after the write block.
    ''' </summary>
    Dim NormalClosed As Boolean
    ''' <summary>
    ''' Set when the user declines to close an unfinished set match; BeginKnop_Click reads it once,
    ''' clears it and keeps the form open.
    ''' </summary>
    Dim NotAllowClosing As Boolean
    ''' <summary>
    ''' Once True, UitslagOpslaan skips the unfinished-sets question; every pass that gets past the
    ''' question sets it.
    ''' </summary>
    Dim VraagRetten As Boolean
    ''' <summary>
    ''' When True, the innings count written for player B is one less than BRT; UitslagOpslaan
    ''' clears it after use.
    ''' </summary>
    Dim SpelerBVerlies As Boolean
    ''' <summary>
    ''' Set just before CloseScore when closing comes from the yellow close button.
    ''' </summary>
    Friend SluitenMetAfsluitknop As Boolean
    ''' <summary>
    ''' Read here only by Mousetimer_Tick, where True keeps the cursor from being hidden.
    ''' </summary>
    Private VraagAfsluitenMuisOn As Boolean
    ''' <summary>
    ''' Lets the result write in UitslagOpslaan run at most once for this form instance; nothing
    ''' here resets it.
    ''' </summary>
    Private NoWrite As Boolean
    ''' <summary>
    ''' Selects the innings-limit rule in UitslagOpslaan, where the winner is decided by the
    ''' points-to-target ratio instead of by reaching the target.
    ''' </summary>
    Friend MaximumBrt As Boolean
    ''' <summary>
    ''' While True, Me_MouseMove neither restarts the idle timer nor shows the cursor; it is raised
    ''' before the pointer is moved in code and cleared by SetNomouseOff.
    ''' </summary>
    Friend NoMouse As Boolean
    ''' <summary>
    ''' While True, Me_MouseMove does nothing; it is set on entering the start or print button and
    ''' cleared on leaving them.
    ''' </summary>
    Dim KeepMatchMouseVisible As Boolean

    ''' <summary>
    ''' Caps the label at three characters and recentres it horizontally over BPA.
    ''' </summary>
    Private Sub NPA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NPA.TextChanged

        ' Removing the character at index 3 drops a fourth typed character, so "1234" becomes
        ' "123"; the reassignment raises TextChanged again, and that pass finds three characters
        ' and only recentres.
        If NPA.Text.Length > 3 Then
            NPA.Text = NPA.Text.Remove(3, 1)
        End If


        ' X equals BPA's left edge plus half BPA's width minus half this label's width: BPA at 200
        ' with width 100 and a label 40 wide gives 230.
        NPA.Location = New Point(BPA.Location.X + BPA.Width / 2 - NPA.Width / 2, NPA.Top)

    End Sub

    ''' <summary>
    ''' Applies the same three-character cap and centring for player B, taking the vertical position
    ''' from NPA's top.
    ''' </summary>
    Private Sub NPB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NPB.TextChanged

        If NPB.Text.Length > 3 Then
            NPB.Text = NPB.Text.Remove(3, 1)
        End If


        NPB.Location = New Point(BPB.Location.X + BPB.Width / 2 - NPB.Width / 2, NPA.Top)

    End Sub

    ''' <summary>
    ''' Hovering the start button stops the idle timer so the pointer stays visible while the user
    ''' decides to end.
    ''' </summary>
    Private Sub beginknop_Mouseenter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeginKnop.MouseEnter
        KeepMatchMouseVisible = True
        Mousetimer.Stop()
        ' The call repeats until the value it returns is no longer negative, however far below
        ' zero MouseStatus was.
        Do While Spelers.MouseStatus < 0
            Spelers.MouseStatus = Spelers.ShowCursor(-1)
        Loop
    End Sub
    ''' <summary>
    ''' Does the same for the print button: it stops the idle timer and brings MouseStatus back to
    ''' zero or more.
    ''' </summary>
    Private Sub AfdrukKnop_Mouseenter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AfdrukKnop.MouseEnter
        KeepMatchMouseVisible = True
        Mousetimer.Stop()
        Do While Spelers.MouseStatus < 0
            Spelers.MouseStatus = Spelers.ShowCursor(-1)
        Loop
    End Sub

    ''' <summary>
    ''' Leaving either button lets Me_MouseMove drive the idle timer again.
    ''' </summary>
    Private Sub BeginKnop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeginKnop.MouseLeave
        KeepMatchMouseVisible = False
    End Sub
    Private Sub AfdrukKnop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AfdrukKnop.MouseLeave
        KeepMatchMouseVisible = False
    End Sub
    ''' <summary>
    ''' Entering the corner always hides SetStand.
    ''' </summary>
    Private Sub Hoek_Mouseenter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Hoek.MouseEnter

        SetStand.Visible = False

        ' The close button is shown only while the start button is hidden; KeepMouseOn keeps
        ' Mousetimer_Tick and NomouseTimer_Tick from hiding the cursor in the meantime.
        If BeginKnop.Visible = False Then
            KeepMouseOn = True
            Afsluiten.BringToFront()

            Afsluiten.BackColor = Color.Yellow
            Afsluiten.Visible = True
            ' Setmouseposition fires once and places the pointer.
            Setmouseposition.Start()
        End If
    End Sub

    ''' <summary>
    ''' Undoes Hoek_MouseEnter: it restores SetStand when Spelers.WedstrijdInfo is set, hides the
    ''' button, releases KeepMouseOn and restarts the idle countdown.
    ''' </summary>
    Private Sub afsluiten_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Afsluiten.MouseLeave
        If Spelers.WedstrijdInfo Then
            SetStand.Visible = True
        End If
        Afsluiten.Visible = False
        KeepMouseOn = False
        Mousetimer.Start()

    End Sub
    Private Sub Afsluiten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Afsluiten.Click
        ' The yellow set in Hoek_MouseEnter is the enable signal; a click while the button still
        ' has the form's back colour does nothing.
        If Afsluiten.BackColor <> BackColor Then
            SluitenMetAfsluitknop = True
            Spelers.NoAction = False
            CloseScore()
        End If
    End Sub


    ''' <summary>
    ''' Runs once: it stops itself and, only while the Spelers form is hidden, puts the pointer 100
    ''' units from the left and 200 units above the form's bottom, both scaled by sVerhh and sVerhv.
    ''' </summary>
    Private Sub Setmouseposition_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Setmouseposition.Tick
        Setmouseposition.Stop()

        If Spelers.Visible = False Then
            SetCursorPos(100 * sVerhh, Me.Height - 200 * sVerhv)
        End If
    End Sub

    ''' <summary>
    ''' Runs once, lifting AllButtonsBlock after its interval.
    ''' </summary>
    Private Sub Blocktimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Blocktimer.Tick
        Blocktimer.Stop()
        AllButtonsBlock = False
    End Sub

    ''' <summary>
    ''' Leaving PTS1 shows the pointer and restarts the idle countdown.
    ''' </summary>
    Private Sub PTS1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PTS1.MouseLeave
        Do While Spelers.MouseStatus < 0
            Spelers.MouseStatus = Spelers.ShowCursor(-1)
        Loop
        Mousetimer.Stop()
        ' Stop followed by Start on a Forms timer begins a fresh interval, and DoEvents between
        ' them lets queued messages run first.
        Application.DoEvents()
        Mousetimer.Start()
    End Sub

    ''' <summary>
    ''' Restarts the idle countdown only when MouseStatus is already zero or more.
    ''' </summary>
    Private Sub PTS1_Mouseenter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PTS1.MouseEnter
        If Spelers.MouseStatus > -1 Then
            Do While Spelers.MouseStatus < 0
                Spelers.MouseStatus = Spelers.ShowCursor(-1)
            Loop

            Mousetimer.Stop()
            Application.DoEvents()
            Mousetimer.Start()
        End If
    End Sub

    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Acts only when no closing question, results list or button hover is active and NoMouse
        ' is off.
        If (VraagAfsluiten.Visible Or Uitslagen.Visible Or KeepMatchMouseVisible) = False Then
            If NoMouse = False Then
                ' Any movement restarts the idle countdown, so the pointer is hidden only after a
                ' full interval without movement.
                If Spelers.MouseStatus > -1 Then
                    Mousetimer.Stop()
                    Application.DoEvents()
                    Mousetimer.Start()
                End If
                ' Only movement of more than 5 pixels on either axis from the last stored point
                ' counts: with MouseX at 400, a move to 403 is ignored and MouseX stays 400, while
                ' a move to 407 shows the pointer and stores 407.
                If Cursor.Position.X - MouseX < -5 Or Cursor.Position.X - MouseX > 5 Or Cursor.Position.Y - MouseY < -5 Or Cursor.Position.Y - MouseY > 5 Then
                    MouseX = Cursor.Position.X
                    MouseY = Cursor.Position.Y
                    Do While Spelers.MouseStatus < 0
                        Spelers.MouseStatus = Spelers.ShowCursor(-1)
                    Loop
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Last pointer position that showed the cursor; the 5-pixel test in Me_MouseMove measures from
    ''' here.
    ''' </summary>
    Dim MouseX, MouseY As Int32

    ''' <summary>
    ''' Idle timeout: it stops itself and acts only when no dialog, settings list or hover flag is
    ''' active and MouseStatus is zero or more.
    ''' </summary>
    Private Sub Mousetimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mousetimer.Tick
        Mousetimer.Stop()
        If (MaximumBeurten.Visible = False And AantalTespelenSets.Visible = False And LijstInstellingen.Visible = False And Uitslagen.Visible = False And Dialog1.Visible = False And Clubnaam.Visible = False And Spelers.AfsluitenEntered = False And KeepMouseOn = False And VraagAfsluitenMuisOn = False And Spelers.SpelesLijstMouseOn = False) Then
            If Spelers.MouseStatus > -1 Then
                ' ShowCursor(0) is repeated until MouseStatus drops below zero.
                Do While Spelers.MouseStatus > -1
                    Spelers.MouseStatus = Spelers.ShowCursor(0)
                Loop
                If Afsluiten.Visible = True Then
                    ' NoMouse goes up before SetCursorPos so the move event that call produces
                    ' does not show the pointer again; NomouseTimer then repeats the hiding.
                    NoMouse = True
                    ' The pointer is parked at the start button's horizontal centre, one
                    ' start-button height above the print button's top.
                    SetCursorPos(CInt(BeginKnop.Left + BeginKnop.Width / 2), AfdrukKnop.Top - BeginKnop.Height)
                    NomouseTimer.Start()
                    Exit Sub
                End If
                If Me.Visible = True Then
                    NoMouse = True
                    Application.DoEvents()
                    SetCursorPos(CInt(BeginKnop.Left + BeginKnop.Width / 2), AfdrukKnop.Top - BeginKnop.Height)
                    Application.DoEvents()
                    NomouseTimer.Start()
                End If


            End If
        End If


    End Sub

    Private Sub BeginKnop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeginKnop.Click
        ' Deleting the WedstrijdNotEnded marker first means UitslagOpslaan never sees it on this
        ' path, so HeropenWedstr stays as Spelers set it.
        If File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
            File.Delete(Spelers.TempMap & "WedstrijdNotEnded")
        End If
        Application.DoEvents()
        UitslagOpslaan()
        ' UitslagOpslaan sets NotAllowClosing when the user declines to close unfinished sets; the
        ' flag is used up here and the form stays open.
        If NotAllowClosing = True Then
            NotAllowClosing = False
            Exit Sub
        Else
            Spelers.MatchClosedBeforeEnd = False
            KeepMatchMouseVisible = True
            currentKeys.Clear()
            ' Centres the pointer on the primary screen before the form closes.
            SetCursorPos(Screen.PrimaryScreen.Bounds.Width / 2, Screen.PrimaryScreen.Bounds.Height / 2)
            Application.DoEvents()
            Spelers.resetLijst()
            Spelers.WedstrijdGespeeld = True
            Spelers.SpelerA = SPA.Text
            Spelers.SpelerB = SPB.Text
            Spelers.TeSpelenA = TSPA.Text
            Spelers.TeSpelenB = TSPB.Text
            Spelers.GespeeldeBeurten = Val(BRT.Text)
            ' The loop is inclusive and copies GespeeldeBeurten + 1 entries from index 0: BRT "12"
            ' copies indexes 0 to 12, and a non-numeric BRT gives Val 0, so only index 0 is
            ' copied.
            For i As Integer = 0 To Spelers.GespeeldeBeurten
                Spelers.ResultA(i) = PuntenSA(i)
                Spelers.ResultB(i) = PuntenSB(i)
            Next

            Spelers.TopMost = False
            Spelers.DoNotSave = False
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Ends the NoMouse window opened by NomouseTimer_Tick once its interval has passed.
    ''' </summary>
    Private Sub SetNomouseOff_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetNomouseOff.Tick
        SetNomouseOff.Stop()
        NoMouse = False
    End Sub

    Private Sub NomouseTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NomouseTimer.Tick

        ' Gives up on hiding when the close button or Spelers' close area holds the pointer.
        If KeepMouseOn = True Or Spelers.AfsluitenEntered = True Then
            NomouseTimer.Stop()
            Exit Sub
        End If

        ' While VraagAfsluiten is visible, the timer keeps ticking without acting and retries on
        ' each tick.
        If VraagAfsluiten.Visible = False Then
            NomouseTimer.Stop()
            SetCursorPos(CInt(BeginKnop.Left + BeginKnop.Width / 2), AfdrukKnop.Top - BeginKnop.Height)
            Application.DoEvents()
            Do While Spelers.MouseStatus > -1
                Spelers.MouseStatus = Spelers.ShowCursor(0)
            Loop
            ' SetNomouseOff clears NoMouse later, so the move caused by SetCursorPos does not
            ' count as user movement.
            SetNomouseOff.Start()
        End If
    End Sub
    ''' <summary>
    ''' Saves the finished match to the day's result file and to the per-pair data file; callers
    ''' read NotAllowClosing afterwards to learn whether the user refused to close.
    ''' </summary>
    Sub UitslagOpslaan()
        'Uitslag opslaan
        NormalClosed = True

        ' The marker means the match is not being reopened, so the rewrite branch below is
        ' skipped.
        If File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
            Spelers.HeropenWedstr = False
        End If

        If Spelers.DoNotSave = False And Spelers.SaveNotAllowed = False Then

            ' The question is asked only for set matches from list 10 in which neither player has
            ' won more than half the sets: AantalSets 3 gives 1.5, so a 1-0 score asks and 2-0
            ' does not.
            If Spelers.AantalSets > 1 And Spelers.LijstNummer = 10 Then

                If GewA < Spelers.AantalSets / 2 And GewB < Spelers.AantalSets / 2 And VraagRetten = False Then
                    SetCursorPos(1150 * sVerhh, 500 * sVerhv)
                    TopMost = False
                    KeepMouseOn = True
                    Do While Spelers.MouseStatus < 0
                        Spelers.MouseStatus = Spelers.ShowCursor(-1)
                    Loop

                    VraagAfsluiten.Label1.Text = "Set wedstrijden sluiten?"
                    VraagAfsluiten.ShowDialog()
                    ' Declining sets NotAllowClosing and returns before anything is written;
                    ' VraagRetten is False, so the next attempt asks again.
                    If VraagAfsluiten.DialogResult <> Windows.Forms.DialogResult.OK Then
                        NotAllowClosing = True
                        VraagRetten = False
                        KeepMouseOn = False
                        SetCursorPos(BeginKnop.Left + BeginKnop.Width / 2, VolgendeSetKnop.Top - VolgendeSetKnop.Height)
                        Application.DoEvents()
                        KeepMatchMouseVisible = False
                        VraagAfsluiten.Dispose()
                        Exit Sub
                    Else
                        NotAllowClosing = False
                        VraagAfsluiten.Dispose()
                        KeepMouseOn = False
                        ' Confirming marks the sets as interrupted for Spelers.
                        Spelers.SetsOnderbroken = True

                    End If

                Else
                    Spelers.SetsOnderbroken = False
                End If

            End If

            ' Set after the question so later calls skip it.
            VraagRetten = True
            ' The names are joined by a non-breaking space, the same form written in result
            ' titles, so lines for this pair can be counted later.
            Dim SpelNaam As String = SPA.Text & ChrW(160) & "- " & SPB.Text
            Dim Bestandsnaam As String = ""
            ' Data files go under Wedstrijdbladenmap\SpelsoortNaam\DatumFile\, which is created if
            ' missing, and are named "A - B" plus a suffix chosen below.
            Bestandsnaam = Spelers.Wedstrijdbladenmap & Spelers.SpelsoortNaam & "\" & DatumFile & "\"
            If Not Directory.Exists(Bestandsnaam) Then
                Directory.CreateDirectory(Bestandsnaam)
            End If
            Bestandsnaam = Bestandsnaam & SPA.Text & " - " & SPB.Text
            Dim IsSpelerAnaam As Integer = 0
            'Wedstrijdbladen verzamelen en samenvoegen tot bestand
            If NoWrite = False Then
                NoWrite = True

                ' The result is written only while the start button is shown; MailToSend tells
                ' Spelers that a result is waiting.
                If BeginKnop.Visible = True Then
                    Spelers.MailToSend = True
                    If Not Directory.Exists(Uitslagmap) Then Directory.CreateDirectory(Uitslagmap)
                    TopMost = False
                    KeepMouseOn = True
                    Dim BrtTekst As String = ""
                    If SpelerBVerlies Then
                        ' With SpelerBVerlies set, B's written innings are one fewer, so BRT "25"
                        ' becomes 24.
                        BrtTekst = Val(BRT.Text) - 1
                        ' Only the set that ended without B's last inning; the next set counts in full.
                        SpelerBVerlies = False
                    Else
                        BrtTekst = Val(BRT.Text)
                    End If
                    Dim Wedstrnummer As Integer = 1
                    Dim AWon = False
                    Dim BWon = False
                    Dim winnaar As String = ""
                    Dim WedstrNbr As Integer = 0
                    If MaximumBrt Then
                        ' Under the innings limit the higher points-to-target ratio wins: A with
                        ' 30 of 40 (0.75) against B with 45 of 50 (0.9) gives " 0 - 2", and equal
                        ' ratios give " 1 - 1".
                        If Val(BPA.Text) / Val(TSPA.Text) > Val(BPB.Text) / Val(TSPB.Text) Then
                            winnaar = " 2 - 0"
                        End If
                        If Val(BPA.Text) / Val(TSPA.Text) < Val(BPB.Text) / Val(TSPB.Text) Then
                            winnaar = " 0 - 2"
                        End If
                        If Val(BPA.Text) / Val(TSPA.Text) = Val(BPB.Text) / Val(TSPB.Text) Then
                            winnaar = " 1 - 1"
                        End If
                    Else
                        ' Otherwise a player wins by matching the target exactly; both reaching it
                        ' gives " 1 - 1", and if neither does, winnaar stays empty.
                        If Val(TSPA.Text) = Val(BPA.Text) Then AWon = True
                        If Val(TSPB.Text) = Val(BPB.Text) Then BWon = True

                        If AWon = True And BWon = False Then winnaar = " 2 - 0"
                        If AWon = False And BWon = True Then winnaar = " 0 - 2"
                        If AWon = True And BWon = True Then winnaar = " 1 - 1"
                    End If

                    ' Each field is padded on the right with spaces to at least eight characters
                    ' so the tab-separated columns line up; longer values are left as they are.
                    Dim TS As String = TSPA.Text
                    Do Until TS.Length >= 8
                        TS &= " "
                    Loop
                    Dim TSb As String = TSPB.Text
                    Do Until TSb.Length >= 8
                        TSb &= " "
                    Loop
                    Dim BP As String = BPA.Text
                    Do Until BP.Length >= 8
                        BP &= " "
                    Loop
                    Dim BPbTekst As String = BPB.Text
                    Do Until BPbTekst.Length >= 8
                        BPbTekst &= " "
                    Loop
                    Dim BRTA As String = BRT.Text
                    Do Until BRTA.Length >= 8
                        BRTA &= " "
                    Loop
                    Dim BRTb As String = BrtTekst
                    Do Until BRTb.Length >= 8
                        BRTb &= " "
                    Loop
                    Dim GA As String = GemA.Text
                    Dim GB As String = GemB.Text

                    ' An average without a comma gets ",000" added, so "1" is written as "1,000"
                    ' before padding.
                    If InStr(GA, ",") = 0 Then GA &= ",000"

                    Do Until GA.Length >= 8
                        GA &= " "
                    Loop
                    If InStr(GB, ",") = 0 Then GB &= ",000"
                    Do Until GB.Length >= 8
                        GB &= " "
                    Loop
                    Dim HSATekst As String = HSA.Text
                    Do Until HSATekst.Length >= 8
                        HSATekst &= " "
                    Loop
                    Dim HSBTekst As String = HSB.Text
                    Do Until HSBTekst.Length >= 8
                        HSBTekst &= " "
                    Loop
                    ' The block has four tab-indented lines: the names with the score, the
                    ' TSP/Pnt/Brt/HR/Gem header, then A's row and B's row.
                    Dim WedsTitel As String = vbTab & SPA.Text & ChrW(160) & "- " & SPB.Text & ChrW(160) & " " & winnaar & vbCrLf & vbTab & "TSP" & "    " & vbTab & "Pnt" & "    " & vbTab & "Brt" & "    " & vbTab & "HR" & "     " & vbTab & "Gem" & "    " & vbCrLf & vbTab & TS & vbTab & BP & vbTab & BRTA & vbTab & HSATekst & vbTab & GA & vbCrLf & vbTab & TSb & vbTab & BPbTekst & vbTab & BRTb & vbTab & HSBTekst & vbTab & GB
                    Dim Find As String = ""
                    Dim WedsNummer As Integer = 0
                    Application.DoEvents()

                    ' For a reopened match, the code finds the block numbered HerOpenNummer and
                    ' rewrites the whole file with that block replaced.
                    If Spelers.HeropenWedstr Then
                        Dim WedstrNbrVoor As String
                        If File.Exists(Uitslagmap & Datum) Then
                            ' Setting FileInfo.IsReadOnly to False clears the read-only attribute
                            ' so the file can be rewritten below.
                            My.Computer.FileSystem.GetFileInfo(Uitslagmap & Datum).IsReadOnly = False
                            Using Sr1 As New StreamReader(Uitslagmap & Datum)
                                Do Until Sr1.EndOfStream = True
                                    Find = Sr1.ReadLine
                                    ' A header is a tab, "Wedstrijd", a non-breaking space and a
                                    ' number, padded to fourteen characters; Substring(1, 10) is
                                    ' the label, and the length test protects that substring.
                                    If Find.Length > 10 Then
                                        If Find.Substring(1, 10) = "Wedstrijd" & ChrW(160) Then
                                            Dim vFind() As String = Find.Split(ChrW(160))
                                            vFind(1) = vFind(1).Trim(" "c)
                                            ' WedstrNbr stays 0 when no header carries
                                            ' HerOpenNummer.
                                            If Val(vFind(1)) = Spelers.HerOpenNummer Then
                                                WedstrNbr = Spelers.HerOpenNummer
                                            End If
                                        End If
                                    End If
                                Loop
                            End Using
                            Application.DoEvents()
                        End If
                        Dim Alltext As String = ""
                        Dim InHetBestand As String = ""
                        Dim Found As Boolean = False
                        WedstrNbrVoor = ""
                        Dim Gevonden As Boolean = False
                        Dim Wedstr1 As Integer = 0
                        If File.Exists(Uitslagmap & Datum) Then
                            Using Sr1 As New StreamReader(Uitslagmap & Datum)
                                ' Second pass: Found is True while lines of other blocks are
                                ' copied and False from the matching header up to the next header,
                                ' so the old block's lines are dropped; Gevonden lets the new
                                ' header and WedsTitel go in only once.
                                Do While Sr1.Peek > -1
                                    Find = Sr1.ReadLine
                                    InHetBestand = Find
                                    WedsNummer += 1
                                    If Find.Length > 10 Then
                                        If Find <> "" And Find.Substring(1, 10) = "Wedstrijd" & ChrW(160) Then
                                            Wedstr1 += 1
                                            ' Substring(11, 4) takes up to four digits after the
                                            ' label, and Val ignores the padding, so "3   " gives
                                            ' 3.
                                            Wedstrnummer = Val(Find.Substring(11, 4))
                                            If Wedstrnummer = WedstrNbr Then
                                                Found = False
                                                WedstrNbrVoor = "Wedstrijd" & ChrW(160) & WedstrNbr

                                                Do Until WedstrNbrVoor.Length >= 14
                                                    WedstrNbrVoor &= " "
                                                Loop
                                                WedstrNbrVoor = vbTab & WedstrNbrVoor & vbCrLf & WedsTitel
                                            Else
                                                Found = True
                                            End If
                                        End If
                                    End If
                                    If Found = True Then
                                        If WedsNummer > 1 Then
                                            Alltext = Alltext & vbCrLf & InHetBestand
                                        Else
                                            Alltext = Alltext & vbCrLf & vbCrLf & InHetBestand
                                        End If

                                    Else
                                        If Gevonden = False Then
                                            Gevonden = True
                                            If WedsNummer > 1 Then
                                                Alltext = Alltext & vbCrLf & WedstrNbrVoor & vbCrLf
                                            Else
                                                Alltext = Alltext & WedstrNbrVoor
                                                If Wedstr1 = 1 Then
                                                    Alltext = Alltext & vbCrLf
                                                End If
                                            End If
                                        End If
                                    End If
                                Loop
                            End Using
                            Application.DoEvents()
                        End If
                        ' Anything before the first header is cut off; the cut also removes that
                        ' header's leading tab, which is put back, and trailing line breaks are
                        ' trimmed.
                        Dim WedstBegin As Integer = InStr(Alltext, "Wedstrijd" & ChrW(160), CompareMethod.Text)
                        If WedstBegin > 1 Then
                            Alltext = Alltext.Remove(0, WedstBegin - 1)
                        End If
                        Alltext = vbTab & Alltext
                        Alltext = Alltext.TrimEnd(vbCrLf.ToCharArray())
                        Application.DoEvents()
                        Spelers.SetAttribNormal(Uitslagmap & Datum)
                        Application.DoEvents()
                        ' A StreamWriter without append replaces the file with the rebuilt text,
                        ' and the same text is shown in the results list.
                        Using sw As StreamWriter = New StreamWriter(Uitslagmap & Datum)
                            sw.Write(Alltext)
                            sw.AutoFlush = True
                        End Using
                        Application.DoEvents()
                        Uitslagen.TextBox1.Text = Alltext
                        Application.DoEvents()

                        Dim SpelerA As String = Bestandsnaam & ".dat"
                        ' When recovering, the highest-numbered existing data file for this pair
                        ' up to WedstrNbr is used: WedstrNbr 3 with both "(2).dat" and "(3).dat"
                        ' present picks "(3).dat", and with neither present the plain ".dat" name
                        ' stays.
                        If Spelers.WedstrijdRecover Then
                            Dim BestandsnaamPl As String = ""
                            Dim reeksen As Integer = 1
                            For loopindex As Integer = 2 To WedstrNbr
                                reeksen += 1
                                BestandsnaamPl = Bestandsnaam & "(" & reeksen & ").dat"
                                If System.IO.File.Exists(BestandsnaamPl) Then
                                    SpelerA = BestandsnaamPl
                                End If
                            Next
                        End If
                        ' The last-match data are copied into the chosen file, and that file's
                        ' path is stored in Laatstewedstrijd.dat.
                        If File.Exists(Spelers.LastMatchData) Then
                            Spelers.SetAttribNormal(Spelers.LastMatchData)
                            Application.DoEvents()
                            Using SR As StreamReader = New StreamReader(Spelers.LastMatchData)
                                Using SW As StreamWriter = New StreamWriter(SpelerA)
                                    SW.Write(SR.ReadToEnd)
                                    SW.AutoFlush = True
                                End Using
                            End Using
                            Application.DoEvents()
                        End If

                        Spelers.SetAttribNormal(Spelers.SettingMap & "Laatstewedstrijd.dat")
                        Application.DoEvents()
                        Using SW As StreamWriter = New StreamWriter(Spelers.SettingMap & "Laatstewedstrijd.dat")
                            SW.Write(SpelerA)
                        End Using
                        Application.DoEvents()

                    Else
                        ' New match: the code counts earlier appearances of this pair and the last
                        ' header number, then appends a new block.
                        WedsNummer = 1
                        ' Any exception in this block is caught and ignored, so the method still
                        ' reaches the closing NormalClosed assignment.
                        Try
                            Dim WedNbr As String
                            If File.Exists(Uitslagmap & Datum) Then
                                Using Sr1 As New StreamReader(Uitslagmap & Datum)

                                    Do While Sr1.Peek > -1
                                        Find = Sr1.ReadLine
                                        ' InStr above 1 means the names appear after a line's
                                        ' first character, as in the tab-indented title lines;
                                        ' each hit raises WedsNummer, which picks the data file
                                        ' suffix.
                                        If InStr(Find, SpelNaam, CompareMethod.Text) > 1 Then
                                            WedsNummer += 1
                                        End If

                                        If Find.Length > 10 Then
                                            If Find <> "" And Find.Substring(1, 10) = "Wedstrijd" & ChrW(160) Then
                                                Wedstrnummer = Val(Find.Substring(11, 4))
                                                IsSpelerAnaam += 1
                                            End If
                                        End If
                                    Loop
                                End Using
                                Application.DoEvents()
                            End If
                            ' The new number is the last header's number plus one, or 1 for a file
                            ' without headers; headers 1 and 2 give 3.
                            If IsSpelerAnaam > 0 Then
                                Wedstrnummer = Wedstrnummer + 1
                            End If
                            WedNbr = "Wedstrijd" & ChrW(160) & Wedstrnummer
                            Do Until WedNbr.Length >= 14
                                WedNbr &= " "
                            Loop
                            Application.DoEvents()
                            ' Opening with append set to True keeps the existing blocks, and from
                            ' the second block on two line breaks separate each block from the one
                            ' before.
                            Using sw2 As StreamWriter = New StreamWriter(Uitslagmap & Datum, True)
                                If Wedstrnummer > 1 Then
                                    sw2.Write(vbCrLf & vbCrLf & vbTab & WedNbr & vbCrLf)
                                Else
                                    sw2.Write(vbTab & WedNbr & vbCrLf)
                                End If
                                sw2.Write(WedsTitel)
                                sw2.AutoFlush = True
                            End Using
                            Application.DoEvents()
                            Spelers.CreatedDate = DatumFile
                            Dim LastWedDatabase As String = ""
                            ' The pair's first game of the day uses "A - B.dat", the second "A -
                            ' B(2).dat", and so on.
                            If WedsNummer < 2 Then
                                LastWedDatabase = Bestandsnaam & ".dat"
                            Else
                                LastWedDatabase = Bestandsnaam & "(" & WedsNummer & ").dat"
                            End If

                            If File.Exists(Spelers.LastMatchData) Then
                                Spelers.SetAttribNormal(Spelers.LastMatchData)
                                Application.DoEvents()
                                Using SR As StreamReader = New StreamReader(Spelers.LastMatchData)
                                    Using SW As StreamWriter = New StreamWriter(LastWedDatabase)
                                        SW.Write(SR.ReadToEnd)
                                        SW.AutoFlush = True
                                    End Using
                                End Using
                                Application.DoEvents()
                            End If
                            Spelers.SetAttribNormal(Spelers.SettingMap & "Laatstewedstrijd.dat")
                            Application.DoEvents()
                            Using SW As StreamWriter = New StreamWriter(Spelers.SettingMap & "Laatstewedstrijd.dat")
                                SW.Write(LastWedDatabase)
                            End Using
                            Application.DoEvents()
                        Catch ex As Exception
                        End Try


                    End If
                End If

                NormalClosed = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Runs once per start of ActieTimer: it starts WaitToStartTimer and then stops itself.
    ''' </summary>
    Private Sub ActieTimer_Tick(sender As Object, e As EventArgs) Handles ActieTimer.Tick
        WaitToStartTimer.Start()
        ActieTimer.Stop()
    End Sub

End Class
