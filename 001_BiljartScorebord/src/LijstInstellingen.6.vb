' Runs part of a settings form in which one of ten game-type sections is active, numbered by Sel:
' 1–4 the KL buttons, 5–8 the MT buttons, 9 Andere and 10 Sets. Activating a section stops
' KnipperTimer, resets colors through SetDefaultColor, marks that section's controls yellow,
' stores its number in Sel and restarts the timer, which then blinks that section's header button.
' Each mode button acts only when Sel names its own section. After a Vragen confirmation it sets
' setMax(Sel) and Spelers.SetTSPBRT to opposite values and moves the yellow to the chosen button.
' Option Compare Text makes every string = and <> below case-insensitive, the password check
' included.
Option Compare Text

Imports System.IO
Imports System.IO.Compression
Imports System.Management

Partial Public Class LijstInstellingen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Activates the Sets section: its two numeric inputs are enabled and marked yellow, and its
    ''' option toggles show their current state.
    ''' </summary>
    Sub KlikSets()
        Sets.BackColor = Color.Lime
        Sets.Select()

        ' Blinking is paused while colors are rebuilt, and it resumes at the end with Sel already
        ' pointing at Sets.
        KnipperTimer.Stop()
        Call SetDefaultColor()
        ' Set again after SetDefaultColor, so Sets ends up Lime whatever that call assigned and
        ' the blink starts from a known color.
        Sets.BackColor = Color.Lime

        ' Lets pending paint messages run, so the reset colors are drawn before the section is lit
        ' again.
        Application.DoEvents()

        SetsNumBRT.Enabled = True
        SetsNumAant.Enabled = True
        SetsNumBRT.BackColor = Color.Yellow
        SetsNumAant.BackColor = Color.Yellow
        ShotL10.BackColor = Color.Yellow
        SetsAant.BackColor = Color.Yellow

        ' OngelijkeBrt is shown by two controls together: when on, the check-mark image and a
        ' yellow label; when off, the Uit image and a LightCyan label.
        If OngelijkeBrt Then
            OngelijkeB.BackColor = Color.Yellow
            Ongelijk.Image = My.Resources.Vinkje

        Else
            Ongelijk.Image = My.Resources.Uit
            OngelijkeB.BackColor = Color.LightCyan
        End If

        ' Setbalkleur uses the same on/off display pattern, on the Balwissel controls.
        If Setbalkleur Then
            BalWisselL.BackColor = Color.Yellow
            Balwissel.Image = My.Resources.Vinkje

        Else
            BalWisselL.BackColor = Color.LightCyan
            Balwissel.Image = My.Resources.Uit
        End If

        ' setMax(10) decides which mode button turns yellow, and SetTSPBRT gets its opposite, so
        ' the shared flag follows the section opened last.
        If setMax(10) Then
            Spelers.SetTSPBRT = False
            SetsMax.BackColor = Color.Yellow
        Else
            Spelers.SetTSPBRT = True
            SetsMaxTSP.BackColor = Color.Yellow
        End If

        ' KnipperTimer_Tick blinks Sets for this value, and the Sets mode handlers act only while
        ' Sel holds it.
        Sel = 10

        KnipperTimer.Start()
    End Sub

    ''' <summary>
    ''' Switches Sets to maximum-turns mode after confirmation. Unlike the KL and MT TSP handlers,
    ''' it asks for no password.
    ''' </summary>
    Private Sub SetsMax_Click(sender As Object, e As EventArgs) Handles SetsMax.Click
        ' Clicks are ignored while another section is active.
        If Sel = 10 Then
            ' A value of 0 means no limit, so the wording changes: 25 gives "Spelen naar maximum
            ' 25 beurten?", while 0 asks about an unlimited number of turns.
            If SetsNumBRT.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar maximum " & SetsNumBRT.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If

            Vragen.ShowDialog()
            ' DialogResult is read before Dispose, while the form that was shown still holds the
            ' user's answer.
            If Vragen.DialogResult = DialogResult.OK Then
                Vragen.Dispose()
                ' setMax(10) and SetTSPBRT are flipped together, the yellow moves to SetsMax and
                ' focus goes to the turns input.
                setMax(10) = True
                Spelers.SetTSPBRT = False
                SetsMax.BackColor = Color.Yellow
                SetsMaxTSP.BackColor = Color.LightCyan
                SetsNumBRT.Select()

            Else
                ' Cancel leaves the mode, the flags and the colors as they were.
                Vragen.Dispose()
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Switches Sets to TSP mode with the same confirmation flow as SetsMax_Click; only the prompt
    ''' drops the word "maximum".
    ''' </summary>
    Private Sub SetsMaxTSP_Click(sender As Object, e As EventArgs) Handles SetsMaxTSP.Click
        If Sel = 10 Then
            If SetsNumBRT.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar " & SetsNumBRT.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If

            Vragen.ShowDialog()
            If Vragen.DialogResult = DialogResult.OK Then
                Vragen.Dispose()
                ' Choosing TSP also clears OngelijkeBrt and shows the Uit image. The OngelijkeB
                ' label keeps its current color.
                OngelijkeBrt = False
                Ongelijk.Image = My.Resources.Uit
                setMax(10) = False
                Spelers.SetTSPBRT = True
                SetsMax.BackColor = Color.LightCyan
                SetsMaxTSP.BackColor = Color.Yellow
                SetsNumBRT.Select()

            Else
                Vragen.Dispose()
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Focus goes to AndereNum last, which overrides KlikAndere's own Select of the Andere button.
    ''' </summary>
    Private Sub Andere_Click(sender As Object, e As EventArgs) Handles Andere.Click
        Call KlikAndere()
        AndereNum.Select()
    End Sub

    ''' <summary>
    ''' Activates the Andere section (Sel = 9) in the same order as KlikSets: stop the timer, reset
    ''' colors, relight Andere, repaint, highlight, store Sel, restart.
    ''' </summary>
    Sub KlikAndere()
        Andere.BackColor = Color.Lime
        Andere.Select()

        KnipperTimer.Stop()
        Call SetDefaultColor()
        Andere.BackColor = Color.Lime

        Application.DoEvents()

        ' EditListName is lit here because KlikEditAndere refuses to edit the name while Andere is
        ' LightCyan.
        EditListName.BackColor = Color.Yellow
        AndereNum.Enabled = True
        AndereNum.BackColor = Color.Yellow

        If setMax(9) Then
            Spelers.SetTSPBRT = False
            AndereMax.BackColor = Color.Yellow
        Else
            Spelers.SetTSPBRT = True
            AndereTSP.BackColor = Color.Yellow
        End If

        ShotL9.BackColor = Color.Yellow

        ' BelBij5 is live in maximum mode or when AndereNum is 0. In TSP mode, 30 turns grey it
        ' and 0 lights it. Its text comes from Bel5 (5 or 3). Spelers.BellOn is checked only in
        ' AndereMax_Click.
        If setMax(9) Or AndereNum.Value = 0 Then
            BelBij5.BackColor = Color.Yellow
            If Bel5 Then
                BelBij5.Text = "Bel bij nog 5"
            Else
                BelBij5.Text = "Bel bij nog 3"
            End If
        Else
            BelBij5.BackColor = Color.LightGray
        End If

        ' KnipperTimer_Tick blinks Andere for this value, and AndereMax_Click acts only while Sel
        ' holds it.
        Sel = 9
        KnipperTimer.Start()
    End Sub

    ''' <summary>
    ''' Switches Andere to maximum-turns mode after confirmation and then refreshes the BelBij5
    ''' label for the bell state.
    ''' </summary>
    Private Sub AndereMax_Click(sender As Object, e As EventArgs) Handles AndereMax.Click
        If Sel = 9 Then
            If AndereNum.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar maximum " & AndereNum.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If

            Vragen.ShowDialog()
            If Vragen.DialogResult = DialogResult.OK Then
                Vragen.Dispose()
                setMax(9) = True
                Spelers.SetTSPBRT = False
                ' Andere turns yellow here; because Sel stays 9, the timer goes on blinking it.
                Andere.BackColor = Color.Yellow
                AndereMax.BackColor = Color.Yellow
                BelBij5.BackColor = Color.Yellow
                AndereTSP.BackColor = Color.LightCyan
                ' Three cases: bell off gives grey "Bel staat uit", replacing the yellow set just
                ' above; Bel5 gives "Bel bij nog 5"; otherwise "Bel bij nog 3".
                If Not Spelers.BellOn Then
                    BelBij5.BackColor = Color.LightGray
                    BelBij5.Text = "Bel staat uit"
                ElseIf Bel5 Then
                    BelBij5.BackColor = Color.Yellow
                    BelBij5.Text = "Bel bij nog 5"
                Else
                    BelBij5.BackColor = Color.Yellow
                    BelBij5.Text = "Bel bij nog 3"
                End If
                AndereNum.Select()

            Else
                Vragen.Dispose()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' The two keys are tested independently. F1 opens Help modally and disposes it. N goes through
    ''' KlikEditAndere, so it does nothing while Andere is LightCyan.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowDialog()
            Help.Dispose()
        End If
        If e.KeyCode = Keys.N Then
            Call KlikEditAndere()
        End If

    End Sub

    ''' <summary>
    ''' On each tick, only the header button of the section in Sel is swapped between Lime and
    ''' Yellow. Any color other than Lime, LightCyan for example, becomes Lime first. A Sel outside
    ''' 1–10 changes nothing.
    ''' </summary>
    Private Sub KnipperTimer_Tick(sender As Object, e As EventArgs) Handles KnipperTimer.Tick
        Select Case Sel
            Case 1
                If KLVrij.BackColor <> Color.Lime Then
                    KLVrij.BackColor = Color.Lime
                Else
                    KLVrij.BackColor = Color.Yellow
                End If
            Case 2
                If KLBand.BackColor <> Color.Lime Then
                    KLBand.BackColor = Color.Lime
                Else
                    KLBand.BackColor = Color.Yellow
                End If
            Case 3
                If KLKader.BackColor <> Color.Lime Then
                    KLKader.BackColor = Color.Lime
                Else
                    KLKader.BackColor = Color.Yellow
                End If
            Case 4
                If KLDrieband.BackColor <> Color.Lime Then
                    KLDrieband.BackColor = Color.Lime
                Else
                    KLDrieband.BackColor = Color.Yellow
                End If
            Case 5
                If MTVrij.BackColor <> Color.Lime Then
                    MTVrij.BackColor = Color.Lime
                Else
                    MTVrij.BackColor = Color.Yellow
                End If
            Case 6
                If MTBand.BackColor <> Color.Lime Then
                    MTBand.BackColor = Color.Lime
                Else
                    MTBand.BackColor = Color.Yellow
                End If

            Case 7
                If MTKader.BackColor <> Color.Lime Then
                    MTKader.BackColor = Color.Lime
                Else
                    MTKader.BackColor = Color.Yellow
                End If

            Case 8
                If MTDrieband.BackColor <> Color.Lime Then
                    MTDrieband.BackColor = Color.Lime
                Else
                    MTDrieband.BackColor = Color.Yellow
                End If

            Case 9
                If Andere.BackColor <> Color.Lime Then
                    Andere.BackColor = Color.Lime
                Else
                    Andere.BackColor = Color.Yellow
                End If
            Case 10
                If Sets.BackColor <> Color.Lime Then
                    Sets.BackColor = Color.Lime
                Else
                    Sets.BackColor = Color.Yellow
                End If


        End Select

    End Sub

    ''' <summary>
    ''' A right-click opens EditName directly, without the LightCyan test that KlikEditAndere
    ''' applies.
    ''' </summary>
    Private Sub Andere_MouseDown(sender As Object, e As MouseEventArgs) Handles Andere.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call EditName()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user choose the Andere list name in the Lijstnamen dialog and fits it onto the
    ''' button by shrinking the font. It then saves the name to ListName.dat and passes it to
    ''' Spelers, which updates the current-list label and the match storage subfolder.
    ''' </summary>
    Sub EditName()
        ' The current caption is handed to the dialog as VorigeNaam before the dialog opens.
        Lijstnamen.VorigeNaam = Andere.Text
        ' Stopped so Andere does not blink behind the modal dialog. Both the success path and the
        ' failure path reach the restart at the end.
        KnipperTimer.Stop()
        ' Each non-empty line of Lijstnamen.dat becomes a list entry. Read errors are swallowed,
        ' which keeps any lines added before the failure. Without the file, the current caption is
        ' the only entry.
        If File.Exists(Spelers.SettingMap & "Lijstnamen.dat") Then
            Try
                Dim aInstellingen As String
                Using oDatum As New StreamReader(Spelers.SettingMap & "Lijstnamen.dat")
                    Do While Not oDatum.EndOfStream
                        aInstellingen = oDatum.ReadLine
                        If aInstellingen <> "" Then
                            Lijstnamen.ListBox1.Items.Add(aInstellingen)
                        End If
                    Loop
                End Using

            Catch ex As Exception
            End Try
        Else
            Lijstnamen.ListBox1.Items.Add(Andere.Text)
        End If
        ' The dialog is disposed right after it closes. From then on only Invoernaam carries the
        ' chosen name.
        Lijstnamen.ShowDialog()
        Lijstnamen.Dispose()

        ' An empty name falls back to "Andere", so the button and ListName.dat never end up blank.
        If Invoernaam = "" Then
            Invoernaam = "Andere"
        End If
        ' The name is measured in TextlengteTest, starting at MTDrieband's font size. Each pass
        ' drops one point (Regular style) until the width no longer exceeds Andere's. A name too
        ' wide at 16 and 15 points stops at 14. The loop relies on TextlengteTest's Width
        ' following its font.
        TextlengteTest.Font = MTDrieband.Font
        TextlengteTest.Text = Invoernaam
        Andere.Font = MTDrieband.Font
        While TextlengteTest.Width > Andere.Width
            TextlengteTest.Font = New Font(Andere.Font.Name, TextlengteTest.Font.Size - 1, FontStyle.Regular)
        End While
        ' The fitted text and font are copied to Andere together, so the caption uses exactly the
        ' size that was measured.
        Andere.Text = TextlengteTest.Text
        Andere.Font = TextlengteTest.Font
        Try
            ' The file's attributes are reset through Spelers.SetAttribNormal first. The
            ' StreamWriter then replaces the whole content with the bare name and no line break.
            Spelers.SetAttribNormal(Spelers.SettingMap & "ListName.dat")
            Using outputFile As New StreamWriter(Spelers.SettingMap & "ListName.dat")
                outputFile.Write(Invoernaam)
            End Using
            ' Spelers is updated only after the file write has succeeded. For a name "Pool", the
            ' subfolder becomes WedstrijdOpslagMap followed by "Pool\".
            Spelers.AndereLijstNaam = Invoernaam
            Application.DoEvents()
            Spelers.CurrentList.Text = Spelers.AndereLijstNaam
            Spelers.WedstrijdOpslagSubMap = Spelers.WedstrijdOpslagMap & Spelers.AndereLijstNaam & "\"


        Catch ex As Exception
            ' Any failure while saving or updating restores "Andere" as the button text, the list
            ' name and the label, and selects the "Andere spelsoort\" subfolder. The shrunk font
            ' stays on the button.
            Spelers.WedstrijdOpslagSubMap = Spelers.WedstrijdOpslagMap & "Andere spelsoort\"
            Andere.Text = "Andere"
            Spelers.AndereLijstNaam = "Andere"
            Spelers.CurrentList.Text = "Andere"

        End Try
        KnipperTimer.Start()
    End Sub

    Private Sub EditListName_Click(sender As Object, e As EventArgs) Handles EditListName.Click
        Call KlikEditAndere()
    End Sub
    ''' <summary>
    ''' LightCyan on Andere is treated as an inactive section, and the request is ignored. Any other
    ''' color opens EditName.
    ''' </summary>
    Sub KlikEditAndere()

        If Andere.BackColor = Color.LightCyan Then
            Exit Sub
        Else
            Call EditName()
        End If

    End Sub

    ''' <summary>
    ''' Switches KL Vrij (Sel = 1) to TSP mode. When Spelers.UserPW is on, the typed text must equal
    ''' Spelers.UserCode, compared case-insensitively. On a mismatch, "Fout wachtwoord" is shown and
    ''' nothing changes. A Vragen confirmation follows.
    ''' </summary>
    Private Sub KLVrijTSP_Click(sender As Object, e As EventArgs) Handles KLVrijTSP.Click
        If Sel = 1 Then

            If Spelers.UserPW Then
                UserPasw.ShowDialog()

                ' UserPasw is disposed on both outcomes, always after its text has been read.
                If UserPasw.PWText.Text <> Spelers.UserCode Then
                    UserPasw.Dispose()
                    Popup.Label1.Text = "Fout wachtwoord"
                    Popup.ShowDialog()
                    Popup.Dispose()
                    Exit Sub
                End If
                UserPasw.Dispose()

            End If

            ' As in the Sets handlers, 0 turns switches the prompt to the unlimited wording.
            If KLNumVrij.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar " & KLNumVrij.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If

            Vragen.ShowDialog()
            If Vragen.DialogResult = DialogResult.OK Then
                Vragen.Dispose()
                ' Only the TSP direction is handled here: setMax(1) becomes False, SetTSPBRT
                ' becomes True, and the yellow moves from KLMaxVrij to KLVrijTSP.
                setMax(1) = False
                Spelers.SetTSPBRT = True
                KLVrijTSP.BackColor = Color.Yellow
                KLMaxVrij.BackColor = Color.LightCyan
                KLNumVrij.Select()

            Else
                Vragen.Dispose()
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same password, confirmation and switch flow as KLVrijTSP_Click, for KL Band: Sel = 2,
    ''' setMax(2), with the yellow moving from KLMaxBand to KLBandTSP.
    ''' </summary>
    Private Sub KLBandTSP_Click(sender As Object, e As EventArgs) Handles KLBandTSP.Click
        If Sel = 2 Then

            If Spelers.UserPW Then
                UserPasw.ShowDialog()

                If UserPasw.PWText.Text <> Spelers.UserCode Then
                    UserPasw.Dispose()
                    Popup.Label1.Text = "Fout wachtwoord"
                    Popup.ShowDialog()
                    Popup.Dispose()
                    Exit Sub
                End If
                UserPasw.Dispose()

            End If

            If KLNumBand.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar " & KLNumBand.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If

            Vragen.ShowDialog()
            If Vragen.DialogResult = DialogResult.OK Then
                Vragen.Dispose()
                setMax(2) = False
                Spelers.SetTSPBRT = True
                KLBandTSP.BackColor = Color.Yellow
                KLMaxBand.BackColor = Color.LightCyan
                KLNumBand.Select()

            Else
                Vragen.Dispose()
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same flow for KL Kader: Sel = 3, setMax(3), with KLNumKader as the turns input.
    ''' </summary>
    Private Sub KLKaderTSP_Click(sender As Object, e As EventArgs) Handles KLKaderTSP.Click
        If Sel = 3 Then

            If Spelers.UserPW Then
                UserPasw.ShowDialog()

                If UserPasw.PWText.Text <> Spelers.UserCode Then
                    UserPasw.Dispose()
                    Popup.Label1.Text = "Fout wachtwoord"
                    Popup.ShowDialog()
                    Popup.Dispose()
                    Exit Sub
                End If
                UserPasw.Dispose()

            End If

            If KLNumKader.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar " & KLNumKader.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If

            Vragen.ShowDialog()
            If Vragen.DialogResult = DialogResult.OK Then
                Vragen.Dispose()
                setMax(3) = False
                Spelers.SetTSPBRT = True
                KLKaderTSP.BackColor = Color.Yellow
                KLMaxKader.BackColor = Color.LightCyan
                KLNumKader.Select()

            Else
                Vragen.Dispose()
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same flow for KL Drieband: Sel = 4, setMax(4). The yellow moves from KLMaxDrieband to
    ''' KlDriebandTSP.
    ''' </summary>
    Private Sub KlDriebandTSP_Click(sender As Object, e As EventArgs) Handles KlDriebandTSP.Click
        If Sel = 4 Then

            If Spelers.UserPW Then
                UserPasw.ShowDialog()

                If UserPasw.PWText.Text <> Spelers.UserCode Then
                    UserPasw.Dispose()
                    Popup.Label1.Text = "Fout wachtwoord"
                    Popup.ShowDialog()
                    Popup.Dispose()
                    Exit Sub
                End If
                UserPasw.Dispose()

            End If

            If KLNumDrieband.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar " & KLNumDrieband.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If

            Vragen.ShowDialog()
            If Vragen.DialogResult = DialogResult.OK Then
                Vragen.Dispose()
                setMax(4) = False
                Spelers.SetTSPBRT = True
                KlDriebandTSP.BackColor = Color.Yellow
                KLMaxDrieband.BackColor = Color.LightCyan
                KLNumDrieband.Select()

            Else
                Vragen.Dispose()
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same flow for MT Vrij: Sel = 5, setMax(5), with MTNumVrij as the turns input.
    ''' </summary>
    Private Sub MTVrijTSP_Click(sender As Object, e As EventArgs) Handles MTVrijTSP.Click
        If Sel = 5 Then

            If Spelers.UserPW Then
                UserPasw.ShowDialog()

                If UserPasw.PWText.Text <> Spelers.UserCode Then
                    UserPasw.Dispose()
                    Popup.Label1.Text = "Fout wachtwoord"
                    Popup.ShowDialog()
                    Popup.Dispose()
                    Exit Sub
                End If
                UserPasw.Dispose()

            End If

            If MTNumVrij.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar " & MTNumVrij.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If

            Vragen.ShowDialog()
            If Vragen.DialogResult = DialogResult.OK Then
                Vragen.Dispose()
                setMax(5) = False
                Spelers.SetTSPBRT = True
                MTVrijTSP.BackColor = Color.Yellow
                MTMaxVrij.BackColor = Color.LightCyan
                MTNumVrij.Select()

            Else
                Vragen.Dispose()
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same flow for MT Band: Sel = 6, setMax(6). The yellow moves from MTMaxBand to MTBandTSP.
    ''' </summary>
    Private Sub MTBandTSP_Click(sender As Object, e As EventArgs) Handles MTBandTSP.Click
        If Sel = 6 Then

            If Spelers.UserPW Then
                UserPasw.ShowDialog()

                If UserPasw.PWText.Text <> Spelers.UserCode Then
                    UserPasw.Dispose()
                    Popup.Label1.Text = "Fout wachtwoord"
                    Popup.ShowDialog()
                    Popup.Dispose()
                    Exit Sub
                End If
                UserPasw.Dispose()

            End If

            If MTNumBand.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar " & MTNumBand.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If

            Vragen.ShowDialog()
            If Vragen.DialogResult = DialogResult.OK Then
                Vragen.Dispose()
                setMax(6) = False
                Spelers.SetTSPBRT = True
                MTBandTSP.BackColor = Color.Yellow
                MTMaxBand.BackColor = Color.LightCyan
                MTNumBand.Select()

            Else
                Vragen.Dispose()
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same flow for MT Kader: Sel = 7, setMax(7). Cancel, or a wrong password, leaves MTMaxKader
    ''' and MTKaderTSP unchanged.
    ''' </summary>
    Private Sub MTKaderTSP_Click(sender As Object, e As EventArgs) Handles MTKaderTSP.Click
        If Sel = 7 Then

            If Spelers.UserPW Then
                UserPasw.ShowDialog()

                If UserPasw.PWText.Text <> Spelers.UserCode Then
                    UserPasw.Dispose()
                    Popup.Label1.Text = "Fout wachtwoord"
                    Popup.ShowDialog()
                    Popup.Dispose()
                    Exit Sub
                End If
                UserPasw.Dispose()

            End If

            If MTNumKader.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar " & MTNumKader.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If

            Vragen.ShowDialog()
            If Vragen.DialogResult = DialogResult.OK Then
                Vragen.Dispose()
                setMax(7) = False
                Spelers.SetTSPBRT = True
                MTKaderTSP.BackColor = Color.Yellow
                MTMaxKader.BackColor = Color.LightCyan
                MTNumKader.Select()

            Else
                Vragen.Dispose()
                Exit Sub
            End If

        End If
    End Sub

End Class
