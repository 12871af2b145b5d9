' Handles opening the scoreboard from the player list, the keyboard and remote keys, switching the
' 30-row list between edit and view mode, and saving the list. A click on OpenScore and Enter both
' lead to ScorebordOpenen, which may ask through Dialog3 whether an interrupted match or set
' series is dropped or reopened before it calls Openscorebord. PressTextModeKnop toggles TextMode;
' on leaving edit mode it checks every row, stops at the first duplicate name or bad points value,
' and otherwise locks the rows and calls UpdateLijst. Flags latched in Me_KeyDown are cleared in
' Me_keyUp. Option Compare Text makes every string comparison with = in this class ignore letter
' case.
Option Compare Text
Imports System.Threading
Imports System.IO
Partial Public Class Spelers
    Inherits System.Windows.Forms.Form

    Private Sub OpenScore_Click(sender As System.Object, e As System.EventArgs) Handles OpenScore.Click
        ' BoardActionTimer is started on every click, even when NoClikOnList keeps the scoreboard
        ' from opening.
        BoardActionTimer.Start()
        If NoClikOnList = False Then
            ScorebordOpenen()
        End If
    End Sub
    ''' <summary>
    ''' There are three outcomes when an interrupted match or set series is found. Confirming the
    ''' loss twice falls through to Openscorebord. Declining the loss and accepting the reopen
    ''' question writes the marker files and starts HerstartTimer. Declining both calls resetLijst.
    ''' Every path that returns early skips Openscorebord.
    ''' </summary>
    Public Sub ScorebordOpenen()
        Dim WedstrijdVerloren As Boolean
        If TextMode = True Then
            Popup.Label1.Text = "Lijst staat nog op bewerken"
            Application.DoEvents()
            Popup.ShowDialog()
            Popup.Dispose()
            ' After the popup, the caret is hidden and the selection cleared in all 30 name boxes,
            ' so no row looks editable while the list is still in edit mode.
            For n = 1 To 30
                Ttextboxstring = "textBox" & n
                TtextBox = CType(Controls(Ttextboxstring), TextBox)
                HideCaret(TtextBox.Handle)
                TtextBox.SelectionLength = 0
            Next
            Exit Sub
        Else
            TextMode = False
            ' This branch runs only when TextMode is False, and the button is given its "enable
            ' editing" look before anything else is shown.
            TextModeKnop.BackColor = Color.Lime
            TextModeKnop.ForeColor = Color.Black
            TextModeKnop.Text = "Lijst bewerken inschakelen"
            Application.DoEvents()
            ' Unless Nr equals 2, the popup is shown with whatever text it already holds, and
            ' focus returns to the end of TextBox1. TopMost is set True and then False to bring
            ' the form forward without leaving it on top.
            If Not Nr = 2 Then
                Scorebord.Mousetimer.Stop()
                Popup.ShowDialog()
                Popup.Dispose()
                TextBox1.Focus()
                TextBox1.Select(TextBox1.TextLength, 0)
                TopMost = True
                Application.DoEvents()
                TopMost = False
                HideCaret(TextBox1.Handle)
                Exit Sub
            End If
            WedstrijdVerloren = False
            Knipper.Stop()
            TopMost = False
            ' The WedstrijdNotEnded file in TempMap triggers the questions on its own, even when
            ' both flags are False.
            If MatchClosedBeforeEnd = True Or SetsOnderbroken = True Or File.Exists(TempMap & "WedstrijdNotEnded") Then
                Application.DoEvents()
                Dialog3.SelectButtonNee = True
                If SetsOnderbroken = False Then
                    Dialog3.Width = 1100
                    Dialog3.Label1.Text = "Laatste wedstrijd werd voor het wedstrijdeinde afgesloten"
                    Dialog3.Label2.Text = "Wil je doorgaan en voorgaande wedstrijd verwijderen?"
                Else
                    Dialog3.Width = 850
                    Dialog3.Label1.Text = "De reeks sets werd onderbroken"
                    Dialog3.Label2.Text = "Wil je doorgaan en de reeks sets afsluiten?"
                End If
                Scorebord.Mousetimer.Stop()
                ' Calls ShowCursor until MouseStatus is no longer negative before the dialog
                ' opens. The same loop recurs before each later point where the user has to use
                ' the mouse.
                Do While MouseStatus < 0
                    MouseStatus = Spelers.ShowCursor(-1)
                Loop
                Dialog3.ShowDialog()
                ' Only OK on the first question marks the match or sets as to be lost, and it
                ' carries the dialog's NoEnterFromDialog into NoEnter.
                If Dialog3.DialogResult = DialogResult.OK Then
                    NoEnter = Dialog3.NoEnterFromDialog
                    WedstrijdVerloren = True
                End If
                Dialog3.Dispose()
                ' Second confirmation: anything but OK sets WedstrijdVerloren back to False, which
                ' sends the flow to the reopen question below.
                If WedstrijdVerloren = True Then
                    Dialog3.SelectButtonNee = True
                    If SetsOnderbroken = False Then
                        Dialog3.Width = 1300
                        Dialog3.Label1.Text = "Deze wedstrijd gaat verloren bij het starten van de volgende wedstrijd"
                        Dialog3.Label2.Text = "Ben je zeker dat deze wedstrijd mag verloren gaan?"
                    Else
                        Dialog3.Width = 1315
                        Dialog3.Label1.Text = "De stand van sets wordt gereset bij het starten van de volgende wedstrijd"
                        Dialog3.Label2.Text = "Ben je zeker dat de sets mogen gereset worden?"
                    End If
                    Dialog3.ShowDialog()
                    If Not Dialog3.DialogResult = DialogResult.OK Then WedstrijdVerloren = False
                    Dialog3.Dispose()
                End If
                If WedstrijdVerloren = False Then
                    If SetsOnderbroken = False Then
                        Dialog3.SelectButtonNee = True
                        Dialog3.Width = 800
                        Dialog3.Label1.Text = "Wil je deze wedstrijd opnieuw openen?"
                        Dialog3.Label2.Text = "Het scorebord wordt gereset (duurt even)"
                    Else
                        ' SelectButtonNee is False only for the set question, so the two reopen
                        ' questions open with different preset buttons.
                        Dialog3.SelectButtonNee = False
                        Dialog3.Width = 800
                        Dialog3.Label1.Text = "Wil je de laatste set opnieuw openen?"
                        Dialog3.Label2.Text = "Het scorebord wordt gereset (duurt even)"
                    End If
                    Dialog3.ShowDialog()
                    If Dialog3.DialogResult = DialogResult.OK Then
                        Dialog3.Dispose()
                        ' Reopening writes empty WedstrijdNotEnded and F8Start files in TempMap. A
                        ' StreamWriter that writes nothing creates or truncates the file to zero
                        ' length. SetAttribNormal is called before each write, as before every
                        ' file write in this class. The method then returns and leaves the rest to
                        ' HerstartTimer.
                        PreventClosing = False
                        SetAttribNormal(TempMap & "WedstrijdNotEnded")
                        Application.DoEvents()
                        Using writer As StreamWriter = New StreamWriter(TempMap & "WedstrijdNotEnded")
                        End Using
                        SetAttribNormal(TempMap & "F8Start")
                        Application.DoEvents()
                        Using writer As StreamWriter = New StreamWriter(TempMap & "F8Start")
                        End Using
                        Application.DoEvents()
                        HerstartTimer.Start()
                        Exit Sub
                    End If
                    ' The user refused both the loss and the reopen, so the list is reset and the
                    ' scoreboard stays closed.
                    Dialog3.Dispose()
                    resetLijst()
                    Exit Sub
                End If
            End If
        End If
        ' Reached either when no interrupted match or set series was found, or when the user
        ' confirmed twice that it may be lost.
        Application.DoEvents()
        Openscorebord()
    End Sub

    ''' <summary>
    ''' The keys of the keyboard and the remote that ProcessCmdKey passes on. Held keys latch the flags that Me_keyUp
    ''' clears: Ctrl (CoKey: Ctrl+F6 or Ctrl+6 closes, Ctrl+1 is help), the keypad dot or Delete (Skey: then Up gets the
    ''' last match back, Right closes), minus (SBClose: then Left closes without shutting the PC down) and B (Key66: up,
    ''' done on release through NoUp). Enter starts the match of the two chosen players; pressed twice within
    ''' DubbelClickTime on a name it shows that player's history. Nothing is done while NoAction, NoClikOnList or
    ''' EnterTimer hold the keys back, or while the list is edited.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' F5 is ignored here and in Me_keyUp, so pressing or releasing it leaves all latched flags
        ' as they are.
        If e.KeyCode = Keys.F5 Or NoAction Or NoClikOnList Or EnterTimer.Enabled Or TextMode Then Exit Sub
        Select Case e.KeyCode
            Case Keys.ControlKey
                CoKey = True
            Case Keys.Decimal, Keys.Delete
                Skey = True
                ' The empty GetLastMatchBack marker is written as soon as the key goes down,
                ' before any Up press that follows.
                SetAttribNormal(TempMap & "GetLastMatchBack")
                File.WriteAllText(TempMap & "GetLastMatchBack", "")
            Case Keys.Subtract, Keys.OemMinus
                SBClose = True
            Case Keys.F6, Keys.D6
                ' Both F6 and the digit 6 close only with Ctrl, taken either from the latched
                ' CoKey or from the event's own modifier; F6 alone does nothing.
                If CoKey Or e.Control Then AfsluitenClick()
            Case Keys.F1, Keys.D1
                ' F1 alone opens help, while the digit 1 needs CoKey latched from an earlier Ctrl
                ' press.
                If e.KeyCode = Keys.F1 Or CoKey Then HelpButton_Click(Help_Button, EventArgs.Empty)
            Case Keys.B, Keys.NumPad8
                Key66 = True
                NoUp = True
            Case Keys.NumPad2, Keys.Escape, Keys.ShiftKey
                GoDown()
            Case Keys.PageDown, Keys.NumPad6
                GoRight()
            Case Keys.PageUp, Keys.NumPad4
                GoLeft()
            Case Keys.Enter
                ' BlockScoreStart stays True until the next key-up, so auto-repeat from a held
                ' Enter cannot call ScorebordOpenen twice. Otherwise the first Enter sets
                ' SingleKeyPressed and starts DubbelClickTime, and a second Enter while
                ' SingleKeyPressed is still True stops the timer and calls WieNogTegenWie.
                If Nr = 2 And Not BlockScoreStart Then
                    BlockScoreStart = True
                    NoEnter = True
                    Scorebord.FirstKeyDown = True
                    ScorebordOpenen()
                ElseIf SingleKeyPressed Then
                    DubbelClickTime.Stop()
                    SingleKeyPressed = False
                    WieNogTegenWie()
                Else
                    SingleKeyPressed = True
                    DubbelClickTime.Start()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Releasing any key except F5 clears every latched flag, so combinations such as Ctrl+F6 work
    ''' only while Ctrl is still held. GoUp for B or NumPad8 runs here on release, through NoUp, and
    ''' not on the press.
    ''' </summary>
    Private Sub Me_keyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If Not e.KeyCode = Keys.F5 Then
            Backkey = False
            SBClose = False
            CoKey = False
            NoAction = False
            Skey = False
            BlockScoreStart = False
            Key66 = False
            If NoUp = True Then
                NoUp = False
                GoUp()
            End If
            Typing = False
            WaitToStart = False
        End If
        Exit Sub
    End Sub
    Private Sub TextModeKnop_Click(sender As System.Object, e As System.EventArgs) Handles TextModeKnop.Click
        ' The click is ignored while MouseStatus is below zero.
        If MouseStatus > -1 Then
            PressTextModeKnop()
        End If
    End Sub
    Public Sub PressTextModeKnop()
        ' PreventClosing is raised when automatic mail or backup is on; ScorebordOpenen lowers it
        ' again on the reopen path.
        If AutoMail = True Or AutoMatischeBackup = True Then PreventClosing = True
        Scorebord.KeepMouseOn = False
        SpelesLijstMouseOn = False
        ' SwitchToTextMode, raised by the bad-points path below, forces this press to leave edit
        ' mode whatever TextMode holds, and is cleared at once.
        If SwitchToTextMode = True Then
            TextMode = False
        Else
            TextMode = Not TextMode
        End If
        SwitchToTextMode = False
        Knipper.Stop()
        Scorebord.Mousetimer.Stop()
        Do While MouseStatus < 0
            MouseStatus = Spelers.ShowCursor(-1)
        Loop
        If TextMode = True Then
            ' The low bit of GetKeyState shows whether NumLock is toggled on. The even results 0
            ' and -128 mean off, so a synthetic press and release through keybd_event turns it on
            ' for editing. The check at the end of the method for 1 or -127 turns it off again.
            If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
                keybd_event(VK_NUMLOCK, 0, 0, 0)
                keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
            End If
            ' A password is asked only when UserPW is set and LijstNummer is below 9. Under Option
            ' Compare Text the comparison ignores case. On a mismatch edit mode stays off and the
            ' method returns before any row is unlocked.
            If UserPW = True And LijstNummer < 9 Then
                UserPasw.ShowDialog()
                If Not UserPasw.PWText.Text = UserCode Then
                    TextMode = False
                    TextBox1.SelectionLength = 0
                    TextBox29.SelectionLength = 0
                    UserPasw.Dispose()
                    Popup.Label1.Text = "Fout wachtwoord"
                    Application.DoEvents()
                    Popup.ShowDialog()
                    Popup.Dispose()
                    Exit Sub
                Else
                    UserPasw.Dispose()
                End If
            End If
            TextModeKnop.BackColor = Color.Red
            TextModeKnop.ForeColor = Color.White
            TextModeKnop.Text = "Lijst bewerken uitschakelen"
            Application.DoEvents()
            ' The controls of each row are looked up in Controls by their name and row number. The
            ' focused row gets a light blue highlight, a non-empty non-numeric points box turns
            ' aqua with its number label, the selection state is cleared, and both boxes become
            ' writable.
            For n = 1 To 30
                Labelstring = "Label" & n
                Labelbox = CType(Controls(Labelstring), Label)
                Labelnummerstring = "LabelN" & n
                LabelNr = CType(Controls(Labelnummerstring), Label)
                Ttextboxstring = "textBox" & n
                TtextBox = CType(Controls(Ttextboxstring), TextBox)
                TTSPBoxstring = "TSP" & n
                TTSPbox = CType(Controls(TTSPBoxstring), TextBox)
                ShowCaret(TtextBox.Handle)
                ShowCaret(TTSPbox.Handle)
                If TtextBox.Focused = True Then
                    TtextBox.BackColor = Color.LightBlue
                    Labelbox.BackColor = Color.LightBlue
                Else
                    TtextBox.BackColor = Color.White
                    Labelbox.BackColor = Color.White
                End If
                If Not IsNumeric(TTSPbox.Text) And Not TTSPbox.Text = "" Then
                    TTSPbox.BackColor = Color.Aqua
                    TTSPbox.ForeColor = Color.Black
                    LabelNr.BackColor = Color.Aqua
                Else
                    TTSPbox.BackColor = Color.White
                    TTSPbox.ForeColor = Color.Black
                End If
                LabelNr.BackColor = TTSPbox.BackColor
                SelectedName(n) = ""
                SelectedTextbox(n) = False
                SelectedTxtbox = Nothing
                SelectedLabel = Nothing
                TtextBox.ReadOnly = False
                TTSPbox.ReadOnly = False
            Next n
            Nr = 0
            ShowCaret(TextBox1.Handle)
            ShowCaret(TSP1.Handle)
            TextBox1.SelectionLength = 0
            TextBox29.SelectionLength = 0
            Exit Sub
        Else
            ' Leaving edit mode checks rows 1 to 30 in order. The first failure shows a message,
            ' sets TextMode back to True and returns, with the earlier rows already locked.
            BackColorA = False
            For n = 1 To 30
                Labelstring = "Label" & n
                Labelbox = CType(Controls(Labelstring), Label)
                Labelnummerstring = "LabelN" & n
                LabelNr = CType(Controls(Labelnummerstring), Label)
                Ttextboxstring = "textBox" & n
                TtextBox = CType(Controls(Ttextboxstring), TextBox)
                TTSPBoxstring = "TSP" & n
                TTSPbox = CType(Controls(TTSPBoxstring), TextBox)
                TtextBox.BackColor = Color.White
                Labelbox.BackColor = Color.White
                TtextBox.Text = TtextBox.Text.TrimStart()
                TtextBox.Text = TtextBox.Text.TrimEnd()
                ' DubbeleNaam is cleared on the first row checked, so this early check runs only
                ' for that row, and only when the previous attempt stopped on a duplicate name.
                If DubbeleNaam = True Then
                    DubbeleNaam = False
                    For z = 1 To 30
                        If Not n = z Then
                            Ttextboxstring2 = "textBox" & z
                            TtextBox2 = CType(Controls(Ttextboxstring2), TextBox)
                            ' Names clash regardless of case, for example "Jan" and "JAN", and
                            ' empty names never clash.
                            If UCase(TtextBox.Text) = UCase(TtextBox2.Text) And TtextBox.Text <> "" Then
                                TextMode = True
                                DubbeleNaam = True
                                Dialog2.Label1.Text = "Identieke spelersnamen"
                                Dialog2.Label2.Text = TtextBox2.Text
                                TtextBox.BackColor = Color.Yellow
                                TtextBox2.BackColor = Color.Yellow
                                Dialog2.ShowDialog()
                                Dialog2.Dispose()
                                TopMost = True
                                Application.DoEvents()
                                TopMost = False
                                Exit Sub
                            End If
                        End If
                    Next z
                End If
                ' In VB And binds tighter than Or, so a value fails when it is non-empty and not
                ' numeric, contains "." or ",", or is exactly "0", "00" or "000". For example, ""
                ' and "25" pass, while "2,5", "abc" and "00" fail.
                If Not IsNumeric(TTSPbox.Text) And Not TTSPbox.Text = "" Or (InStr(TTSPbox.Text, ".") > 0) Or (InStr(TTSPbox.Text, ",") > 0) Or TTSPbox.Text = "0" Or TTSPbox.Text = "00" Or TTSPbox.Text = "000" Then 'fout te spelen score
                    Do While MouseStatus < 0
                        MouseStatus = Spelers.ShowCursor(-1)
                    Loop
                    ' The splash screen is waited on if SPLtime is below 3, then disposed, and the
                    ' form is brought forward before the message is shown.
                    If SplashScreen.SPLtime < 3 Then Thread.Sleep(1000)
                    SplashScreen.Dispose()
                    Application.DoEvents()
                    Opacity = 100
                    Application.DoEvents()
                    TopMost = True
                    Application.DoEvents()
                    TopMost = False
                    Application.DoEvents()
                    Popup.Label1.Text = "Te spelen punten fout!"
                    Application.DoEvents()
                    Popup.ShowDialog()
                    Popup.Dispose()
                    TTSPbox.Select()
                    TTSPbox.BackColor = Color.Aqua
                    TTSPbox.ForeColor = Color.Black
                    LabelNr.BackColor = Color.Aqua
                    TextMode = True
                    TextModeKnop.BackColor = Color.Red
                    TextModeKnop.ForeColor = Color.White
                    TextModeKnop.Text = "Lijst bewerken uitschakelen"
                    ' SwitchToTextMode is raised and all 30 rows are made writable again,
                    ' including rows already locked in this pass, so the user can correct the
                    ' value and the next press leaves edit mode.
                    SwitchToTextMode = True
                    For m = 1 To 30
                        Ttextboxstring2 = "textBox" & m
                        TtextBox2 = CType(Controls(Ttextboxstring2), TextBox)
                        TTSPBoxstring = "TSP" & m
                        TTSPbox = CType(Controls(TTSPBoxstring), TextBox)
                        TtextBox2.ReadOnly = False
                        TTSPbox.ReadOnly = False
                    Next m
                    Scorebord.Mousetimer.Stop()
                    Do While MouseStatus < 0
                        MouseStatus = Spelers.ShowCursor(-1)
                    Loop
                    Application.DoEvents()
                    Exit Sub
                End If
                ' Row n is compared with each of the other 29 names. A match colours both name
                ' boxes and both labels yellow, focuses the other box, keeps edit mode on and
                ' returns before row n is locked.
                Dim lbl As Label
                Dim label1string As String = ""
                DubbeleNaam = False
                Labelnummerstring = "LabelN" & n
                LabelNr = CType(Controls(Labelnummerstring), Label)
                Ttextboxstring = "textBox" & n
                TtextBox = CType(Controls(Ttextboxstring), TextBox)
                For i = 1 To 30
                    If Not n = i Then
                        Ttextboxstring2 = "textBox" & i
                        TtextBox2 = CType(Controls(Ttextboxstring2), TextBox)
                        label1string = "Label" & i
                        lbl = CType(Controls(label1string), Label)
                        If UCase(TtextBox.Text) = UCase(TtextBox2.Text) And TtextBox.Text <> "" Then
                            Do While MouseStatus < 0
                                MouseStatus = Spelers.ShowCursor(-1)
                            Loop
                            If SplashScreen.SPLtime < 3 Then Thread.Sleep(1000)
                            SplashScreen.Dispose()
                            Application.DoEvents()
                            Opacity = 100
                            Application.DoEvents()
                            TopMost = True
                            Application.DoEvents()
                            TopMost = False
                            Application.DoEvents()
                            TextMode = True
                            DubbeleNaam = True
                            Dialog2.Label1.Text = "Identieke spelersnamen"
                            Dialog2.Label2.Text = TtextBox2.Text
                            TtextBox2.Focus()
                            TtextBox.BackColor = Color.Yellow
                            TtextBox2.BackColor = Color.Yellow
                            Labelbox.BackColor = Color.Yellow
                            lbl.BackColor = Color.Yellow
                            Dialog2.ShowDialog()
                            Dialog2.Dispose()
                            Scorebord.Mousetimer.Stop()
                            SpelesLijstMouseOn = True
                            Scorebord.Mousetimer.Stop()
                            Do While MouseStatus < 0
                                MouseStatus = Spelers.ShowCursor(-1)
                            Loop
                            Exit Sub
                        End If
                    End If
                Next i
                ' Row n passed both checks, so its colours are reset and both boxes are locked.
                TTSPbox.BackColor = Color.White
                TTSPbox.ForeColor = Color.Black
                LabelNr.BackColor = TTSPbox.BackColor
                TtextBox.ReadOnly = True
                TTSPbox.ReadOnly = True
            Next n
            ' UpdateLijst is reached only after all 30 rows pass; the list then returns to view
            ' mode with TextBox1 highlighted and no caret shown.
            UpdateLijst()


            TextModeKnop.BackColor = Color.Lime
            TextModeKnop.ForeColor = Color.Black
            TextModeKnop.Text = "Lijst bewerken inschakelen"
            TextBox1.Select()
            TextBox1.BackColor = Color.LightBlue
            Label1.BackColor = Color.LightBlue
            TextBox1.Select(0, 0)
            HideCaret(TextBox1.Handle)
            Application.DoEvents()
        End If
        ' Only a successful leave reaches this point, since every other path returns earlier; an
        ' odd GetKeyState result means NumLock is on, and it is toggled off again.
        If GetKeyState(VK_NUMLOCK) = 1 Or GetKeyState(VK_NUMLOCK) = -127 Then
            keybd_event(VK_NUMLOCK, 0, 0, 0)
            keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Compares each row with NamenChecklist and TSPChecklist, ignoring case, and stores the
    ''' current texts in them. The file is rewritten only if some row differs, so changing "jan" to
    ''' "Jan" updates the checklists but writes nothing. The file holds 60 lines, the name and then
    ''' the points for rows 1 to 30, and DataWritten stays True while this runs.
    ''' </summary>
    Public Sub UpdateLijst()
        DataWritten = True
        Dim DataChanged As Boolean = False
        Application.DoEvents()
        For i = 1 To 30
            Ttextboxstring = "textBox" & i
            TtextBox = CType(Controls(Ttextboxstring), TextBox)
            TTSPBoxstring = "TSP" & i
            TTSPbox = CType(Controls(TTSPBoxstring), TextBox)
            If Not UCase(TtextBox.Text) = UCase(NamenChecklist(i)) Then DataChanged = True
            If Not UCase(TTSPbox.Text) = UCase(TSPChecklist(i)) Then DataChanged = True
            NamenChecklist(i) = TtextBox.Text
            TSPChecklist(i) = TTSPbox.Text
        Next i
        Application.DoEvents()
        If DataChanged = True Then
            SetAttribNormal(GegevensOpslagBestand)
            Application.DoEvents()
            ' A new StreamWriter replaces the whole file, so it never holds lines from an older
            ' list.
            Using writer As StreamWriter = New StreamWriter(GegevensOpslagBestand)
                For i = 1 To 30
                    Ttextboxstring = "textBox" & i
                    TtextBox = CType(Controls(Ttextboxstring), TextBox)
                    TTSPBoxstring = "TSP" & i
                    TTSPbox = CType(Controls(TTSPBoxstring), TextBox)
                    writer.WriteLine(TtextBox.Text)
                    writer.WriteLine(TTSPbox.Text)
                Next i
            End Using
        End If
        Application.DoEvents()
        DataWritten = False
    End Sub

End Class
