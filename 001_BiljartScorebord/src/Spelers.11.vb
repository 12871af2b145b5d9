' Configures the Spelers form for the chosen game type and handles its settings and close
' controls. LijstOphalen turns the key in Lijst into a storage subfolder, a settings .dat file,
' display names, a turn maximum and a list number, and writes them all to shared variables that
' other code reads. It also builds the caption in CurrentList from MaximumTSBeurten, SELTSPBoard
' and, for sets, AantalSets and OngelijkeBeurten. The settings and close handlers check TextMode
' first and stop with a notice while the list is being edited. Around each modal dialog the mouse
' cursor is forced visible through the ShowCursor counter and hidden again afterwards, and the
' carets of textBox1 to textBox30 are hidden.
Option Compare Text
Option Explicit On

Partial Public Class Spelers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Select Case compares Lijst under Option Compare Text, so the keys match regardless of letter
    ''' case, and a key that matches no case leaves every shared variable untouched. Each branch
    ''' uses one fixed index n, from 1 to 10, into SELTSPBoard and MaximumTSBeurten. It ends by
    ''' copying that maximum into BeurtenMaximum and n into LijstNummer, so the index and
    ''' LijstNummer must stay in step when a branch is added.
    ''' </summary>
    Friend Sub LijstOphalen()
        Select Case Lijst
            Case "KLVrijspel"
                ' OngelijkeBeurten is forced to False for every single-game type; only the Sets
                ' branch keeps whatever value it already has.
                OngelijkeBeurten = False
                ' SetTSPBRT chooses the caption wording below: True gives a fixed count such as "1
                ' beurt", False puts "Max" in front of it.
                SetTSPBRT = SELTSPBoard(1)
                ' Ring5 is set to True only here and in the Matchtafel Vrijspel branch. Andere
                ' copies BelOn5 into it, and the other branches leave its earlier value in place.
                Ring5 = True
                WedstrijdOpslagSubMap = WedstrijdOpslagMap + "Klein-Vrijspel\"
                SpelsoortNaam = "Klein-Vrijspel"
                GegevensOpslagBestand = SettingMap + "Klein-Vrijspel.dat"
                Onderdeel = "Kleine tafel Vrijspel"
                ' The first nine branches share these caption rules: a maximum of 0 shows the bare
                ' name, 1 uses the singular "beurt", and any other value the plural. Str puts a
                ' leading space before a positive number, so a maximum of 25 with SetTSPBRT False
                ' yields "Kleine tafel Vrijspel Max  25 beurten", with two spaces before 25.
                If MaximumTSBeurten(1) = 0 Then
                    CurrentList.Text = "Kleine tafel Vrijspel"
                Else
                    If MaximumTSBeurten(1) = 1 Then
                        If SetTSPBRT Then
                            CurrentList.Text = "Kleine tafel Vrijspel 1 beurt"
                        Else
                            CurrentList.Text = "Kleine tafel Vrijspel Max 1 beurt"
                        End If
                    Else
                        If SetTSPBRT Then
                            CurrentList.Text = "Kleine tafel Vrijspel " & Str(MaximumTSBeurten(1)) & " beurten"
                        Else
                            CurrentList.Text = "Kleine tafel Vrijspel Max " & Str(MaximumTSBeurten(1)) & " beurten"
                        End If
                    End If
                End If
                BeurtenMaximum = MaximumTSBeurten(1)
                LijstNummer = 1
            Case "KLBand"
                OngelijkeBeurten = False
                SetTSPBRT = SELTSPBoard(2)
                WedstrijdOpslagSubMap = WedstrijdOpslagMap + "Klein-Band\"
                SpelsoortNaam = "Klein-Band"
                GegevensOpslagBestand = SettingMap + "Klein-Band.dat"
                Onderdeel = "Kleine tafel Band"
                If MaximumTSBeurten(2) = 0 Then
                    CurrentList.Text = "Kleine tafel Band"
                Else
                    If MaximumTSBeurten(2) = 1 Then
                        If SetTSPBRT Then
                            CurrentList.Text = "Kleine tafel Band 1 beurt"
                        Else
                            CurrentList.Text = "Kleine tafel Band Max 1 beurt"
                        End If
                    Else
                        If SetTSPBRT Then
                            CurrentList.Text = "Kleine tafel Band " & Str(MaximumTSBeurten(2)) & " beurten"
                        Else
                            CurrentList.Text = "Kleine tafel Band Max " & Str(MaximumTSBeurten(2)) & " beurten"
                        End If
                    End If
                End If
                BeurtenMaximum = MaximumTSBeurten(2)
                LijstNummer = 2
            Case "KLKader"
                OngelijkeBeurten = False
                SetTSPBRT = SELTSPBoard(3)
                WedstrijdOpslagSubMap = WedstrijdOpslagMap + "Klein-Kader\"
                SpelsoortNaam = "Klein-Kader"
                GegevensOpslagBestand = SettingMap + "Klein-Kader.dat"
                Onderdeel = "Kleine tafel Kader"
                If MaximumTSBeurten(3) = 0 Then
                    CurrentList.Text = "Kleine tafel Kader"
                Else
                    If MaximumTSBeurten(3) = 1 Then
                        If SetTSPBRT Then
                            CurrentList.Text = "Kleine tafel Kader 1 beurt"
                        Else
                            CurrentList.Text = "Kleine tafel Kader Max 1 beurt"
                        End If
                    Else
                        If SetTSPBRT Then
                            CurrentList.Text = "Kleine tafel Kader " & Str(MaximumTSBeurten(3)) & " beurten"
                        Else
                            CurrentList.Text = "Kleine tafel Kader Max " & Str(MaximumTSBeurten(3)) & " beurten"
                        End If
                    End If
                End If
                BeurtenMaximum = MaximumTSBeurten(3)
                LijstNummer = 3
            Case "KLDrieband"
                OngelijkeBeurten = False
                SetTSPBRT = SELTSPBoard(4)
                WedstrijdOpslagSubMap = WedstrijdOpslagMap + "Klein-Drieband\"
                SpelsoortNaam = "Klein-Drieband"
                GegevensOpslagBestand = SettingMap + "Klein-Drieband.dat"
                Onderdeel = "Kleine tafel Drieband"
                If MaximumTSBeurten(4) = 0 Then
                    CurrentList.Text = "Kleine tafel Drieband"
                Else
                    If MaximumTSBeurten(4) = 1 Then
                        If SetTSPBRT Then
                            CurrentList.Text = "Kleine tafel Drieband 1 beurt"
                        Else
                            CurrentList.Text = "Kleine tafel Drieband Max 1 beurt"
                        End If
                    Else
                        If SetTSPBRT Then
                            CurrentList.Text = "Kleine tafel Drieband " & Str(MaximumTSBeurten(4)) & " beurten"
                        Else
                            CurrentList.Text = "Kleine tafel Drieband Max " & Str(MaximumTSBeurten(4)) & " beurten"
                        End If
                    End If
                End If
                BeurtenMaximum = MaximumTSBeurten(4)
                LijstNummer = 4
            ' When a turn maximum is set, the caption shortens Matchtafel to MT, as in "MT
            ' Vrijspel 1 beurt", while the caption without a maximum keeps the full name.
            Case "MTVrijspel"
                OngelijkeBeurten = False
                SetTSPBRT = SELTSPBoard(5)
                Ring5 = True
                WedstrijdOpslagSubMap = WedstrijdOpslagMap + "Matchtafel-Vrijspel\"
                SpelsoortNaam = "Matchtafel-Vrijspel"
                Onderdeel = "Matchtafel Vrijspel"
                GegevensOpslagBestand = SettingMap + "Matchtafel-Vrijspel.dat"
                If MaximumTSBeurten(5) = 0 Then
                    CurrentList.Text = "Matchtafel Vrijspel"
                Else
                    If MaximumTSBeurten(5) = 1 Then
                        If SetTSPBRT Then
                            CurrentList.Text = "MT Vrijspel 1 beurt"
                        Else
                            CurrentList.Text = "MT Vrijspel Max 1 beurt"
                        End If
                    Else
                        If SetTSPBRT Then
                            CurrentList.Text = "MT Vrijspel " & Str(MaximumTSBeurten(5)) & " beurten"
                        Else
                            CurrentList.Text = "MT Vrijspel Max " & Str(MaximumTSBeurten(5)) & " beurten"
                        End If
                    End If
                End If
                BeurtenMaximum = MaximumTSBeurten(5)
                LijstNummer = 5
            Case "MTBand"
                OngelijkeBeurten = False
                SetTSPBRT = SELTSPBoard(6)
                WedstrijdOpslagSubMap = WedstrijdOpslagMap + "Matchtafel-Band\"
                SpelsoortNaam = "Matchtafel-Band"
                GegevensOpslagBestand = SettingMap + "Matchtafel-Band.dat"
                Onderdeel = "Matchtafel Band"
                If MaximumTSBeurten(6) = 0 Then
                    CurrentList.Text = "Matchtafel Band"
                Else
                    If MaximumTSBeurten(6) = 1 Then
                        If SetTSPBRT Then
                            CurrentList.Text = "Matchtafel Band 1 beurt"
                        Else
                            CurrentList.Text = "Matchtafel Band Max 1 beurt"
                        End If
                    Else
                        If SetTSPBRT Then
                            CurrentList.Text = "Matchtafel Band " & Str(MaximumTSBeurten(6)) & " beurten"
                        Else
                            CurrentList.Text = "Matchtafel Band Max " & Str(MaximumTSBeurten(6)) & " beurten"
                        End If
                    End If
                End If
                BeurtenMaximum = MaximumTSBeurten(6)
                LijstNummer = 6
            Case "MTKader"
                OngelijkeBeurten = False
                SetTSPBRT = SELTSPBoard(7)
                WedstrijdOpslagSubMap = WedstrijdOpslagMap + "Matchtafel-Kader\"
                SpelsoortNaam = "Matchtafel-Kader"
                GegevensOpslagBestand = SettingMap + "Matchtafel-Kader.dat"
                Onderdeel = "Matchtafel Kader"
                If MaximumTSBeurten(7) = 0 Then
                    CurrentList.Text = "Matchtafel Kader"
                Else
                    If MaximumTSBeurten(7) = 1 Then
                        If SetTSPBRT Then
                            CurrentList.Text = "Matchtafel Kader 1 beurt"
                        Else
                            CurrentList.Text = "Matchtafel Kader Max 1 beurt"
                        End If
                    Else
                        If SetTSPBRT Then
                            CurrentList.Text = "Matchtafel Kader " & Str(MaximumTSBeurten(7)) & " beurten"
                        Else
                            CurrentList.Text = "Matchtafel Kader Max " & Str(MaximumTSBeurten(7)) & " beurten"
                        End If
                    End If
                End If
                BeurtenMaximum = MaximumTSBeurten(7)
                LijstNummer = 7
            Case "MTDrieband"
                OngelijkeBeurten = False
                SetTSPBRT = SELTSPBoard(8)
                WedstrijdOpslagSubMap = WedstrijdOpslagMap + "Matchtafel-Drieband\"
                SpelsoortNaam = "Matchtafel-Drieband"
                GegevensOpslagBestand = SettingMap + "Matchtafel-Drieband.dat"
                Onderdeel = "Matchtafel Drieband"
                If MaximumTSBeurten(8) = 0 Then
                    CurrentList.Text = "Matchtafel Drieband"
                Else
                    If MaximumTSBeurten(8) = 1 Then
                        If SetTSPBRT Then
                            CurrentList.Text = "Matchtafel Drieband 1 beurt"
                        Else
                            CurrentList.Text = "Matchtafel Drieband Max 1 beurt"
                        End If
                    Else
                        If SetTSPBRT Then
                            CurrentList.Text = "Matchtafel Drieband " & Str(MaximumTSBeurten(8)) & " beurten"
                        Else
                            CurrentList.Text = "Matchtafel Drieband Max " & Str(MaximumTSBeurten(8)) & " beurten"
                        End If
                    End If
                End If
                BeurtenMaximum = MaximumTSBeurten(8)
                LijstNummer = 8
            ' Andere takes its subfolder, SpelsoortNaam, Onderdeel and caption from
            ' AndereLijstNaam. It reads and writes the same Andere-spelsoort.dat file whatever
            ' that name is.
            Case "Andere"
                OngelijkeBeurten = False
                SetTSPBRT = SELTSPBoard(9)
                WedstrijdOpslagSubMap = WedstrijdOpslagMap + AndereLijstNaam + "\"
                SpelsoortNaam = AndereLijstNaam
                GegevensOpslagBestand = SettingMap + "Andere-spelsoort.dat"
                Onderdeel = AndereLijstNaam
                If MaximumTSBeurten(9) = 0 Then
                    CurrentList.Text = AndereLijstNaam
                Else
                    If MaximumTSBeurten(9) = 1 Then
                        If SetTSPBRT Then
                            CurrentList.Text = AndereLijstNaam & " 1 beurt"
                        Else
                            CurrentList.Text = AndereLijstNaam & " Max 1 beurt"
                        End If
                    Else
                        If SetTSPBRT Then
                            CurrentList.Text = AndereLijstNaam & " " & Str(MaximumTSBeurten(9)) & " beurten"
                        Else
                            CurrentList.Text = AndereLijstNaam & " Max " & Str(MaximumTSBeurten(9)) & " beurten"
                        End If
                    End If
                End If
                BeurtenMaximum = MaximumTSBeurten(9)
                ' Here Ring5 follows BelOn5 instead of being forced to True, so it can be off for
                ' this type.
                Ring5 = BelOn5
                LijstNummer = 9
            ' Sets does not reset OngelijkeBeurten, so the value set elsewhere chooses between
            ' "zonder nabeurt" (True) and "met nabeurt" (False). Both arms of the following If
            ' pick the same Sets subfolder.
            Case "Sets"
                SetTSPBRT = SELTSPBoard(10)
                If OngelijkeBeurten Then
                    WedstrijdOpslagSubMap = WedstrijdOpslagMap + "Sets\"
                Else
                    WedstrijdOpslagSubMap = WedstrijdOpslagMap + "Sets\"
                End If
                SpelsoortNaam = "Sets"
                GegevensOpslagBestand = SettingMap + "Sets.dat"
                Onderdeel = "Sets"
                ' An AantalSets below 2, including 0 or a negative value, is clamped to 1 before
                ' the caption uses it.
                If AantalSets < 2 Then
                    AantalSets = 1
                End If
                ' With one set the caption depends only on OngelijkeBeurten; SetTSPBRT and
                ' MaximumTSBeurten(10) do not change it.
                If AantalSets = 1 Then
                    If SetTSPBRT Then
                        If MaximumTSBeurten(10) = 1 Then
                            If OngelijkeBeurten Then
                                CurrentList.Text = "Sets zonder nabeurt"
                            Else
                                CurrentList.Text = "Sets met nabeurt"
                            End If
                        Else
                            If OngelijkeBeurten Then
                                CurrentList.Text = "Sets zonder nabeurt"
                            Else
                                CurrentList.Text = "Sets met nabeurt"
                            End If
                        End If
                    Else
                        If OngelijkeBeurten Then
                            CurrentList.Text = "Sets zonder nabeurt"
                        Else
                            CurrentList.Text = "Sets met nabeurt"
                        End If
                    End If
                Else
                    ' For several sets the numbers are joined with &, so no leading space appears.
                    ' AantalSets 3 and a maximum of 1, with SetTSPBRT True and OngelijkeBeurten
                    ' False, give "3 Sets naar 1 beurt met nabeurt".
                    If MaximumTSBeurten(10) = 1 Then
                        If OngelijkeBeurten Then
                            If SetTSPBRT Then
                                CurrentList.Text = AantalSets & " Sets naar 1 beurt zonder nabeurt"
                            Else
                                CurrentList.Text = AantalSets & " Sets naar Max 1 beurt zonder nabeurt"
                            End If
                        Else
                            If SetTSPBRT Then
                                CurrentList.Text = AantalSets & " Sets naar 1 beurt met nabeurt"
                            Else
                                CurrentList.Text = AantalSets & " Sets naar Max 1 beurt met nabeurt"
                            End If
                        End If
                    Else
                        ' With SetTSPBRT True and a maximum above 1, the wording differs by
                        ' nabeurt. A maximum of 20 gives "3 Sets met nabeurt naar 20 beurten" but
                        ' "3 Sets zonder nabeurt - Max 20 beurten", and a maximum of 0 drops the
                        ' turn part.
                        If SetTSPBRT Then
                            If OngelijkeBeurten Then
                                If MaximumTSBeurten(10) = 0 Then
                                    CurrentList.Text = AantalSets & " Sets zonder nabeurt"
                                Else
                                    CurrentList.Text = AantalSets & " Sets zonder nabeurt" & " - Max " & MaximumTSBeurten(10) & " beurten"
                                End If
                            Else
                                If MaximumTSBeurten(10) = 0 Then
                                    CurrentList.Text = AantalSets & " Sets met nabeurt"
                                Else
                                    CurrentList.Text = AantalSets & " Sets met nabeurt" & " naar " & MaximumTSBeurten(10) & " beurten"
                                End If
                            End If
                        Else
                            ' With SetTSPBRT False, both nabeurt variants use the "- Max n
                            ' beurten" suffix whenever n is not 0.
                            If MaximumTSBeurten(10) = 0 Then
                                If OngelijkeBeurten Then
                                    CurrentList.Text = AantalSets & " Sets zonder nabeurt"
                                Else
                                    CurrentList.Text = AantalSets & " Sets met nabeurt"
                                End If
                            Else
                                If OngelijkeBeurten Then
                                    CurrentList.Text = AantalSets & " Sets zonder nabeurt" & " - Max " & MaximumTSBeurten(10) & " beurten"
                                Else
                                    CurrentList.Text = AantalSets & " Sets met nabeurt" & " - Max " & MaximumTSBeurten(10) & " beurten"
                                End If
                            End If
                        End If
                    End If
                End If
                BeurtenMaximum = MaximumTSBeurten(10)
                LijstNummer = 10
        End Select
    End Sub

    ''' <summary>
    ''' Opens the Settings dialog unless the list is in edit mode. Afterwards it reloads the list if
    ''' the dialog reported external changes, then restores the cursor, NumLock and the form's
    ''' position in front.
    ''' </summary>
    Private Sub SettingsKnop_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsKnop.Click
        Dim xx As Int32
        ' While TextMode is set, only a notice is shown. The loop after it expects textBox1 to
        ' textBox30 to exist directly in Me.Controls, since DirectCast is applied to each lookup
        ' by name.
        If TextMode Then
            Popup.Label1.Text = "Lijst staat nog op bewerken"
            Application.DoEvents()
            Popup.ShowDialog()
            Popup.Dispose()
            For xx = 1 To 30
                Ttextboxstring = "textBox" & xx
                TtextBox = DirectCast(Me.Controls(Ttextboxstring), TextBox)
                ' HideCaret acts on each box's window handle, and a SelectionLength of 0 removes
                ' any highlighted text.
                HideCaret(TtextBox.Handle)
                TtextBox.SelectionLength = 0
            Next
            Exit Sub
        End If
        SpelesLijstMouseOn = True
        Me.Cursor = Cursors.WaitCursor
        ' ShowCursor changes a display counter and returns its new value, and the cursor is
        ' visible only while that counter is 0 or more. Looping until MouseStatus reaches 0 makes
        ' it visible however many hides were stacked; from -3 it takes three calls.
        Do Until MouseStatus >= 0
            MouseStatus = ShowCursor(True)
        Loop
        Settings.ShowDialog()
        Settings.Dispose()
        Application.DoEvents()
        ' Laadlijst and resetLijst run only when ExternBeheerGebruikt was set during the dialog.
        ' The flag is cleared afterwards either way, so the next visit starts from False.
        If ExternBeheerGebruikt Then
            Laadlijst()
            resetLijst()
        End If
        ExternBeheerGebruikt = False
        ' GetKeyState has its low bit set when NumLock is toggled on. 0 and -128 both have that
        ' bit clear, which means NumLock is off, so a synthesized press and release turns it back
        ' on.
        If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
            keybd_event(VK_NUMLOCK, 0, 0, 0)
            keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
        End If
        ' Restoring cur replaces the wait cursor set before the dialog.
        Me.Cursor = cur
        SpelesLijstMouseOn = False
        ' The reverse loop drives the counter down to -1 or below, which hides the cursor again.
        Do Until MouseStatus <= -1
            MouseStatus = ShowCursor(False)
        Loop
        For xx = 1 To 30
            Ttextboxstring = "textBox" & xx
            TtextBox = DirectCast(Me.Controls(Ttextboxstring), TextBox)
            HideCaret(TtextBox.Handle)
        Next
        ' Turning TopMost on and off around DoEvents brings the form back in front after the modal
        ' dialog without leaving it permanently on top.
        Me.TopMost = True
        Application.DoEvents()
        Me.TopMost = False
        ' FromSetting is set before CaretOffTimer starts, so the timer's first tick already sees
        ' it True.
        FromSetting = True
        CaretOffTimer.Start()
    End Sub
    ''' <summary>
    ''' Acts as a one-shot delay: the timer stops itself on its first tick and clears NoAction and
    ''' NoClikOnList, so those flags stay set for one interval after the timer is started.
    ''' </summary>
    Private Sub ActionTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BoardActionTimer.Tick
        BoardActionTimer.Stop()
        NoAction = False
        NoClikOnList = False
    End Sub

    ''' <summary>
    ''' Entering the AfsluitClicker area reveals the Afsluiten control and makes the cursor visible.
    ''' Scorebord.Mousetimer is stopped here and restarted only when the mouse leaves Afsluiten, not
    ''' AfsluitClicker.
    ''' </summary>
    Private Sub AfsluitClicker_Mouseenter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfsluitClicker.MouseEnter
        AfsluitenEntered = True
        Scorebord.Mousetimer.Stop()
        AfsluitClicker.BackColor = Color.Blue
        Afsluiten.Visible = True
        Application.DoEvents()
        Do Until MouseStatus >= 0
            MouseStatus = ShowCursor(True)
        Loop
    End Sub
    ''' <summary>
    ''' Undoes the hover state. It is wired to Afsluiten, the control shown on enter, so moving off
    ''' the revealed control hides it again.
    ''' </summary>
    Private Sub afsluiten_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Afsluiten.MouseLeave
        AfsluitenEntered = False
        AfsluitClicker.BackColor = Color.Transparent
        Afsluiten.Visible = False
        Scorebord.Mousetimer.Start()
    End Sub

    ''' <summary>
    ''' Both close controls use this method. It refuses while the list is being edited and can make
    ''' a backup first. Every Me.Close call in it comes right after PreventClosing is set to False
    ''' and Programclose to True.
    ''' </summary>
    Sub AfsluitenClick()
        If TextMode Then
            AfsluitClicker.BackColor = Color.Transparent
            Afsluiten.Visible = False
            Popup.Label1.Text = "Lijst staat nog op bewerken"
            Application.DoEvents()
            Popup.ShowDialog()
            Popup.Dispose()
            Dim xx As Int32
            For xx = 1 To 30
                Ttextboxstring = "textBox" & xx
                TtextBox = DirectCast(Me.Controls(Ttextboxstring), TextBox)
                HideCaret(TtextBox.Handle)
                TtextBox.SelectionLength = 0
            Next
            AfsluitClicker.BackColor = Color.Transparent
            Afsluiten.Visible = False
            Exit Sub
        End If
        ' ClosePressed stays True on every path that reaches Me.Close. It is reset only when
        ' closing is abandoned after a backup that was not made.
        ClosePressed = True
        AfsluitClicker.BackColor = Color.Transparent
        Afsluiten.Visible = False
        ' SetCursorPos moves the pointer to screen point (200, 0) before any backup runs.
        SetCursorPos(200, 0)
        Application.DoEvents()
        ' After AutoBackup returns, the rest of this block decides what to do from NoUSB and
        ' BackupCreated.
        If AutoMatischeBackup Or SendBackup Then
            AutoBackup()
            Dialog3.Dispose()
            ' Dialog3's text and width depend on NoUSB: 1200 wide for the missing-drive text and
            ' 900 for the general failure text. The labels are set even when the dialog is not
            ' shown afterwards.
            If NoUSB Then
                Dialog3.Width = 1200
                Dialog3.Label1.Text = "Geen Back-up station aangesloten" & Space(5) & "kan backup niet maken"
            Else
                Dialog3.Label1.Text = "Back-up kon niet gemaakt worden"
                Dialog3.Width = 900
            End If
            ' The question is asked when there is no drive or no backup. OK closes at once, while
            ' any other answer falls through to the BackupCreated check below.
            If NoUSB Or Not BackupCreated Then
                Dialog3.Label2.Text = "Scorebord afsluiten zonder back-up te maken?"
                Scorebord.Mousetimer.Stop()
                Do Until MouseStatus >= 0
                    MouseStatus = ShowCursor(True)
                Loop
                If Dialog3.ShowDialog = Windows.Forms.DialogResult.OK Then
                    AfsluitClicker.BackColor = Color.Transparent
                    PreventClosing = False
                    Programclose = True
                    Me.Close()
                    Exit Sub
                End If
            End If
            ' This check also runs after a declined dialog, so with NoUSB True but BackupCreated
            ' True the form still closes.
            If BackupCreated Then
                AfsluitClicker.BackColor = Color.Transparent
                PreventClosing = False
                Programclose = True
                Me.Close()
                Exit Sub
            End If
            ' Reaching this point means no backup was made and the user declined, so closing is
            ' abandoned. The press and hover flags are reset and the carets hidden, and the form
            ' stays open.
            ClosePressed = False
            AfsluitenEntered = False
            Dim tx As Int32
            For tx = 1 To 30
                Ttextboxstring = "textBox" & tx
                TtextBox = DirectCast(Me.Controls(Ttextboxstring), TextBox)
                HideCaret(TtextBox.Handle)
                TtextBox.SelectionLength = 0
            Next
            Exit Sub
        End If
        ' When neither AutoMatischeBackup nor SendBackup is set, the form closes without a backup
        ' step.
        Application.DoEvents()
        PreventClosing = False
        Programclose = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicks on Afsluiten and on AfsluitClicker both take the same path through AfsluitenClick.
    ''' </summary>
    Private Sub Afsluiten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Afsluiten.Click
        AfsluitenClick()
    End Sub

    Private Sub AfsluitClicker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfsluitClicker.Click
        AfsluitenClick()
    End Sub

End Class
