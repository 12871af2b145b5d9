' Manages the player list form: it resets the scoreboard form and loads the two selected players
' into it, clears the list back to row 1, keeps the mouse cursor visible when the pointer moves,
' blinks the current row, and opens the help, results and list-settings dialogs only when the list
' is not in text-edit mode. All state is passed through shared variables (SelectedTextbox,
' SelectedName, SelectedTSP, TextMode, MouseStatus, MouseX/MouseY, DataWritten, DubbeleNaam), not
' through parameters. SetDatum fills WedstrijdDatum and BestandsDatum, which Openscorebord copies
' into the scoreboard, so it has to run first for the date to be current. Several paths set
' TopMost to True and then back to False with DoEvents in between, which raises the form to the
' front without keeping it pinned there. resetLijst ends by starting CaretOffTimer, whose tick
' moves focus to TextBox1 and hides the caret once the reset has been painted.
Imports System.Threading

Partial Public Class Spelers
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Puts the scoreboard in a fresh-match state (counters at 0, point labels empty and visible,
    ''' black background) and shows it with Opacity 0. Nothing in this method raises the opacity
    ''' again.
    ''' </summary>
    Public Sub Openscorebord()
        Scorebord.Opacity = 0
        Application.DoEvents()
        WinSpA = False
        WinSpB = False
        Me.TopMost = False
        Dim tellerA As Byte
        tellerA = 0
        Scorebord.BeginKnop.Visible = False
        Scorebord.Endcolor = False
        ' ReDim without Preserve throws away the previous match's per-turn points; each array gets
        ' indices 0 to 1000.
        ReDim Scorebord.PuntenSA(1000)
        ReDim Scorebord.PuntenSB(1000)
        GespeeldeBeurten = 0
        WedstrijdGespeeld = False
        SpelerA = ""
        SpelerB = ""
        TeSpelenA = ""
        TeSpelenB = ""
        Scorebord.Datum = WedstrijdDatum
        Scorebord.DatumFile = BestandsDatum
        ' This line only ever sets the flag to True, so when BeurtenMaximum is 0 or less,
        ' MaximumBrt keeps whatever value it already had.
        If BeurtenMaximum > 0 Then Scorebord.MaximumBrt = True
        Scorebord.SpelerAUit = False
        Scorebord.SpelerBUit = False
        Scorebord.BRT.Text = 0
        Scorebord.BPA.Text = 0
        Scorebord.NPA.Text = 0
        Scorebord.NPB.Text = 0
        ' The two sides start out unequal: NPA is visible and NPB is hidden.
        Scorebord.NPA.Visible = True
        Scorebord.NPA.BackColor = Color.White
        Scorebord.NPA.ForeColor = Color.Red
        Scorebord.NPB.Visible = False
        Scorebord.NPB.BackColor = Color.White
        Scorebord.NPB.ForeColor = Color.Red
        Scorebord.BPB.Text = 0
        Scorebord.NTMA.Visible = False
        Scorebord.NTMB.Visible = False
        Scorebord.NTMA.Text = 0
        Scorebord.NTMB.Text = 0
        Scorebord.HSA.Text = 0
        Scorebord.HSB.Text = 0
        Scorebord.GemA.Text = 0
        Scorebord.GemB.Text = 0
        Scorebord.PTS1.Text = ""
        Scorebord.PTS2.Text = ""
        Scorebord.PTS3.Text = ""
        Scorebord.PTS4.Text = ""
        Scorebord.PTS5.Text = ""
        Scorebord.PBS1.Text = ""
        Scorebord.PBS2.Text = ""
        Scorebord.PBS3.Text = ""
        Scorebord.PBS4.Text = ""
        Scorebord.PBS5.Text = ""
        Scorebord.PTS1.Visible = True
        Scorebord.PTS2.Visible = True
        Scorebord.PTS3.Visible = True
        Scorebord.PTS4.Visible = True
        Scorebord.PTS5.Visible = True
        Scorebord.PBS1.Visible = True
        Scorebord.PBS2.Visible = True
        Scorebord.PBS3.Visible = True
        Scorebord.PBS4.Visible = True
        Scorebord.PBS5.Visible = True
        Scorebord.BackColor = Color.Black

        ' The reversed scan goes from row 30 down to row 1, so the selected row with the highest
        ' number becomes player A instead of the lowest.
        If ReversedClicks = True Then

            For Teller = 30 To 1 Step -1

                Ttextboxstring = "textBox" & Teller

                TtextBox = DirectCast(Me.Controls.Item(Ttextboxstring), TextBox)

                TTSPBoxstring = "TSP" & Teller

                TTSPbox = DirectCast(Me.Controls.Item(TTSPBoxstring), TextBox)
                ' The first selected row sets tellerA to 1, and the If below it then fires in the
                ' same pass, so that row also fills player B. Every later selected row overwrites
                ' B. For example, with rows 2, 5 and 9 selected in a forward scan, A ends as row 2
                ' and B as row 9. With only one row selected, A and B show the same player.
                If SelectedTextbox(Teller) = True And tellerA = 0 Then
                    tellerA = 1
                    If tellerA = 1 Then
                        Scorebord.SPA.Text = SelectedName(Teller)
                    End If
                    Scorebord.TSPA.Text = SelectedTSP(Teller)
                End If
                If SelectedTextbox(Teller) = True And tellerA = 1 Then

                    Scorebord.SPB.Text = SelectedName(Teller)
                    Scorebord.TSPB.Text = SelectedTSP(Teller)

                End If

            Next Teller
        Else

            For Teller = 1 To 30

                Ttextboxstring = "textBox" & Teller

                TtextBox = DirectCast(Me.Controls.Item(Ttextboxstring), TextBox)

                TTSPBoxstring = "TSP" & Teller

                TTSPbox = DirectCast(Me.Controls.Item(TTSPBoxstring), TextBox)
                If SelectedTextbox(Teller) = True And tellerA = 0 Then
                    tellerA = 1
                    If tellerA = 1 Then
                        Scorebord.SPA.Text = SelectedName(Teller)
                    End If
                    Scorebord.TSPA.Text = SelectedTSP(Teller)
                End If
                If SelectedTextbox(Teller) = True And tellerA = 1 Then

                    Scorebord.SPB.Text = SelectedName(Teller)
                    Scorebord.TSPB.Text = SelectedTSP(Teller)

                End If

            Next Teller
        End If

        ' GetKeyState's low bit is the toggle state and a pressed key adds the sign bit, so 1 and
        ' -127 mean NumLock is on, while 0 and -128 mean it is off. MultiInput forces NumLock on,
        ' and otherwise it is forced off, each time by a synthetic press-and-release. Any other
        ' return value leaves the key alone.
        If MultiInput = True Then
            If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
                keybd_event(VK_NUMLOCK, 0, 0, 0)
                keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
            End If
        Else
            If GetKeyState(VK_NUMLOCK) = 1 Or GetKeyState(VK_NUMLOCK) = -127 Then
                keybd_event(VK_NUMLOCK, 0, 0, 0)
                keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
            End If
        End If
        Application.DoEvents()
        Me.TopMost = False
        Application.DoEvents()
        Heropen = False
        HeropenWedstr = False
        ' BlockLongPress suppresses EnterTimer for one opening only, because it is cleared right
        ' afterwards.
        If BlockLongPress = False Then
            EnterTimer.Start()
        End If
        BlockLongPress = False
        Me.TopMost = False
        ' The flag is set before Show, so it is already True while the scoreboard's show-time code
        ' runs.
        ScorebordIsOpening = True

        Scorebord.Show()
    End Sub

    ''' <summary>
    ''' Returns the list to its unselected state. All 30 rows turn white and lose their stored name
    ''' and selection flag, and row 1 becomes the current row, highlighted light blue. Knipper is
    ''' stopped first so that a blink tick cannot recolour a row during the reset.
    ''' </summary>
    Friend Sub resetLijst()
        Knipper.Stop()
        TextboxKnipper = False
        For Teller = 1 To 30
            Labelstring = "Label" & Teller
            ' The lookup by name expects Label1..Label30 and TextBox1..TextBox30 to be direct
            ' children of the form. If one is missing, DirectCast yields Nothing and the BackColor
            ' assignment below throws.
            Labelbox = DirectCast(Me.Controls.Item(Labelstring), Label)
            Ttextboxstring = "textBox" & Teller
            TtextBox = DirectCast(Me.Controls.Item(Ttextboxstring), TextBox)

            TtextBox.BackColor = Color.White
            Labelbox.BackColor = Color.White
            TtextBox.Select(0, 0)
            TtextBox.SelectionLength = 0
            SelectedName(Teller) = ""
            SelectedTextbox(Teller) = False
        Next
        SelectedTxtbox = TextBox1
        SelectedLabel = Label1
        TextBox1.BackColor = Color.LightBlue
        Label1.BackColor = Color.LightBlue
        Application.DoEvents()

        Keepmouse = False
        ' The current cursor position becomes the reference point for the 5-pixel movement
        ' threshold used by GetMouse and Me_MouseMove.
        MouseX = Cursor.Position.X
        MouseY = Cursor.Position.Y

        Me.TopMost = True
        Application.DoEvents()
        Me.TopMost = False
        ' Focus and caret handling are deferred to a one-shot timer so that they run after the
        ' messages queued by the reset have been processed.
        CaretOffTimer.Start()
    End Sub

    ''' <summary>
    ''' One-shot: the timer stops itself. HideCaret comes after Select because giving TextBox1 focus
    ''' creates its caret.
    ''' </summary>
    Private Sub CaretOffTimer_Tick(sender As Object, e As EventArgs) Handles CaretOffTimer.Tick
        CaretOffTimer.Stop()
        TextBox1.Select()
        TextBox1.Select(0, 0)
        ' Resetting Nr to 0 keeps Knipper_Tick from blinking until Nr rises above 1 again.
        ' FromSetting protects Nr for exactly one tick and is then cleared.
        If FromSetting = False Then Nr = 0
        FromSetting = False

        HideCaret(TextBox1.Handle)
    End Sub

    ''' <summary>
    ''' Does nothing while Keepmouse is True. Outside text mode, every move restarts
    ''' Scorebord.Mousetimer while the cursor counts as shown, unless KeepMouseVisible is set. In
    ''' text mode, the timer is stopped and the cursor is always made visible.
    ''' </summary>
    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Keepmouse = False Then
            If TextMode = False Then
                If MouseStatus > -1 Then
                    Scorebord.Mousetimer.Stop()
                    Application.DoEvents()
                    If KeepMouseVisible = False Then
                        Scorebord.Mousetimer.Start()
                    End If
                End If
                ' A move counts only when either axis differs by more than 5 pixels. For example,
                ' with MouseX at 100, a cursor at 106 triggers and a cursor at 105 does not.
                If Cursor.Position.X - MouseX < -5 Or Cursor.Position.X - MouseX > 5 Or Cursor.Position.Y - MouseY < -5 Or Cursor.Position.Y - MouseY > 5 Then
                    MouseX = Cursor.Position.X
                    MouseY = Cursor.Position.Y
                    ' ShowCursor(-1) passes True, which raises the display counter by one and
                    ' returns the new count. Looping until the count is at least 0 guarantees the
                    ' cursor is visible however many times it was hidden.
                    Do Until MouseStatus >= 0
                        MouseStatus = ShowCursor(-1)
                    Loop
                    Scorebord.Mousetimer.Start()

                    Exit Sub

                End If
            Else
                Scorebord.Mousetimer.Stop()
                Do Until MouseStatus >= 0
                    MouseStatus = ShowCursor(-1)
                Loop

            End If
        End If
    End Sub

    ''' <summary>
    ''' One-shot hand-off: stopping StartTimer before starting WaitTimer means the chain runs once
    ''' per start.
    ''' </summary>
    Private Sub StartTimer_Tick(sender As Object, e As EventArgs) Handles StartTimer.Tick
        StartTimer.Stop()
        WaitTimer.Start()
    End Sub

    Private Sub Knipper_Tick(sender As Object, e As EventArgs) Handles Knipper.Tick
        ' Blinking happens only while TextboxKnipper is set and Nr is greater than 1. When
        ' BackColorA is set, each tick flips the text box between SelectionBoxColor and
        ' SelBackColor. The label copies the text box colour on every tick, whether or not the
        ' colour flipped.
        If TextboxKnipper = True AndAlso Nr > 1 Then
            If BackColorA = True Then
                If SelectedTxtbox.BackColor <> SelectionBoxColor Then
                    SelectedTxtbox.BackColor = SelectionBoxColor
                Else
                    SelectedTxtbox.BackColor = SelBackColor
                End If
            End If
            SelectedLabel.BackColor = SelectedTxtbox.BackColor
        End If
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles Help_Button.Click

        ' BoardActionTimer starts on every click, even when NoClikOnList blocks the rest of the
        ' handler.
        BoardActionTimer.Start()
        If NoClikOnList = False Then
            If TextMode = True Then
                ' While the list is in edit mode, only a notice is shown ("List is still in edit
                ' mode"). Afterwards the caret and the selection are cleared in all 30 rows, so
                ' the click leaves no edit highlight behind.
                Popup.Label1.Text = "Lijst staat nog op bewerken"
                Application.DoEvents()
                Popup.ShowDialog()
                Popup.Dispose()
                For Teller = 1 To 30
                    Ttextboxstring = "textBox" & Teller
                    TtextBox = DirectCast(Me.Controls.Item(Ttextboxstring), TextBox)

                    HideCaret(TtextBox.Handle)
                    TtextBox.SelectionLength = 0
                Next

            Else
                Help.ShowDialog()
                ' Help is modal, so this loop runs only after Help closes. It clears any selection
                ' the dialog's focus changes left in the rows.
                For Teller = 1 To 30

                    Ttextboxstring = "textBox" & Teller
                    TtextBox = DirectCast(Me.Controls.Item(Ttextboxstring), TextBox)
                    TtextBox.Select(0, 0)
                    TtextBox.SelectionLength = 0

                Next
                Help.Dispose()
                HideCaret(TextBox1.Handle)
                Me.TopMost = True
                Application.DoEvents()
                Me.TopMost = False

            End If
        End If

    End Sub

    Private Sub UitslagenKnop_Click(sender As Object, e As EventArgs) Handles UitslagenKnop.Click
        If TextMode = True Then
            ' The same edit-mode guard as the help button: the results are never opened while the
            ' list is being edited.
            Popup.Label1.Text = "Lijst staat nog op bewerken"
            Application.DoEvents()
            Popup.ShowDialog()
            Popup.Dispose()
            For Teller = 1 To 30
                Ttextboxstring = "textBox" & Teller
                TtextBox = DirectCast(Me.Controls.Item(Ttextboxstring), TextBox)

                HideCaret(TtextBox.Handle)
                TtextBox.SelectionLength = 0
            Next
        Else
            OpenUitslagen()
        End If
    End Sub
    ''' <summary>
    ''' Runs only when DataWritten and DubbeleNaam are both False; otherwise the call does nothing,
    ''' with no message. Before the dialog, the cursor is forced visible and the wait cursor is
    ''' applied to the dialog and its direct child controls. Opacity 0 makes it open invisible.
    ''' After the dialog closes, resetLijst clears the player selection.
    ''' </summary>
    Public Sub OpenUitslagen()
        If DataWritten = False And DubbeleNaam = False Then
            Scorebord.Mousetimer.Stop()
            Application.DoEvents()
            Do Until MouseStatus >= 0
                MouseStatus = ShowCursor(-1)
            Loop
            Uitslagen.Cursor = Cursors.WaitCursor
            For Each ctl As Control In Uitslagen.Controls
                ctl.Cursor = Cursors.WaitCursor
            Next
            Uitslagen.Opacity = 0
            Uitslagen.ShowDialog()
            Uitslagen.Dispose()
            Me.TopMost = True
            Application.DoEvents()
            Me.TopMost = False
            resetLijst()
        End If
    End Sub

    ''' <summary>
    ''' One-shot startup step. When SPLtime is below 3, the UI thread blocks for one second before
    ''' the splash screen is disposed. Form.Opacity is clamped to the range 0 to 1, so 100 makes the
    ''' list fully opaque.
    ''' </summary>
    Private Sub OpacityTimer_Tick(sender As Object, e As EventArgs) Handles OpacityTimer.Tick


        OpacityTimer.Stop()
        If SplashScreen.SPLtime < 3 Then
            Threading.Thread.Sleep(1000)
        End If
        SplashScreen.Dispose()
        Application.DoEvents()
        Me.Opacity = 100
        Me.TopMost = True
        Application.DoEvents()
        Me.TopMost = False
        Application.DoEvents()

    End Sub

    Private Sub CurrentList_Click(sender As Object, e As EventArgs) Handles CurrentList.Click
        KlikCurrentList()
    End Sub

    ''' <summary>
    ''' First the edit-mode guard, which exits after the notice. Then the same
    ''' DataWritten/DubbeleNaam guard as OpenUitslagen.
    ''' </summary>
    Public Sub KlikCurrentList()
        If TextMode = True Then
            Popup.Label1.Text = "Lijst staat nog op bewerken"
            Application.DoEvents()
            Popup.ShowDialog()
            Popup.Dispose()
            For Teller = 1 To 30
                Ttextboxstring = "textBox" & Teller
                TtextBox = DirectCast(Me.Controls.Item(Ttextboxstring), TextBox)

                HideCaret(TtextBox.Handle)
                TtextBox.SelectionLength = 0
            Next
            Exit Sub
        End If

        If DataWritten = False And DubbeleNaam = False Then
            Application.DoEvents()
            Scorebord.Mousetimer.Stop()
            Do Until MouseStatus >= 0
                MouseStatus = ShowCursor(-1)
            Loop

            LijstInstellingen.ShowDialog()

            LijstInstellingen.Dispose()

            ' DubbeleNaam is read after CheckLijst, so if it is True by then, the current
            ' selection is kept instead of being reset.
            CheckLijst()
            If DubbeleNaam = False Then
                resetLijst()
            End If
            Me.TopMost = True
            Application.DoEvents()
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Uses the same 5-pixel threshold as Me_MouseMove but does not restart Scorebord.Mousetimer,
    ''' so it only updates the reference point and reveals the cursor.
    ''' </summary>
    Public Sub GetMouse()

        If Cursor.Position.X - MouseX < -5 Or Cursor.Position.X - MouseX > 5 Or Cursor.Position.Y - MouseY < -5 Or Cursor.Position.Y - MouseY > 5 Then

            MouseX = Cursor.Position.X
            MouseY = Cursor.Position.Y

            Do Until MouseStatus >= 0
                MouseStatus = ShowCursor(-1)
            Loop

        End If

    End Sub

    ''' <summary>
    ''' Mouse moves over a text box go to the text box, not to the form, so each row needs its own
    ''' handler to reveal the cursor. In text mode the handler does nothing, which keeps the user's
    ''' edit selection intact.
    ''' </summary>
    Private Sub TextBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseMove
        If TextMode = True Then
        Else
            TextBox1.SelectionLength = 0
            TextBox29.SelectionLength = 0
            GetMouse()
        End If
    End Sub

    ''' <summary>
    ''' TextBox2 through TextBox30 follow the same pattern: outside text mode, clear the row's own
    ''' selection and then call GetMouse.
    ''' </summary>
    Private Sub TextBox2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox2.MouseMove
        If TextMode = True Then Exit Sub
        TextBox2.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox3_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox3.MouseMove
        If TextMode = True Then Exit Sub
        TextBox3.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox4_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox4.MouseMove
        If TextMode = True Then Exit Sub
        TextBox4.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox5_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox5.MouseMove
        If TextMode = True Then Exit Sub
        TextBox5.SelectionLength = 0
        GetMouse()
    End Sub


    Private Sub TextBox6_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox6.MouseMove
        If TextMode = True Then Exit Sub
        TextBox6.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox7_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox7.MouseMove
        If TextMode = True Then Exit Sub
        TextBox7.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox8_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox8.MouseMove
        If TextMode = True Then Exit Sub
        TextBox8.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox9_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox9.MouseMove
        If TextMode = True Then Exit Sub
        TextBox9.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox10_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox10.MouseMove
        If TextMode = True Then Exit Sub
        TextBox10.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox11_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox11.MouseMove
        If TextMode = True Then Exit Sub
        TextBox11.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox12_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox12.MouseMove
        If TextMode = True Then Exit Sub
        TextBox12.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox13_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox13.MouseMove
        If TextMode = True Then Exit Sub
        TextBox13.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox14_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox14.MouseMove
        If TextMode = True Then Exit Sub
        TextBox14.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox15_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox15.MouseMove
        If TextMode = True Then Exit Sub
        TextBox15.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox16_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox16.MouseMove
        If TextMode = True Then Exit Sub
        TextBox16.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox17_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox17.MouseMove
        If TextMode = True Then Exit Sub
        TextBox17.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox18_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox18.MouseMove
        If TextMode = True Then Exit Sub
        TextBox18.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox19_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox19.MouseMove
        If TextMode = True Then Exit Sub
        TextBox19.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox20_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox20.MouseMove
        If TextMode = True Then Exit Sub
        TextBox20.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox21_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox21.MouseMove
        If TextMode = True Then Exit Sub
        TextBox21.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox22_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox22.MouseMove
        If TextMode = True Then Exit Sub
        TextBox22.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox23_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox23.MouseMove
        If TextMode = True Then Exit Sub
        TextBox23.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox24_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox24.MouseMove
        If TextMode = True Then Exit Sub
        TextBox24.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox25_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox25.MouseMove
        If TextMode = True Then Exit Sub
        TextBox25.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox26_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox26.MouseMove
        If TextMode = True Then Exit Sub
        TextBox26.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox27_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox27.MouseMove
        If TextMode = True Then Exit Sub
        TextBox27.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox28_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox28.MouseMove
        If TextMode = True Then Exit Sub
        TextBox28.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox29_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox29.MouseMove
        If TextMode = True Then Exit Sub
        TextBox29.SelectionLength = 0
        GetMouse()
    End Sub

    Private Sub TextBox30_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox30.MouseMove
        If TextMode = True Then Exit Sub
        TextBox30.SelectionLength = 0
        GetMouse()
    End Sub

    ''' <summary>
    ''' Hours 0 to 6 count as the previous day, so a match played after midnight keeps the evening's
    ''' date. For example, at 02:30 the previous day is used, and at 07:00 the current day.
    ''' </summary>
    Public Sub SetDatum()
        Dim vmdatum As Date

        Dim Tijd As Byte
        Tijd = DateTime.Now.Hour
        If Tijd < 7 And Tijd >= 0 Then
            vmdatum = Now().Date.AddDays(-1)
        Else
            vmdatum = Now().Date
        End If

        ' The quoted slashes are literal, so the culture's date separator cannot change them. They
        ' are then turned into dashes, giving dd-MM-yyyy.
        WedstrijdDatum = vmdatum.Date.ToString("dd'/'MM'/'yyyy")
        WedstrijdDatum = WedstrijdDatum.Replace("/", "-")
        ExcelOpslagFile = WedstrijdDatum & ".csv"
        ' BestandsDatum is copied before ".txt" is appended, so it has no extension, while
        ' ExcelOpslagFile gets ".csv" and WedstrijdDatum gets ".txt".
        BestandsDatum = WedstrijdDatum
        WedstrijdDatum &= ".txt"

    End Sub

End Class
