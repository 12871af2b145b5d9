' Handles clicks and double-clicks on the settings list's game-type buttons, their Max and TSP
' controls, Sets and Andere. A single click on a game-type button runs its public Klik routine.
' That routine recolors the form, records the choice in Sel (1 to 8: KL then MT, each in the order
' Vrij, Band, Kader, Drieband) and uses setMax to decide whether the Max or the TSP control
' lights. The handler then moves focus to that type's number box. A Max click acts only when Sel
' already names its own type, and after confirmation it switches that type to a turn limit.
' Double-clicks end the settings through CloseSettings, and most of them first check a game-type
' button's color.
Option Compare Text

Partial Public Class LijstInstellingen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Double-clicking any game-type button, Sets or Andere calls CloseSettings at once, with no
    ''' color test.
    ''' </summary>
    Private Sub KLVrij_DoubleClick(sender As Object, e As EventArgs) Handles KLVrij.DoubleClick
        CloseSettings()
    End Sub

    Private Sub KLBand_DoubleClick(sender As Object, e As EventArgs) Handles KLBand.DoubleClick
        CloseSettings()
    End Sub
    Private Sub KLKader_DoubleClick(sender As Object, e As EventArgs) Handles KLKader.DoubleClick
        CloseSettings()
    End Sub
    Private Sub KLDrieband_DoubleClick(sender As Object, e As EventArgs) Handles KLDrieband.DoubleClick
        CloseSettings()
    End Sub
    Private Sub MTVrij_DoubleClick(sender As Object, e As EventArgs) Handles MTVrij.DoubleClick
        CloseSettings()
    End Sub
    Private Sub MTBand_DoubleClick(sender As Object, e As EventArgs) Handles MTBand.DoubleClick
        CloseSettings()
    End Sub
    Private Sub MTKader_DoubleClick(sender As Object, e As EventArgs) Handles MTKader.DoubleClick
        CloseSettings()
    End Sub
    Private Sub MTDrieband_DoubleClick(sender As Object, e As EventArgs) Handles MTDrieband.DoubleClick
        CloseSettings()
    End Sub
    Private Sub Andere_DoubleClick(sender As Object, e As EventArgs) Handles Andere.DoubleClick
        CloseSettings()
    End Sub
    ''' <summary>
    ''' Max double-clicks close the settings only when the matching game-type button is not
    ''' LightCyan. For example, after KlikKLVrij has made KLVrij Lime, the test passes and
    ''' CloseSettings runs; while KLVrij is LightCyan, the double-click does nothing.
    ''' </summary>
    Private Sub KLMaxVrij_DoubleClick(sender As Object, e As EventArgs) Handles KLMaxVrij.DoubleClick
        If KLVrij.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub KLMaxBand_DoubleClick(sender As Object, e As EventArgs) Handles KLMaxBand.DoubleClick
        If KLBand.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub KLMaxKader_DoubleClick(sender As Object, e As EventArgs) Handles KLMaxKader.DoubleClick
        If KLKader.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub KLMaxDrieband_DoubleClick(sender As Object, e As EventArgs) Handles KLMaxDrieband.DoubleClick
        If KLDrieband.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub MTMaxVrij_DoubleClick(sender As Object, e As EventArgs) Handles MTMaxVrij.DoubleClick
        If MTVrij.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub MTMaxBand_DoubleClick(sender As Object, e As EventArgs) Handles MTMaxBand.DoubleClick
        If MTBand.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub MTMaxKader_DoubleClick(sender As Object, e As EventArgs) Handles MTMaxKader.DoubleClick
        If MTKader.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub MTMaxDrieband_DoubleClick(sender As Object, e As EventArgs) Handles MTMaxDrieband.DoubleClick
        If MTDrieband.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub Sets_DoubleClick(sender As Object, e As EventArgs) Handles Sets.DoubleClick
        CloseSettings()
    End Sub
    ''' <summary>
    ''' AndereMax is gated on Andere's color, in the same way the KL and MT Max controls are gated
    ''' on their own game-type button.
    ''' </summary>
    Private Sub AndereMax_DoubleClick(sender As Object, e As EventArgs) Handles AndereMax.DoubleClick
        If Andere.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    ''' <summary>
    ''' Each TSP double-click uses the same color test as the Max double-click of its game type, so
    ''' the two controls of one type either both close the settings or both do nothing.
    ''' </summary>
    Private Sub KLVrijTSP_DoubleClick(sender As Object, e As EventArgs) Handles KLVrijTSP.DoubleClick
        If KLVrij.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub KLBandTSP_DoubleClick(sender As Object, e As EventArgs) Handles KLBandTSP.DoubleClick
        If KLBand.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub KLKaderTSP_DoubleClick(sender As Object, e As EventArgs) Handles KLKaderTSP.DoubleClick
        If KLKader.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub KLDriebandTSP_DoubleClick(sender As Object, e As EventArgs) Handles KlDriebandTSP.DoubleClick
        If KLDrieband.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub MTVrijTSP_DoubleClick(sender As Object, e As EventArgs) Handles MTVrijTSP.DoubleClick
        If MTVrij.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub MTBandTSP_DoubleClick(sender As Object, e As EventArgs) Handles MTBandTSP.DoubleClick
        If MTBand.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub MTKaderTSP_DoubleClick(sender As Object, e As EventArgs) Handles MTKaderTSP.DoubleClick
        If MTKader.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub MTDriebandTSP_DoubleClick(sender As Object, e As EventArgs) Handles MTDriebandTSP.DoubleClick
        If MTDrieband.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    Private Sub AndereTSP_DoubleClick(sender As Object, e As EventArgs) Handles AndereTSP.DoubleClick
        If Andere.BackColor <> Color.LightCyan Then
            CloseSettings()
        End If
    End Sub
    ''' <summary>
    ''' KlikKLVrij leaves the game-type button itself selected, and this handler then moves focus on
    ''' to the number box. Code that calls KlikKLVrij directly keeps focus on the button.
    ''' </summary>
    Private Sub KLVrij_Click(sender As Object, e As EventArgs) Handles KLVrij.Click
        KlikKLVrij()
        KLNumVrij.Select()
    End Sub
    ''' <summary>
    ''' Selects KL Vrij as Sel 1. The button is made Lime both before and after SetDefaultColor, so
    ''' it ends up Lime whatever that call does to it. KnipperTimer stays stopped until Sel holds
    ''' the new value, so no tick fires while the colors are being rebuilt.
    ''' </summary>
    Public Sub KlikKLVrij()
        KLVrij.BackColor = Color.Lime
        KLVrij.Select()
        KnipperTimer.Stop()
        SetDefaultColor()
        KLVrij.BackColor = Color.Lime
        ' DoEvents lets pending window messages, such as repaints of the new colors, run before
        ' the rest of the highlighting.
        Application.DoEvents()
        ' Among the Klik routines in this file, only this one also resets EditListName and BelBij5
        ' to LightCyan.
        EditListName.BackColor = Color.LightCyan
        ' setMax(1) decides which indicator lights. If a turn limit is set, KLMaxVrij turns Yellow
        ' and SetTSPBRT is cleared; otherwise KLVrijTSP turns Yellow and SetTSPBRT is set. Either
        ' way, the flag ends up as the opposite of setMax(1).
        If setMax(1) = True Then
            KLMaxVrij.BackColor = Color.Yellow
            Spelers.SetTSPBRT = False
        Else
            KLVrijTSP.BackColor = Color.Yellow
            Spelers.SetTSPBRT = True
        End If
        KLNumVrij.Enabled = True
        KLNumVrij.BackColor = Color.Yellow
        ShotL1.BackColor = Color.Yellow
        BelBij5.BackColor = Color.LightCyan
        ' Sel is set just before the timer restarts. The Max click handlers compare against Sel to
        ' decide whether to act.
        Sel = 1
        KnipperTimer.Start()
    End Sub

    ''' <summary>
    ''' A click on KLMaxVrij is ignored unless KL Vrij is the current selection (Sel = 1). When it
    ''' acts, it may ask for the user password, then asks for confirmation, and only after OK
    ''' switches the type to a turn limit.
    ''' </summary>
    Private Sub KLMaxVrij_Click(sender As Object, e As EventArgs) Handles KLMaxVrij.Click
        If Sel = 1 Then
            ' When Spelers.UserPW is on, the typed text must match Spelers.UserCode. Because of
            ' Option Compare Text, the comparison ignores case, so "abc" matches "ABC". A mismatch
            ' shows "Fout wachtwoord" and returns with all settings left as they were.
            If Spelers.UserPW Then
                UserPasw.ShowDialog()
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
            ' The question depends on the number box. A value of 25 gives "Spelen naar maximum 25
            ' beurten?", while zero or less asks about an unlimited number of turns. In both
            ' cases, OK sets the same limit flag.
            If KLNumVrij.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar maximum " & KLNumVrij.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If
            Vragen.ShowDialog()
            ' Any result other than OK leaves setMax and every color unchanged. Vragen is disposed
            ' on both paths.
            If Vragen.DialogResult <> DialogResult.OK Then
                Vragen.Dispose()
                Exit Sub
            Else
                Vragen.Dispose()
            End If
            ' Setting setMax(1) here is what makes later calls to KlikKLVrij light KLMaxVrij
            ' instead of KLVrijTSP.
            setMax(1) = True
            Spelers.SetTSPBRT = False
            ' Once the limit is confirmed, the blink timer is stopped here; the Klik routines
            ' start it again on the next selection.
            KnipperTimer.Stop()
            KLMaxVrij.BackColor = Color.Yellow
            KLVrijTSP.BackColor = Color.LightCyan
            KLNumVrij.Select()
        End If
    End Sub


    Private Sub KLBand_Click(sender As Object, e As EventArgs) Handles KLBand.Click
        KlikKLBand()
        KLNumBand.Select()
    End Sub
    ''' <summary>
    ''' Selects KL Band as Sel 2 with the same steps as KlikKLVrij, except that the number box is
    ''' enabled before the setMax test and EditListName and BelBij5 are not touched.
    ''' </summary>
    Public Sub KlikKLBand()
        KLBand.BackColor = Color.Lime
        KLBand.Select()
        KnipperTimer.Stop()
        SetDefaultColor()
        KLBand.BackColor = Color.Lime
        Application.DoEvents()
        KLNumBand.BackColor = Color.Yellow
        KLNumBand.Enabled = True
        If setMax(2) = True Then
            Spelers.SetTSPBRT = False
            KLMaxBand.BackColor = Color.Yellow
        Else
            Spelers.SetTSPBRT = True
            KLBandTSP.BackColor = Color.Yellow
        End If
        ShotL2.BackColor = Color.Yellow
        Sel = 2
        KnipperTimer.Start()
    End Sub

    ''' <summary>
    ''' Follows KLMaxVrij_Click for Sel = 2. UserPasw.Dispose is called after the password block, so
    ''' it runs whether or not a password was asked for.
    ''' </summary>
    Private Sub KLMaxBand_Click(sender As Object, e As EventArgs) Handles KLMaxBand.Click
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
            End If
            UserPasw.Dispose()
            If KLNumBand.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar maximum " & KLNumBand.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If
            Vragen.ShowDialog()
            If Vragen.DialogResult <> DialogResult.OK Then
                Vragen.Dispose()
                Exit Sub
            Else
                Vragen.Dispose()
            End If
            setMax(2) = True
            Spelers.SetTSPBRT = False
            ' Unlike the other Max handlers here, this one sets ShotL2 Yellow again and does not
            ' stop KnipperTimer.
            ShotL2.BackColor = Color.Yellow
            KLBandTSP.BackColor = Color.LightCyan
            KLMaxBand.BackColor = Color.Yellow
            KLNumBand.Select()
        End If
    End Sub

    Private Sub KLKader_Click(sender As Object, e As EventArgs) Handles KLKader.Click
        KlikKLKader()
        KLNumKader.Select()
    End Sub
    ''' <summary>
    ''' Selects KL Kader as Sel 3 and lights ShotL3 alongside the number box and either KLMaxKader
    ''' or KLKaderTSP.
    ''' </summary>
    Public Sub KlikKLKader()
        KLKader.BackColor = Color.Lime
        KLKader.Select()
        KnipperTimer.Stop()
        SetDefaultColor()
        KLKader.BackColor = Color.Lime
        Application.DoEvents()
        KLNumKader.Enabled = True
        KLNumKader.BackColor = Color.Yellow
        If setMax(3) = True Then
            Spelers.SetTSPBRT = False
            KLMaxKader.BackColor = Color.Yellow
        Else
            Spelers.SetTSPBRT = True
            KLKaderTSP.BackColor = Color.Yellow
        End If
        ShotL3.BackColor = Color.Yellow
        Sel = 3
        KnipperTimer.Start()
    End Sub

    ''' <summary>
    ''' Guarded by Sel = 3, so clicking KLMaxKader while another type is selected has no effect. The
    ''' limit can only be changed for the highlighted type.
    ''' </summary>
    Private Sub KLMaxKader_Click(sender As Object, e As EventArgs) Handles KLMaxKader.Click
        If Sel = 3 Then
            If Spelers.UserPW Then
                UserPasw.ShowDialog()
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
            If KLNumKader.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar maximum " & KLNumKader.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If
            Vragen.ShowDialog()
            If Vragen.DialogResult <> DialogResult.OK Then
                Vragen.Dispose()
                Exit Sub
            Else
                Vragen.Dispose()
            End If
            ' After OK, KLKaderTSP goes back to LightCyan, leaving the Max control as the only
            ' Yellow indicator of this type.
            setMax(3) = True
            Spelers.SetTSPBRT = False
            KLMaxKader.BackColor = Color.Yellow
            KLKaderTSP.BackColor = Color.LightCyan
            KLNumKader.Select()
        End If
    End Sub

    Private Sub KLDrieband_Click(sender As Object, e As EventArgs) Handles KLDrieband.Click
        KlikKLDrieband()
        KLNumDrieband.Select()
    End Sub
    ''' <summary>
    ''' Selects KL Drieband as Sel 4. KlDriebandTSP is the same control as KLDriebandTSP, because
    ''' Visual Basic identifiers ignore case.
    ''' </summary>
    Public Sub KlikKLDrieband()
        KLDrieband.BackColor = Color.Lime
        KLDrieband.Select()
        KnipperTimer.Stop()
        SetDefaultColor()
        KLDrieband.BackColor = Color.Lime
        Application.DoEvents()
        KLNumDrieband.Enabled = True
        KLNumDrieband.BackColor = Color.Yellow
        If setMax(4) = True Then
            Spelers.SetTSPBRT = False
            KLMaxDrieband.BackColor = Color.Yellow
        Else
            Spelers.SetTSPBRT = True
            KlDriebandTSP.BackColor = Color.Yellow
        End If
        ShotL4.BackColor = Color.Yellow
        Sel = 4
        KnipperTimer.Start()
    End Sub

    ''' <summary>
    ''' Guarded by Sel = 4; the password check and confirmation follow the KLMaxVrij pattern, and
    ''' cancelling at either step leaves setMax(4) as it was.
    ''' </summary>
    Private Sub KLMaxDrieband_Click(sender As Object, e As EventArgs) Handles KLMaxDrieband.Click
        If Sel = 4 Then
            If Spelers.UserPW Then
                UserPasw.ShowDialog()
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
            If KLNumDrieband.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar maximum " & KLNumDrieband.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If
            Vragen.ShowDialog()
            If Vragen.DialogResult <> DialogResult.OK Then
                Vragen.Dispose()
                Exit Sub
            Else
                Vragen.Dispose()
            End If
            setMax(4) = True
            Spelers.SetTSPBRT = False
            KLMaxDrieband.BackColor = Color.Yellow
            KlDriebandTSP.BackColor = Color.LightCyan
            KLNumDrieband.Select()
        End If
    End Sub
    Private Sub MTVrij_Click(sender As Object, e As EventArgs) Handles MTVrij.Click
        KlikMTVrij()
        MTNumVrij.Select()
    End Sub
    ''' <summary>
    ''' Selects MT Vrij as Sel 5, the first of the MT group; setMax indexes 5 to 8 pair with MT
    ''' Vrij, Band, Kader and Drieband, as 1 to 4 do for KL.
    ''' </summary>
    Public Sub KlikMTVrij()
        MTVrij.BackColor = Color.Lime
        MTVrij.Select()
        KnipperTimer.Stop()
        SetDefaultColor()
        MTVrij.BackColor = Color.Lime
        Application.DoEvents()
        MTNumVrij.Enabled = True
        MTNumVrij.BackColor = Color.Yellow
        If setMax(5) = True Then
            Spelers.SetTSPBRT = False
            MTMaxVrij.BackColor = Color.Yellow
        Else
            Spelers.SetTSPBRT = True
            MTVrijTSP.BackColor = Color.Yellow
        End If
        ShotL5.BackColor = Color.Yellow
        Sel = 5
        KnipperTimer.Start()
    End Sub

    ''' <summary>
    ''' Guarded by Sel = 5. For example, with MTNumVrij at 0 the question asks about unlimited
    ''' turns, and OK still sets setMax(5) to True and clears SetTSPBRT.
    ''' </summary>
    Private Sub MTMaxVrij_Click(sender As Object, e As EventArgs) Handles MTMaxVrij.Click
        If Sel = 5 Then
            If Spelers.UserPW Then
                UserPasw.ShowDialog()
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
            If MTNumVrij.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar maximum " & MTNumVrij.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If
            Vragen.ShowDialog()
            If Vragen.DialogResult <> DialogResult.OK Then
                Vragen.Dispose()
                Exit Sub
            Else
                Vragen.Dispose()
            End If
            setMax(5) = True
            Spelers.SetTSPBRT = False
            MTMaxVrij.BackColor = Color.Yellow
            MTVrijTSP.BackColor = Color.LightCyan
            MTNumVrij.Select()
        End If
    End Sub

    Private Sub MTBand_Click(sender As Object, e As EventArgs) Handles MTBand.Click
        KlikMTBand()
        MTNumBand.Select()
    End Sub
    ''' <summary>
    ''' Selects MT Band as Sel 6 and lights ShotL6; the Max or TSP choice again comes from
    ''' setMax(6).
    ''' </summary>
    Public Sub KlikMTBand()
        MTBand.BackColor = Color.Lime
        MTBand.Select()
        KnipperTimer.Stop()
        SetDefaultColor()
        MTBand.BackColor = Color.Lime
        Application.DoEvents()
        MTNumBand.Enabled = True
        MTNumBand.BackColor = Color.Yellow
        If setMax(6) = True Then
            Spelers.SetTSPBRT = False
            MTMaxBand.BackColor = Color.Yellow
        Else
            Spelers.SetTSPBRT = True
            MTBandTSP.BackColor = Color.Yellow
        End If
        ShotL6.BackColor = Color.Yellow
        Sel = 6
        KnipperTimer.Start()
    End Sub

    ''' <summary>
    ''' Guarded by Sel = 6; it works like the other Max handlers, with MTNumBand supplying the
    ''' number shown in the question.
    ''' </summary>
    Private Sub MTMaxBand_Click(sender As Object, e As EventArgs) Handles MTMaxBand.Click
        If Sel = 6 Then
            If Spelers.UserPW Then
                UserPasw.ShowDialog()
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
            If MTNumBand.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar maximum " & MTNumBand.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If
            Vragen.ShowDialog()
            If Vragen.DialogResult <> DialogResult.OK Then
                Vragen.Dispose()
                Exit Sub
            Else
                Vragen.Dispose()
            End If
            setMax(6) = True
            Spelers.SetTSPBRT = False
            MTMaxBand.BackColor = Color.Yellow
            MTBandTSP.BackColor = Color.LightCyan
            MTNumBand.Select()
        End If
    End Sub

    Private Sub MTKader_Click(sender As Object, e As EventArgs) Handles MTKader.Click
        KlikMTKader()
        MTNumKader.Select()
    End Sub
    ''' <summary>
    ''' Selects MT Kader as Sel 7 and lights ShotL7; the timer is stopped around the recoloring as
    ''' in the other routines.
    ''' </summary>
    Public Sub KlikMTKader()
        MTKader.BackColor = Color.Lime
        MTKader.Select()
        KnipperTimer.Stop()
        SetDefaultColor()
        MTKader.BackColor = Color.Lime
        Application.DoEvents()
        MTNumKader.Enabled = True
        MTNumKader.BackColor = Color.Yellow
        If setMax(7) = True Then
            Spelers.SetTSPBRT = False
            MTMaxKader.BackColor = Color.Yellow
        Else
            Spelers.SetTSPBRT = True
            MTKaderTSP.BackColor = Color.Yellow
        End If
        ShotL7.BackColor = Color.Yellow
        Sel = 7
        KnipperTimer.Start()
    End Sub

    ''' <summary>
    ''' Guarded by Sel = 7; after OK, MTKaderTSP returns to LightCyan and focus goes back to
    ''' MTNumKader.
    ''' </summary>
    Private Sub MTMaxKader_Click(sender As Object, e As EventArgs) Handles MTMaxKader.Click
        If Sel = 7 Then
            If Spelers.UserPW Then
                UserPasw.ShowDialog()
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
            If MTNumKader.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar maximum " & MTNumKader.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If
            Vragen.ShowDialog()
            If Vragen.DialogResult <> DialogResult.OK Then
                Vragen.Dispose()
                Exit Sub
            Else
                Vragen.Dispose()
            End If
            setMax(7) = True
            Spelers.SetTSPBRT = False
            MTMaxKader.BackColor = Color.Yellow
            MTKaderTSP.BackColor = Color.LightCyan
            MTNumKader.Select()
        End If
    End Sub

    Private Sub MTDrieband_Click(sender As Object, e As EventArgs) Handles MTDrieband.Click
        KlikMTDrieband()
        MTNumDrieband.Select()
    End Sub
    ''' <summary>
    ''' Selects MT Drieband as Sel 8. Here the button is selected first and made Lime only once,
    ''' after SetDefaultColor, which gives the same final color as the other routines.
    ''' </summary>
    Public Sub KlikMTDrieband()

        MTDrieband.Select()
        KnipperTimer.Stop()
        SetDefaultColor()
        MTDrieband.BackColor = Color.Lime
        Application.DoEvents()
        MTNumDrieband.Enabled = True
        MTNumDrieband.BackColor = Color.Yellow
        If setMax(8) = True Then
            Spelers.SetTSPBRT = False
            MTMaxDrieband.BackColor = Color.Yellow
        Else
            Spelers.SetTSPBRT = True
            MTDriebandTSP.BackColor = Color.Yellow
        End If
        ShotL8.BackColor = Color.Yellow
        Sel = 8
        KnipperTimer.Start()
    End Sub

    ''' <summary>
    ''' Guarded by Sel = 8; it is the last of the eight Max handlers and uses the same password,
    ''' confirmation and recolor steps.
    ''' </summary>
    Private Sub MTMaxDrieband_Click(sender As Object, e As EventArgs) Handles MTMaxDrieband.Click
        If Sel = 8 Then
            If Spelers.UserPW Then
                UserPasw.ShowDialog()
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
            If MTNumDrieband.Value > 0 Then
                Vragen.Label1.Text = "Spelen naar maximum " & MTNumDrieband.Value & " beurten?"
            Else
                Vragen.Label1.Text = "Spelen naar onbeperkt aantal beurten?"
            End If
            Vragen.ShowDialog()
            If Vragen.DialogResult <> DialogResult.OK Then
                Vragen.Dispose()
                Exit Sub
            Else
                Vragen.Dispose()
            End If
            setMax(8) = True
            Spelers.SetTSPBRT = False
            MTMaxDrieband.BackColor = Color.Yellow
            MTDriebandTSP.BackColor = Color.LightCyan
            MTNumDrieband.Select()
        End If
    End Sub

    ''' <summary>
    ''' Sets follows the same click pattern: KlikSets does the selection work, and focus then moves
    ''' to SetsNumBRT.
    ''' </summary>
    Private Sub Sets_Click(sender As Object, e As EventArgs) Handles Sets.Click
        KlikSets()
        SetsNumBRT.Select()
    End Sub

End Class
