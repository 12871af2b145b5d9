' Handles clicks and key presses on a settings form where each game row has an index (1 to 10) and
' a handler acts only when the shared field Sel holds its own row index. The handlers flip per-row
' flags (SetShotTimer, setMax) and form-wide flags (OngelijkeBrt, Setbalkleur, Bel5,
' Spelers.SetTSPBRT), and they show each flag's state with a tick image or a label colour.
' SetDefaultColor resets every row label to LightCyan and disables the numeric inputs, so a
' handler's yellow marks which option is active. The bell label for row 9 depends on
' Spelers.BellOn, setMax(9) and AndereNum. Option Compare Text makes the string comparisons below
' case-insensitive.
Option Compare Text

Partial Public Class LijstInstellingen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches row 8 to the turn-limit option after an optional password check and a yes/no
    ''' confirmation; a wrong password or a non-OK answer leaves every flag untouched.
    ''' </summary>
    Private Sub MTDriebandTSP_Click(sender As Object, e As EventArgs) Handles MTDriebandTSP.Click
        If Sel = 8 Then
            If Spelers.UserPW Then
                UserPasw.ShowDialog()

                ' Because of Option Compare Text, a code typed as "abc" matches a stored "ABC".
                ' Each dialog is disposed on every path so that the next ShowDialog gets a fresh
                ' instance.
                If UserPasw.PWText.Text <> Spelers.UserCode Then
                    UserPasw.Dispose()

                    Popup.Label1.Text = "Fout wachtwoord"
                    Popup.ShowDialog()
                    Popup.Dispose()

                    Exit Sub
                Else
                    UserPasw.Dispose()

                End If

            End If

            ' Zero counts as no limit, so a value of 0 asks about an unlimited number of turns. A
            ' value of 25 asks "Spelen naar 25 beurten?".
            If MTNumDrieband.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar " & MTNumDrieband.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If

            Vragen.ShowDialog()

            If Vragen.DialogResult <> DialogResult.OK Then
                Vragen.Dispose()
                Exit Sub
            End If
            Vragen.Dispose()
            ' setMax(8) False together with SetTSPBRT True records the turn-limit choice. The TSP
            ' label turns yellow and the Max label LightCyan so that only one of the pair shows as
            ' active.
            setMax(8) = False

            Spelers.SetTSPBRT = True
            MTDriebandTSP.BackColor = Color.Yellow

            MTMaxDrieband.BackColor = Color.LightCyan
            MTNumDrieband.Select()

        End If

    End Sub

    ''' <summary>
    ''' Does the same as the row 8 handler but for row 9, with no password check, and it also
    ''' updates the bell label after confirmation.
    ''' </summary>
    Private Sub AndereTSP_Click(sender As Object, e As EventArgs) Handles AndereTSP.Click
        If Sel = 9 Then

            If AndereNum.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar " & AndereNum.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If

            Vragen.ShowDialog()

            If Vragen.DialogResult <> DialogResult.OK Then
                Vragen.Dispose()
                Exit Sub
            End If
            Vragen.Dispose()

            ' If the bell is off, the label turns gray whatever the count. If it is on, Andere
            ' turns yellow, which enables BelBij5_Click, and a positive turn count grays the bell
            ' out.
            If Spelers.BellOn = False Then
                BelBij5.BackColor = Color.LightGray
                BelBij5.Text = "Bel staat uit"

            Else

                Andere.BackColor = Color.Yellow

                If AndereNum.Value > 0 Then
                    BelBij5.BackColor = Color.LightGray
                    BelBij5.Text = "Bel uitgeschakeld"
                End If

            End If

            setMax(9) = False
            Spelers.SetTSPBRT = True
            AndereTSP.BackColor = Color.Yellow

            AndereMax.BackColor = Color.LightCyan
            AndereNum.Select()
        End If

    End Sub

    ''' <summary>
    ''' Row 1 toggles its shot-timer flag only while Sel is 1. The rows 2 to 10 handlers below
    ''' follow the same pattern, each guarded by its own index and writing only its own SetShotTimer
    ''' slot.
    ''' </summary>
    Private Sub ShotOn1_Click(sender As Object, e As EventArgs) Handles ShotOn1.Click
        If Sel = 1 Then

            ' Toggling instead of assigning means a second click restores the previous state. The
            ' image is then picked from the new value, so it always matches the flag.
            SetShotTimer(1) = Not SetShotTimer(1)

            If SetShotTimer(1) Then
                ShotOn1.Image = My.Resources.Vinkje
            Else
                ShotOn1.Image = My.Resources.Uit
            End If

        End If
    End Sub

    Private Sub ScotOn2_Click(sender As Object, e As EventArgs) Handles ShotOn2.Click
        If Sel = 2 Then

            SetShotTimer(2) = Not SetShotTimer(2)

            If SetShotTimer(2) Then
                ShotOn2.Image = My.Resources.Vinkje
            Else
                ShotOn2.Image = My.Resources.Uit
            End If
        End If
    End Sub

    Private Sub ScotOn3_Click(sender As Object, e As EventArgs) Handles ShotOn3.Click
        If Sel = 3 Then
            SetShotTimer(3) = Not SetShotTimer(3)

            If SetShotTimer(3) Then
                ShotOn3.Image = My.Resources.Vinkje
            Else
                ShotOn3.Image = My.Resources.Uit
            End If
        End If
    End Sub

    Private Sub ScotOn4_Click(sender As Object, e As EventArgs) Handles ShotOn4.Click
        If Sel = 4 Then
            SetShotTimer(4) = Not SetShotTimer(4)

            If SetShotTimer(4) Then
                ShotOn4.Image = My.Resources.Vinkje
            Else
                ShotOn4.Image = My.Resources.Uit
            End If
        End If
    End Sub

    Private Sub ScotOn5_Click(sender As Object, e As EventArgs) Handles ShotOn5.Click
        If Sel = 5 Then
            SetShotTimer(5) = Not SetShotTimer(5)

            If SetShotTimer(5) Then
                ShotOn5.Image = My.Resources.Vinkje
            Else
                ShotOn5.Image = My.Resources.Uit
            End If
        End If
    End Sub

    ''' <summary>
    ''' The handler name spells Scot, but it is wired to ShotOn6.Click, so renaming it changes
    ''' nothing.
    ''' </summary>
    Private Sub ScotOn6_Click(sender As Object, e As EventArgs) Handles ShotOn6.Click
        If Sel = 6 Then
            SetShotTimer(6) = Not SetShotTimer(6)

            If SetShotTimer(6) Then
                ShotOn6.Image = My.Resources.Vinkje
            Else
                ShotOn6.Image = My.Resources.Uit
            End If
        End If
    End Sub

    Private Sub ScotOn7_Click(sender As Object, e As EventArgs) Handles ShotOn7.Click
        If Sel = 7 Then
            SetShotTimer(7) = Not SetShotTimer(7)

            If SetShotTimer(7) Then
                ShotOn7.Image = My.Resources.Vinkje
            Else
                ShotOn7.Image = My.Resources.Uit
            End If
        End If
    End Sub

    Private Sub ScotOn8_Click(sender As Object, e As EventArgs) Handles ShotOn8.Click
        If Sel = 8 Then
            SetShotTimer(8) = Not SetShotTimer(8)

            If SetShotTimer(8) Then
                ShotOn8.Image = My.Resources.Vinkje
            Else
                ShotOn8.Image = My.Resources.Uit
            End If
        End If
    End Sub

    Private Sub ScotOn9_Click(sender As Object, e As EventArgs) Handles ShotOn9.Click
        If Sel = 9 Then
            SetShotTimer(9) = Not SetShotTimer(9)

            If SetShotTimer(9) Then
                ShotOn9.Image = My.Resources.Vinkje
            Else
                ShotOn9.Image = My.Resources.Uit
            End If
        End If
    End Sub

    ''' <summary>
    ''' Row 10 is also the row that the unequal-turns and ball-colour handlers below check for, so
    ''' they share Sel = 10.
    ''' </summary>
    Private Sub ShotOn10_Click(sender As Object, e As EventArgs) Handles ShotOn10.Click
        If Sel = 10 Then
            SetShotTimer(10) = Not SetShotTimer(10)

            If SetShotTimer(10) Then
                ShotOn10.Image = My.Resources.Vinkje
            Else
                ShotOn10.Image = My.Resources.Uit
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking the label or its image (Ongelijk_Click) runs identical code, so both toggle the
    ''' same OngelijkeBrt flag and the two controls stay in step. Either click also forces row 10
    ''' into the Max option: setMax(10) True and SetTSPBRT False.
    ''' </summary>
    Private Sub OngelijkeB_Click(sender As Object, e As EventArgs) Handles OngelijkeB.Click
        If Sel = 10 Then

            setMax(10) = True
            Spelers.SetTSPBRT = False
            SetsMax.BackColor = Color.Yellow
            SetsMaxTSP.BackColor = Color.LightCyan

            SetsMax.BackColor = Color.Yellow
            SetsMaxTSP.BackColor = Color.LightCyan

            ' Each click flips the flag, so two clicks on either control, or one on each, return
            ' it to its starting value.
            OngelijkeBrt = Not OngelijkeBrt

            If OngelijkeBrt Then
                Ongelijk.Image = My.Resources.Vinkje
                OngelijkeB.BackColor = Color.Yellow
            Else
                Ongelijk.Image = My.Resources.Uit
                OngelijkeB.BackColor = Color.LightCyan
            End If

        End If

    End Sub

    ''' <summary>
    ''' Mirror of OngelijkeB_Click for the image control, so the same toggle is reachable from
    ''' either.
    ''' </summary>
    Private Sub Ongelijk_Click(sender As Object, e As EventArgs) Handles Ongelijk.Click
        If Sel = 10 Then

            setMax(10) = True
            Spelers.SetTSPBRT = False
            SetsMax.BackColor = Color.Yellow
            SetsMaxTSP.BackColor = Color.LightCyan

            SetsMax.BackColor = Color.Yellow
            SetsMaxTSP.BackColor = Color.LightCyan

            OngelijkeBrt = Not OngelijkeBrt

            If OngelijkeBrt Then
                Ongelijk.Image = My.Resources.Vinkje
                OngelijkeB.BackColor = Color.Yellow
            Else
                Ongelijk.Image = My.Resources.Uit
                OngelijkeB.BackColor = Color.LightCyan
            End If

        End If
    End Sub

    ''' <summary>
    ''' Works only while Andere is not LightCyan, that is after AndereTSP_Click or other code has
    ''' highlighted it. Right after SetDefaultColor, clicks here are ignored.
    ''' </summary>
    Private Sub BelBij5_Click(sender As Object, e As EventArgs) Handles BelBij5.Click
        If Not Andere.BackColor = Color.LightCyan Then

            Sel = 9

            If Spelers.BellOn = False Then
                BelBij5.BackColor = Color.LightGray
                BelBij5.Text = "Bel staat uit"
            Else

                Andere.BackColor = Color.Yellow


                ' Re-marks whichever option row 9 holds, because clicking the bell label moves Sel
                ' to 9 without going through the row's own handlers.
                If setMax(9) Then
                    AndereMax.BackColor = Color.Yellow
                Else
                    AndereTSP.BackColor = Color.Yellow
                End If


                ' Bel5 toggles only in Max mode or with a count of 0. With a positive turn limit
                ' in TSP mode a click changes nothing. For example, Max mode with Bel5 False turns
                ' into "Bel bij nog 5" after one click.
                If setMax(9) Or AndereNum.Value = 0 Then

                    Bel5 = Not Bel5
                    BelBij5.BackColor = Color.Yellow

                    If Bel5 Then
                        BelBij5.Text = "Bel bij nog 5"
                    Else
                        BelBij5.Text = "Bel bij nog 3"
                    End If

                End If

            End If


        End If

    End Sub

    ''' <summary>
    ''' A set count above 1 forces unequal turns on and shows the tick. It never clears the flag
    ''' when the count drops back, and it leaves the OngelijkeB colour as it was.
    ''' </summary>
    Private Sub SetsNum_KeyUp(sender As Object, e As EventArgs) Handles SetsNumBRT.KeyUp
        If SetsNumBRT.Value > 1 Then
            Ongelijk.Image = My.Resources.Vinkje
            OngelijkeBrt = True
        End If
    End Sub

    ''' <summary>
    ''' Arrow keys that only move the caret are skipped, so the text is rewritten only after real
    ''' edits. Child control 1 is edited directly so the correction shows at once.
    ''' </summary>
    Private Sub SetsNumAant_KeyUp(sender As Object, e As KeyEventArgs) Handles SetsNumAant.KeyUp
        If e.KeyCode <> Keys.Left And e.KeyCode <> Keys.Right Then

            ' An empty box becomes "3", which also keeps Val from reading an empty string as 0.
            If SetsNumAant.Controls(1).Text = "" Then
                SetsNumAant.Controls(1).Text = "3"
            End If

            ' Even values are bumped to the next odd number: "4" becomes "5", and "12" becomes
            ' "13". Non-numeric text gives Val 0, which is even, so it becomes "1".
            If Val(SetsNumAant.Controls(1).Text) Mod 2 = 0 Then
                SetsNumAant.Controls(1).Text = CStr(Val(SetsNumAant.Controls(1).Text) + 1)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Keeps the bell label in line with the turn count. It shows the Bel5 text in Max mode or at
    ''' 0, and otherwise shows it grayed out as "Bel uitgeschakeld".
    ''' </summary>
    Private Sub AndereNum_ValueChanged(sender As Object, e As EventArgs) Handles AndereNum.ValueChanged

        If Spelers.BellOn = False Then
            BelBij5.BackColor = Color.LightGray
            BelBij5.Text = "Bel staat uit"

        Else

            If setMax(9) Or AndereNum.Value = 0 Then

                BelBij5.BackColor = Color.Yellow

                If Bel5 Then
                    BelBij5.Text = "Bel bij nog 5"
                Else
                    BelBij5.Text = "Bel bij nog 3"
                End If


            ElseIf setMax(9) = False Or AndereNum.Value > 0 Then
                BelBij5.BackColor = Color.LightGray
                BelBij5.Text = "Bel uitgeschakeld"

            End If

        End If

    End Sub

    ''' <summary>
    ''' Applies the same rule as AndereNum_ValueChanged on every key release, so the label also
    ''' follows keyboard entry. A change to one copy of the rule must be made in both.
    ''' </summary>
    Private Sub AndereNum_KeyUp(sender As Object, e As KeyEventArgs) Handles AndereNum.KeyUp

        If Spelers.BellOn = False Then
            BelBij5.BackColor = Color.LightGray
            BelBij5.Text = "Bel staat uit"

        Else

            If setMax(9) Or AndereNum.Value = 0 Then

                BelBij5.BackColor = Color.Yellow

                If Bel5 Then
                    BelBij5.Text = "Bel bij nog 5"
                Else
                    BelBij5.Text = "Bel bij nog 3"
                End If


            ElseIf setMax(9) = False Or AndereNum.Value > 0 Then

                BelBij5.BackColor = Color.LightGray
                BelBij5.Text = "Bel uitgeschakeld"

            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the form to its neutral look. All row, TSP, Max and count controls go LightCyan, and
    ''' the eleven count inputs are disabled. Shot-timer images, tick images, the BelBij5 text and
    ''' all flags are left as they are. Resetting Andere here blocks BelBij5_Click until row 9 is
    ''' highlighted again.
    ''' </summary>
    Sub SetDefaultColor()

        KLVrij.BackColor = Color.LightCyan
        KLBand.BackColor = Color.LightCyan
        KLKader.BackColor = Color.LightCyan
        KLDrieband.BackColor = Color.LightCyan

        MTVrij.BackColor = Color.LightCyan
        MTBand.BackColor = Color.LightCyan
        MTKader.BackColor = Color.LightCyan
        MTDrieband.BackColor = Color.LightCyan

        Sets.BackColor = Color.LightCyan
        Andere.BackColor = Color.LightCyan

        BalWisselL.BackColor = Color.LightCyan

        ' labels TSP
        KLVrijTSP.BackColor = Color.LightCyan
        KLBandTSP.BackColor = Color.LightCyan
        KLKaderTSP.BackColor = Color.LightCyan
        KlDriebandTSP.BackColor = Color.LightCyan

        MTVrijTSP.BackColor = Color.LightCyan
        MTBandTSP.BackColor = Color.LightCyan
        MTKaderTSP.BackColor = Color.LightCyan
        MTDriebandTSP.BackColor = Color.LightCyan

        SetsMaxTSP.BackColor = Color.LightCyan
        AndereTSP.BackColor = Color.LightCyan

        ' label Max
        KLMaxVrij.BackColor = Color.LightCyan
        KLMaxBand.BackColor = Color.LightCyan
        KLMaxKader.BackColor = Color.LightCyan
        KLMaxDrieband.BackColor = Color.LightCyan

        MTMaxVrij.BackColor = Color.LightCyan
        MTMaxBand.BackColor = Color.LightCyan
        MTMaxKader.BackColor = Color.LightCyan
        MTMaxDrieband.BackColor = Color.LightCyan

        SetsMax.BackColor = Color.LightCyan
        AndereMax.BackColor = Color.LightCyan

        ' nummer aantal
        KLNumVrij.BackColor = Color.LightCyan
        KLNumBand.BackColor = Color.LightCyan
        KLNumKader.BackColor = Color.LightCyan
        KLNumDrieband.BackColor = Color.LightCyan

        MTNumVrij.BackColor = Color.LightCyan
        MTNumBand.BackColor = Color.LightCyan
        MTNumKader.BackColor = Color.LightCyan
        MTNumDrieband.BackColor = Color.LightCyan

        SetsNumBRT.BackColor = Color.LightCyan
        SetsNumAant.BackColor = Color.LightCyan
        AndereNum.BackColor = Color.LightCyan


        ' The count inputs stay disabled until a row handler elsewhere enables the one that
        ' belongs to the selected row.
        KLNumVrij.Enabled = False
        KLNumBand.Enabled = False
        KLNumKader.Enabled = False
        KLNumDrieband.Enabled = False

        MTNumVrij.Enabled = False
        MTNumBand.Enabled = False
        MTNumKader.Enabled = False
        MTNumDrieband.Enabled = False

        SetsNumBRT.Enabled = False
        SetsNumAant.Enabled = False
        AndereNum.Enabled = False

        ShotL1.BackColor = Color.LightCyan
        ShotL2.BackColor = Color.LightCyan
        ShotL3.BackColor = Color.LightCyan
        ShotL4.BackColor = Color.LightCyan
        ShotL5.BackColor = Color.LightCyan
        ShotL6.BackColor = Color.LightCyan
        ShotL7.BackColor = Color.LightCyan
        ShotL8.BackColor = Color.LightCyan
        ShotL9.BackColor = Color.LightCyan
        ShotL10.BackColor = Color.LightCyan

        SetsAant.BackColor = Color.LightCyan
        OngelijkeB.BackColor = Color.LightCyan

        EditListName.BackColor = Color.LightCyan

        BelBij5.BackColor = Color.LightCyan

    End Sub

    ''' <summary>
    ''' Toggles the ball-colour flag for row 10. Like the unequal-turns handlers, it sets setMax(10)
    ''' True, but it leaves Spelers.SetTSPBRT unchanged.
    ''' </summary>
    Private Sub Balwissel_Click(sender As Object, e As EventArgs) Handles Balwissel.Click
        If Sel = 10 Then
            setMax(10) = True
            Setbalkleur = Not Setbalkleur

            If Setbalkleur Then
                Balwissel.Image = My.Resources.Vinkje
                BalWisselL.BackColor = Color.Yellow
            Else
                Balwissel.Image = My.Resources.Uit
                BalWisselL.BackColor = Color.LightCyan
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same toggle reached from the label, so the image and the label colour both follow
    ''' Setbalkleur whichever control was clicked.
    ''' </summary>
    Private Sub BalWisselL_Click(sender As Object, e As EventArgs) Handles BalWisselL.Click
        If Sel = 10 Then
            setMax(10) = True

            Setbalkleur = Not Setbalkleur

            If Setbalkleur Then
                Balwissel.Image = My.Resources.Vinkje
                BalWisselL.BackColor = Color.Yellow
            Else
                Balwissel.Image = My.Resources.Uit
                BalWisselL.BackColor = Color.LightCyan
            End If
        End If

    End Sub

End Class
