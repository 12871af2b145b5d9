' Handles ending and restarting a match on the score board form, and clears key state when a key
' is released. CloseScore and ResetWedstrijd both park the mouse pointer and raise the cursor
' status from Spelers.ShowCursor so the VraagAfsluiten dialog can be used. On cancel they put the
' pointer back at the point near BeginKnop that HideCursor also uses. In set play (LijstNummer
' 10), the wins GewA and GewB are weighed against half of AantalSets to decide whether the set
' match is still open. A WedstrijdNotEnded file in Spelers.TempMap is written or deleted to mark a
' match closed before it ended.
Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Set to True by ResetWedstrijd when a set-play reset counts a played set; it is not read in
    ''' this file.
    ''' </summary>
    Private MatchReset As Boolean
    Private BackKey As Boolean
    ''' <summary>
    ''' Cleared together with the other key flags whenever any key but F5 is released.
    ''' </summary>
    Private KeyIsDown As Boolean
    Private NoCor As Boolean
    Friend NoInPut As Boolean
    Private NoReset As Boolean
    ''' <summary>
    ''' ResetWedstrijd sets both of these to False at the start of every confirmed reset.
    ''' </summary>
    Friend HidelaatseBeurten As Boolean
    Friend HidelaatseBeurten2 As Boolean
    Friend KeyContr As Boolean

    Public Sub CloseScore()
        ' When Endcolor is set, closing is handed to BeginKnop's click handler instead of the
        ' close logic below.
        If Endcolor = True Then
            BeginKnop.PerformClick()
        Else
            TopMost = False
            Spelers.MatchClosedBeforeEnd = False
            ' BRT holds the turn count, and Val turns empty or non-numeric text into 0, so with no
            ' turns played the marker file is deleted rather than written.
            If Val(BRT.Text) = 0 Then
                Spelers.MatchClosedBeforeEnd = False
                If Spelers.LijstNummer = 10 Then
                    Try
                        ' VB's / keeps the fraction, so with AantalSets = 3 the limit is 1.5: one
                        ' win each still counts as interrupted, while two wins by either side do
                        ' not.
                        If Spelers.AantalSets > 0 And GewA < Spelers.AantalSets / 2 And GewB < Spelers.AantalSets / 2 Then
                            Spelers.SetsOnderbroken = True
                        End If

                        If IO.File.Exists(Spelers.TempMap & "WedstrijdNotEnded") = True Then
                            IO.File.Delete(Spelers.TempMap & "WedstrijdNotEnded")
                        End If

                        Application.DoEvents()
                    Catch ex As Exception

                    End Try
                End If

                Spelers.MatchClosedBeforeEnd = False
                Application.DoEvents()
            ElseIf Spelers.LijstNummer = 10 Then

                ' With turns played in set play, the marker is rewritten as an empty file only
                ' when NPA is hidden and no side holds a majority of sets.
                If NPA.Visible = False And Spelers.AantalSets > 0 And GewA < Spelers.AantalSets / 2 And GewB < Spelers.AantalSets / 2 Then
                    Spelers.SetsOnderbroken = True
                    Spelers.SetAttribNormal(Spelers.TempMap & "WedstrijdNotEnded")
                    Application.DoEvents()
                    Using sw As New IO.StreamWriter(Spelers.TempMap & "WedstrijdNotEnded")
                    End Using
                End If

                ' Set for every set-play close with turns played, even when the marker file was
                ' not written.
                Spelers.MatchClosedBeforeEnd = True
            End If

            ' A confirmation is asked only when NPA or BRT reads nonzero; otherwise the block is
            ' skipped and the form closes through the code after it.
            If Val(NPA.Text) <> 0 Or Val(BRT.Text) <> 0 Then

                SetCursorPos((Screen.PrimaryScreen.Bounds.Width / 2) + 360 * sVerhh, (Screen.PrimaryScreen.Bounds.Height / 2) + 66 * sVerhv)

                Application.DoEvents()
                VraagAfsluitenMuisOn = True
                SetCursorPos(1150 * sVerhh, 500 * sVerhv)
                ' The mouse timers are stopped here and are not restarted anywhere in this method.
                Mousetimer.Stop()
                NomouseTimer.Stop()
                MouseHideTimer.Stop()
                Application.DoEvents()

                ' ShowCursor(-1) is called until the status it returns is no longer negative,
                ' however many times it was lowered before.
                While Spelers.MouseStatus < 0
                    Spelers.MouseStatus = Spelers.ShowCursor(-1)
                End While

                VraagAfsluiten.ShowDialog()

                ' Any result other than OK cancels the close: the status is driven below zero
                ' again, the pointer returns to BeginKnop's center one button height above
                ' AfdrukKnop, and the form stays open.
                If VraagAfsluiten.DialogResult <> Windows.Forms.DialogResult.OK Then
                    VraagAfsluiten.Dispose()
                    VraagAfsluiten.Close()
                    KeepMatchMouseVisible = False

                    While Spelers.MouseStatus > -1
                        Spelers.MouseStatus = Spelers.ShowCursor(0)
                    End While

                    SetCursorPos(CInt(BeginKnop.Left + BeginKnop.Width / 2), AfdrukKnop.Top - BeginKnop.Height)
                    Application.DoEvents()
                    VraagAfsluitenMuisOn = False
                    Return
                Else
                    SetCursorPos(CInt(Screen.PrimaryScreen.Bounds.Width / 2), CInt(Screen.PrimaryScreen.Bounds.Height / 2))
                    Application.DoEvents()
                    VraagAfsluiten.Dispose()
                    VraagAfsluiten.Close()
                    Application.DoEvents()
                    KeepMatchMouseVisible = False
                    currentKeys.Clear()
                    Spelers.resetLijst()
                    Application.DoEvents()

                    ' SluitenMetAfsluitknop decides whether the status is left non-negative or
                    ' driven below zero when the form closes.
                    If SluitenMetAfsluitknop = True Then
                        While Spelers.MouseStatus < 0
                            Spelers.MouseStatus = Spelers.ShowCursor(-1)
                        End While
                    Else
                        While Spelers.MouseStatus > -1
                            Spelers.MouseStatus = Spelers.ShowCursor(0)
                        End While
                    End If

                    Spelers.DoNotSave = False
                    Application.DoEvents()
                    Close()
                    Exit Sub
                End If
            End If

            ' Reached only when NPA and BRT both read zero; it repeats the confirmed-close cleanup
            ' without showing the dialog.
            Application.DoEvents()
            currentKeys.Clear()
            SetCursorPos(CInt(Screen.PrimaryScreen.Bounds.Width / 2), CInt(Screen.PrimaryScreen.Bounds.Height / 2))
            Application.DoEvents()
            VraagAfsluiten.Dispose()
            VraagAfsluiten.Close()
            VraagAfsluitenMuisOn = False
            KeepMatchMouseVisible = False
            Spelers.resetLijst()
            Application.DoEvents()
            ' Setting TopMost to True and then back to False brings the Spelers form to the front
            ' without leaving it topmost.
            Spelers.TopMost = True
            Application.DoEvents()
            Spelers.TopMost = False

            If SluitenMetAfsluitknop = True Then
                While Spelers.MouseStatus < 0
                    Spelers.MouseStatus = Spelers.ShowCursor(-1)
                End While
            Else
                While Spelers.MouseStatus > -1
                    Spelers.MouseStatus = Spelers.ShowCursor(0)
                End While
            End If

            Spelers.DoNotSave = False
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation and, on OK, stores the current result through UitslagOpslaan, then
    ''' clears the board. In set play with more than one set, a side with more than half the sets (2
    ''' of 3, since 2 &gt; 1.5) makes it return after the dialog without saving or clearing;
    ''' otherwise GespeeldeSets is counted up.
    ''' </summary>
    Public Sub ResetWedstrijd()
        Spelers.HeropenWedstr = False

        Try
            SetCursorPos(1150 * sVerhh, 500 * sVerhv)
            TopMost = False
            KeepMouseOn = True

            While Spelers.MouseStatus < 0
                Spelers.MouseStatus = Spelers.ShowCursor(-1)
            End While

            VraagRetten = True
            VraagAfsluiten.Label1.Text = "Wedstrijd resetten?"
            VraagAfsluiten.ShowDialog()

            ' Unlike the cancel path in CloseScore, the cursor status raised above is not lowered
            ' here.
            If VraagAfsluiten.DialogResult <> Windows.Forms.DialogResult.OK Then
                VraagAfsluiten.Dispose()
                KeepMouseOn = False
                SetCursorPos(CInt(BeginKnop.Left + BeginKnop.Width / 2), AfdrukKnop.Top - BeginKnop.Height)
                Application.DoEvents()
                KeepMatchMouseVisible = False
                Return
            Else
                VraagAfsluiten.Dispose()
                KeepMouseOn = False

                If Spelers.LijstNummer = 10 And Spelers.AantalSets > 1 Then
                    If GewA > Spelers.AantalSets / 2 Or GewB > Spelers.AantalSets / 2 Then
                        Exit Sub
                    Else
                        GespeeldeSets += CByte(1)
                        MatchReset = True
                    End If
                End If

                Try
                    ' The marker file is removed only outside set play; in set play it is kept
                    ' across a reset.
                    If Spelers.LijstNummer <> 10 Then
                        If IO.File.Exists(Spelers.TempMap & "WedstrijdNotEnded") = True Then
                            IO.File.Delete(Spelers.TempMap & "WedstrijdNotEnded")
                        End If
                    End If
                Catch ex As Exception

                End Try

                Application.DoEvents()
                HidelaatseBeurten = False
                HidelaatseBeurten2 = False
                Spelers.WedstrijdGespeeld = True
                Spelers.SpelerA = SPA.Text
                Spelers.SpelerB = SPB.Text
                Spelers.TeSpelenA = TSPA.Text
                Spelers.TeSpelenB = TSPB.Text
                Spelers.GespeeldeBeurten = CType(Val(BRT.Text), Short)

                ' The bound is inclusive, so GespeeldeBeurten + 1 entries are copied: 12 turns
                ' copies indices 0 to 12.
                For num As Integer = 0 To Spelers.GespeeldeBeurten
                    Spelers.ResultA(num) = PuntenSA(num)
                    Spelers.ResultB(num) = PuntenSB(num)
                Next

                currentKeys.Clear()
                Application.DoEvents()
                ' The scores must be in Spelers before UitslagOpslaan runs and before the arrays
                ' and labels below are cleared.
                UitslagOpslaan()
                NoWrite = False
                Application.DoEvents()
                currentKeys.Clear()
                AfdrukKnop.Visible = False
                BeginKnop.Visible = False
                Endcolor = False
                ' ReDim without Preserve drops every earlier per-turn score; the new arrays hold
                ' indices 0 to 1000.
                ReDim PuntenSA(1000)
                ReDim PuntenSB(1000)
                SpelerAUit = False
                SpelerBUit = False
                BRT.Text = CStr(0)
                BPA.Text = CStr(0)
                NPA.Text = CStr(0)
                NPB.Text = CStr(0)
                NPA.Visible = True

                If Spelers.LijstNummer <> 10 Then
                    NPA.BackColor = Color.White
                    NPB.BackColor = Color.Yellow
                Else

                    ' With Kleurwissel, colours follow the parity of GespeeldeSets, which each
                    ' set-play reset raises by one: an even count gives NPA yellow and an odd
                    ' count white, so colours swap between sets.
                    If Spelers.Kleurwissel And GespeeldeSets Mod 2 = 0 Then
                        NPA.BackColor = Color.Yellow
                        NPB.BackColor = Color.White
                    Else
                        NPA.BackColor = Color.White
                        NPB.BackColor = Color.Yellow
                    End If
                End If

                NPA.ForeColor = Color.Red
                NPB.ForeColor = Color.Red
                NPB.Visible = False
                BPB.Text = CStr(0)
                NTMA.Visible = False
                NTMB.Visible = False
                NTMA.Text = CStr(0)
                NTMB.Text = CStr(0)
                HSA.Text = CStr(0)
                HSB.Text = CStr(0)
                GemA.Text = CStr(0)
                GemB.Text = CStr(0)
                PTS1.Text = ""
                PTS2.Text = ""
                PTS3.Text = ""
                PTS4.Text = ""
                PTS5.Text = ""
                PBS1.Text = ""
                PBS2.Text = ""
                PBS3.Text = ""
                PBS4.Text = ""
                PBS5.Text = ""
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
                Shield1.Visible = True
                Shield2.Visible = True
                Shield3.Visible = True
                Shield4.Visible = True
                BackColor = Color.Black
                SetCursorPos(CInt(BeginKnop.Left + BeginKnop.Width / 2), AfdrukKnop.Top - BeginKnop.Height)
                Application.DoEvents()
                KeepMatchMouseVisible = False
                ' SwitchPlayers runs only after every field and label has been reset.
                SwitchPlayers()
                Application.DoEvents()

                While Spelers.MouseStatus > -1
                    Spelers.MouseStatus = Spelers.ShowCursor(0)
                End While

                NormalClosed = False
            End If
        Catch ex As Exception
            ' Any exception is shown as a message box, and the board keeps whatever part of the
            ' reset had already run.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub HideCursor()
        ' MouseX and MouseY record the same point the pointer is moved to: BeginKnop's horizontal
        ' center, one BeginKnop height above AfdrukKnop's top.
        MouseX = CInt(BeginKnop.Left + BeginKnop.Width / 2)
        MouseY = AfdrukKnop.Top - BeginKnop.Height
        SetCursorPos(CInt(BeginKnop.Left + BeginKnop.Width / 2), AfdrukKnop.Top - BeginKnop.Height)
        Application.DoEvents()

        ' ShowCursor(0) is called until the returned status is negative.
        While Spelers.MouseStatus > -1
            Spelers.MouseStatus = Spelers.ShowCursor(0)
        End While
    End Sub

    Private Sub me_keyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Releasing F5 leaves every flag and currentKeys untouched; releasing any other key clears
        ' all of them at once, including flags for keys still held down.
        If e.KeyCode <> Keys.F5 Then
            Spelers.NoEnter = False
            AltKey = False
            BackKey = False
            KeyIsDown = False
            BlockSwitch = False
            Ckey = False
            NoCor = False
            NoWrite = False
            NoSwitch = False
            NoReset = False
            NoInPut = False
            Mkey = False
            WaitToReset = False
            KeyContr = False
            currentKeys.Clear()
            FirstKeyDown = False
        End If

    End Sub

End Class
