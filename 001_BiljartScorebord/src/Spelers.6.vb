' Finishes the start-up of the player list after the splash screen. It checks free space on C,
' mains power, whether a non-USB default printer can reach the network, the club name, the sound
' volume and a one-time exit hint, and shows a dialog only when one of these needs the user. It
' then decides whether an interrupted match is resumed and matches the recovered players against
' the 30 stored names and targets. When the match qualifies, it fills Scorebord with the recovered
' scores, averages, last five turns and remaining points, shows it and leaves Part2 early. The
' Shown and EnabledChanged handlers hand the keyboard back to the board or the list after that.
' Option Compare Text makes the string = and <> tests below case-insensitive.
Option Compare Text
Imports Microsoft.Win32
Imports System.IO
Imports System.Threading
Imports System.Net.NetworkInformation
Imports System.Printing
Imports System.Drawing.Printing
Imports System.Management

Partial Public Class Spelers
    Inherits Form

    ''' <summary>
    ''' Returns early in two cases: when a match is resumed, after Scorebord.Show, and when a
    ''' non-numeric target switches the list to text mode. Only in the remaining case does it reach
    ''' the shot-timer setting and the deletion of GetLastMatchBack at its end.
    ''' </summary>
    Public Sub Part2()
        ' The rest of the start-up sequence
        TopMost = False
        Dim selectedPrinter As String
        ' SameNameA and SameNameB record whether player A's and B's names occur in the stored
        ' list. SameNameAisB and SameNameBisA record whether that entry's stored target equals the
        ' player's recovered points. Together they decide RecoverMatch.
        Dim SameNameA As Boolean
        Dim SameNameB As Boolean
        Dim SameNameAisB As Boolean
        Dim SameNameBisA As Boolean
        ' Close de splashscreen as buttons ar need to be used
        ' Check free space on disk C
        Dim TotalFreeSpace As Decimal = 0
        ' The empty Catch means a failing drive query or dialog only skips the warning, and
        ' start-up carries on.
        Try
            For Each drive As DriveInfo In DriveInfo.GetDrives()
                ' Only a ready C:\ drive is counted. If C is absent or not ready, TotalFreeSpace
                ' stays 0 and the > 0 test below suppresses the warning.
                If drive.Name = "C:\" And drive.IsReady Then
                    TotalFreeSpace = drive.TotalFreeSpace
                End If
            Next
            ' Converts bytes to whole Gb, rounded up, so the < 2 test fires only for 1 Gb or less.
            ' For example, 0.5 Gb free becomes 1 and warns, while 1.2 Gb becomes 2 and does not.
            TotalFreeSpace = Math.Ceiling(TotalFreeSpace / 1073741824)
            If TotalFreeSpace < 2 And TotalFreeSpace > 0 Then
                Dialog1.Label1.Text = "Vrije ruimte op schijf C is minder dan " & TotalFreeSpace & " Gb"
                ' Every dialog in Part2 is preceded by this sequence. If SPLtime is below 3, wait
                ' a second; then dispose the splash, make this form visible and toggle TopMost to
                ' bring it forward. DoEvents between the steps lets each change paint before the
                ' modal dialog blocks the thread.
                If SplashScreen.SPLtime < 3 Then System.Threading.Thread.Sleep(1000)
                SplashScreen.Dispose()
                Application.DoEvents()
                Opacity = 100
                Application.DoEvents()
                TopMost = True
                Application.DoEvents()
                TopMost = False
                Application.DoEvents()
                Dialog1.ShowDialog()
                Dialog1.Dispose()
            End If
        Catch
        End Try

        ' PowerLineStatus 0 is Offline, which means running on battery; Online and Unknown do not
        ' warn. The board's mouse timer is stopped before the cursor is forced visible.
        If CInt(SystemInformation.PowerStatus.PowerLineStatus) = 0 Then
            Scorebord.Mousetimer.Stop()
            ' ShowCursor returns the display counter, and the cursor shows only while that counter
            ' is non-negative. Repeating the call until MouseStatus is at least 0 therefore shows
            ' the cursor however many times it was hidden.
            Do While MouseStatus < 0
                MouseStatus = ShowCursor(True)
            Loop
            Dialog1.Label1.Text = "Netstroom niet aangesloten"
            If SplashScreen.SPLtime < 3 Then System.Threading.Thread.Sleep(1000)
            SplashScreen.Dispose()
            Application.DoEvents()
            Opacity = 100
            Application.DoEvents()
            TopMost = True
            Application.DoEvents()
            TopMost = False
            Application.DoEvents()
            Dialog1.CheckPower = True
            Dialog1.ShowDialog()
            Dialog1.Dispose()
        End If

        ' A new PrinterSettings carries the system default printer's name. A USB printer skips the
        ' network checks entirely.
        Dim DInstall As PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        selectedPrinter = DInstall.PrinterName
        If Not PrinterIsUSB(selectedPrinter) Then
            WifiConnected = False
            CheckWifi()
            ' When CheckWifi leaves WifiConnected False, a ping is tried. Only an exception thrown
            ' by Ping shows the warning; a False result is ignored.
            If Not WifiConnected Then
                Try
                    My.Computer.Network.Ping("www.microsoft.com")
                Catch
                    If SplashScreen.SPLtime < 3 Then System.Threading.Thread.Sleep(1000)
                    SplashScreen.Dispose()
                    Application.DoEvents()
                    TopMost = True
                    Application.DoEvents()
                    TopMost = False
                    Application.DoEvents()
                    Opacity = 100
                    Application.DoEvents()
                    Dialog2.Label1.Text = "Geen netwerkverbinding"
                    Dialog2.Label2.Text = "Printer kan niet afdrukken"
                    Dialog2.ShowDialog()
                    Dialog2.Dispose()
                End Try
            End If
        End If
        NoAction = False

        ' The club name is the first line of Clubnaam.dat. A read error is swallowed and leaves
        ' Club unchanged.
        If IO.File.Exists(SettingMap & "Clubnaam.dat") Then
            Try
                Using sr As New IO.StreamReader(SettingMap & "Clubnaam.dat")
                    Club = sr.ReadLine
                End Using
            Catch ex As Exception
            End Try
        End If
        ' Without a stored name, the user must enter one in the Clubnaam dialog before start-up
        ' continues. The cursor is made visible first.
        If Club = "" Then
            Do While MouseStatus < 0
                MouseStatus = ShowCursor(True)
            Loop
            If SplashScreen.SPLtime < 3 Then System.Threading.Thread.Sleep(1000)
            SplashScreen.Dispose()
            Application.DoEvents()
            Opacity = 100
            Application.DoEvents()
            TopMost = True
            Application.DoEvents()
            TopMost = False
            Application.DoEvents()
            Clubnaam.ShowDialog()
            Clubnaam.Dispose()
        End If
        ' Sound in volume
        Try
            ' Muted is only ever set here, never cleared. The system volume is read and clamped to
            ' 0..100.
            If Getmute() Then Muted = True

            PCSoundVolume = GetVol()
            If PCSoundVolume < 0 Then
                PCSoundVolume = 0
            End If
            If PCSoundVolume > 100 Then
                PCSoundVolume = 100
            End If
            Application.DoEvents()
            ' Val turns a missing or non-numeric line into 0, and the result is clamped to 0..100
            ' before SetVol applies it. When muted, VolMu is then sent to this window through
            ' SendMessageW. Any exception in the block is swallowed.
            If IO.File.Exists(SettingMap & "Volume") Then
                Using sr As New IO.StreamReader(SettingMap & "Volume")
                    ScorebordSoundVolume = CInt(Val(sr.ReadLine))
                    If ScorebordSoundVolume < 0 Then
                        ScorebordSoundVolume = 0
                    End If
                    If ScorebordSoundVolume > 100 Then
                        ScorebordSoundVolume = 100
                    End If
                End Using
                SetVol()
                If Muted Then
                    SendMessageW(Me.Handle, MsgNo, Me.Handle, New IntPtr(VolMu))
                End If
            End If
            Application.DoEvents()
        Catch ex As Exception
        End Try

        ' A marker file in Crmp gates the exit hint: it is shown while the file is absent, and the
        ' file is then created empty so later starts skip the hint.
        If Not IO.File.Exists(Crmp & "xosfz5yq4nf91e") Then
            If SplashScreen.SPLtime < 3 Then System.Threading.Thread.Sleep(1000)
            SplashScreen.Dispose()
            Application.DoEvents()
            Opacity = 100
            Application.DoEvents()
            TopMost = True
            Application.DoEvents()
            TopMost = False
            Application.DoEvents()
            Dialog2.Label1.Text = "Eenmalige melding"
            Dialog2.Label2.Text = "Om het programma af te sluiten plaats de muis in de linkeronderhoek of CTRL-F6 of CTRL-6"
            Dialog2.ShowDialog()
            Dialog2.Dispose()
            Using SW = New IO.StreamWriter(Crmp & "xosfz5yq4nf91e")
            End Using
            NoAction = False
        End If

        ' When an interrupted match is being recovered, its list is selected first and the cursor
        ' is made visible.
        If RecoverF8 Then Lijst = LaatsteWedstrijdLijst
        If RecoverF8 Then
            Do While MouseStatus < 0
                MouseStatus = ShowCursor(True)
            Loop
            ' With F8Start present, the match is resumed without asking. If it was played in
            ' another mode, the user is only told the mode switches to LaatsteLijst before
            ' LijstOphalen loads that list.
            If IO.File.Exists(TempMap & "F8Start") Then
                If LijstIsAndere Then
                    If SplashScreen.SPLtime < 3 Then System.Threading.Thread.Sleep(1000)
                    SplashScreen.Dispose()
                    Application.DoEvents()
                    Opacity = 100
                    Application.DoEvents()
                    TopMost = True
                    Application.DoEvents()
                    TopMost = False
                    Application.DoEvents()
                    Dialog2.Label1.Text = "De speelwijze van de te heropenen wedstrijd is een andere speelwijze"
                    Dialog2.Label2.Text = "De speelwijze wordt omgeschakeld naar " & LaatsteLijst
                    Dialog2.Width = 1000
                    Dialog2.ShowDialog()
                    Dialog2.Dispose()
                End If
                Lijst = LaatsteWedstrijdLijst
                Dialog3.Dispose()
                LijstOphalen()
            Else
                ' Without F8Start, the user is asked. The question depends on the marker files:
                ' both present means an unfinished set match, only SetSerieNotEnded means an
                ' unfinished set series, and neither falls back to OmschakelLijstNaam. The width
                ' is set per text.
                If LijstIsAndere Then
                    If SplashScreen.SPLtime < 3 Then System.Threading.Thread.Sleep(1000)
                    SplashScreen.Dispose()
                    Application.DoEvents()
                    Opacity = 100
                    Application.DoEvents()
                    TopMost = True
                    Application.DoEvents()
                    TopMost = False
                    Application.DoEvents()
                    If IO.File.Exists(TempMap & "WedstrijdNotEnded") And IO.File.Exists(TempMap & "SetSerieNotEnded") Then
                        Dialog3.Label1.Text = "Er is een onafgewerkte wedstrijd in Spelen naar sets"
                        Dialog3.Label2.Text = "De laatste set wedstrijd opnieuw openen?"
                        Dialog3.Width = 1000
                    Else
                        If IO.File.Exists(TempMap & "SetSerieNotEnded") Then
                            Dialog3.Label1.Text = "De reeks Spelen naar sets is niet ten einde"
                            Dialog3.Label2.Text = "De set opnieuw openen?"
                            Dialog3.Width = 850
                        Else
                            If OmschakelLijstNaam = "Sets" Then
                                Dialog3.Width = 750 * Verhh
                                Dialog3.Label1.Text = "Er is een onafgewerkte set-wedstrijd"
                                Dialog3.Label2.Text = "De set openen?"
                            Else
                                Dialog3.Width = 1100
                                Dialog3.Label1.Text = "Er is een onafgewerkte wedstrijd in " & OmschakelLijstNaam
                                Dialog3.Label2.Text = "Deze wedstrijd openen?"
                            End If
                        End If
                    End If
                Else
                    If SplashScreen.SPLtime < 3 Then System.Threading.Thread.Sleep(1000)
                    SplashScreen.Dispose()
                    Application.DoEvents()
                    Opacity = 100
                    Application.DoEvents()
                    TopMost = True
                    Application.DoEvents()
                    TopMost = False
                    Application.DoEvents()
                    If IO.File.Exists(TempMap & "WedstrijdNotEnded") And IO.File.Exists(TempMap & "SetSerieNotEnded") Then
                        Dialog3.Label1.Text = "Er is een onafgewerkte wedstrijd in Spelen naar sets"
                        Dialog3.Label2.Text = "Deze wedstrijd openen?"
                        Dialog3.Width = 1000
                    Else
                        If IO.File.Exists(TempMap & "SetSerieNotEnded") Then
                            Dialog3.Label1.Text = "De reeks Spelen naar sets is niet ten einde"
                            Dialog3.Label2.Text = "Deze wedstrijd openen?"
                            Dialog3.Width = 900
                        End If
                    End If
                End If
                ' Yes is preselected, and OK loads the last match's list. Any other answer opens a
                ' second question with No preselected. Only OK there drops the recovery by
                ' clearing RecoverF8; declining keeps it.
                Dialog3.Ja_Button.Select()
                Dialog3.ShowDialog()
                If Dialog3.DialogResult = DialogResult.OK Then
                    Lijst = LaatsteWedstrijdLijst
                    Dialog3.Dispose()
                    LijstOphalen()
                Else
                    Dialog3.Dispose()
                    Dialog3.SelectButtonNee = True
                    Dialog3.Width = 1300
                    Dialog3.Label1.Text = "Deze wedstrijd gaat verloren bij het starten van de volgende wedstrijd"
                    Dialog3.Label2.Text = "Ben je zeker dat deze wedstrijd mag verloren gaan?"
                    Dialog3.ShowDialog()
                    If Dialog3.DialogResult = DialogResult.OK Then RecoverF8 = False
                    Dialog3.Dispose()
                End If
            End If
        End If

        ' SpelerA/B and TeSpelenA/B take the recovered names and targets before the list lookup
        ' below may replace RecoverTSPA and RecoverTSPB.
        SpelerA = PlayerNaamA
        SpelerB = PlayerNaamB
        TeSpelenA = CStr(RecoverTSPA)
        TeSpelenB = CStr(RecoverTSPB)

        ' Find Spelers in list or new
        SameNameA = False
        SameNameB = False
        SameNameAisB = False
        SameNameBisA = False
        ' Reads 30 name/target line pairs into textBox1..30 and TSP1..30, mirrored in
        ' NamenChecklist and TSPChecklist from index 1. Past the end of the file ReadLine returns
        ' Nothing, so any remaining boxes end up empty.
        If IO.File.Exists(GegevensOpslagBestand) Then
            Using sr As New IO.StreamReader(GegevensOpslagBestand)
                For Nummer As Integer = 1 To 30
                    Ttextboxstring = "textBox" & Nummer
                    TtextBox = CType(Me.Controls.Item(Ttextboxstring), TextBox)
                    TTSPBoxstring = "TSP" & Nummer
                    TTSPbox = CType(Me.Controls.Item(TTSPBoxstring), TextBox)
                    TtextBox.Text = sr.ReadLine()
                    TTSPbox.Text = sr.ReadLine()
                    ' Any non-empty, non-numeric target sets TSPF. After the loop, that switches
                    ' to text mode and leaves Part2 without resuming a match.
                    If Not IsNumeric(TTSPbox.Text) And TTSPbox.Text <> "" Then TSPF = True
                    NamenChecklist(Nummer) = TtextBox.Text
                    TSPChecklist(Nummer) = TTSPbox.Text

                    ' Without F8 recovery, the stored target replaces RecoverTSPA; with it, the
                    ' recovered target stands. If the stored target equals the recovered points
                    ' (for example "25" and 25 points), A is marked out and SameNameAisB is set.
                    If TtextBox.Text <> "" And UCase(PlayerNaamA) = UCase(TtextBox.Text) Then
                        If Not RecoverF8 Then RecoverTSPA = CInt(Val(TTSPbox.Text))
                        SameNameA = True
                        If TTSPbox.Text <> "" And Val(TTSPbox.Text) = RecoverPuntenA Then
                            Scorebord.SpelerAUit = True
                            SameNameAisB = True
                        End If
                    End If

                    If TtextBox.Text <> "" And UCase(PlayerNaamB) = UCase(TtextBox.Text) Then
                        If Not RecoverF8 Then RecoverTSPB = CInt(Val(TTSPbox.Text))
                        SameNameB = True
                        If TTSPbox.Text <> "" And Val(TTSPbox.Text) = RecoverPuntenB Then
                            SameNameBisA = True
                        End If
                    End If
                Next
            End Using
        End If
        If TSPF Then
            SwitchToTextMode = True
            PressTextModeKnop()
            Exit Sub
        End If
        ' Double names are checked after the list is loaded and before the recovery decision.
        CheckDoubleNames() ' Check double names
        ' With PlayerRight, a stored target equal to the recovered points, or a name missing from
        ' the list, blocks RecoverMatch. The test at 323 then blocks it for a missing name
        ' whatever PlayerRight is.
        If PlayerRight And (SameNameAisB Or SameNameBisA Or Not SameNameA Or Not SameNameB) Then
            RecoverMatch = False
        Else
            RecoverMatch = True
        End If
        Application.DoEvents()

        If Not SameNameA Or Not SameNameB Then
            RecoverMatch = False
        End If
        Application.DoEvents()

        ' LastMatchCorrection is dropped when both players are still below their targets. With
        ' targets 30/25 and points 20/18 it is cleared; if A has 30 of 30 it is kept.
        If RecoverTSPA > RecoverPuntenA And RecoverTSPB > RecoverPuntenB Then
            LastMatchCorrection = False
        End If
        Application.DoEvents()
        ' And binds tighter than Or, and neither short-circuits. The board is resumed in two
        ' cases. The first is F8 recovery on list 10 or with at least one turn, with RecoverMatch
        ' or LastMatchCorrection and no turn maximum. The second is RecoverMatch or
        ' LastMatchCorrection with a turn maximum not yet reached, for example 15 turns of 20.
        If (RecoverF8 And LijstNummer = 10 Or RecoverF8 And RecoverBrt > 0) And ((RecoverMatch Or LastMatchCorrection) And BeurtenMaximum = 0) Or (RecoverMatch Or LastMatchCorrection) And (BeurtenMaximum > 0 And RecoverBrt < BeurtenMaximum) Then
            ScorebordOnTop = True
            Dim TSPBrtA As Boolean
            Dim TSPBrtB As Boolean
            TopMost = False
            Activate()
            Scorebord.Opacity = 0
            If RecoverF8 Then
                NoEnter = Dialog3.NoEnterFromDialog
                If RecoverBrt > 0 Then
                    Dim Voortgang As String
                    Dim Begin As Integer
                    Voortgang = "" ' calculate gemiddelden setpuntenA
                    ' The average is points per turn with three decimals:
                    ' truncate(points/turns*1000), zero-pad to at least four digits, then put a
                    ' comma before the last three. 25/20 gives 1250, shown as "1,250"; 7/20 gives
                    ' 350, padded to "0350" and shown as "0,350"; 1/200 gives "0005", shown as
                    ' "0,005". An average of 0 shows as "0".
                    Voortgang = CStr(Math.Truncate(CDec(RecoverPuntenA / RecoverBrt * 1000)))
                    If Val(Voortgang) < 1000 Then Voortgang = "0" & Voortgang
                    If Val(Voortgang) < 100 Then Voortgang = "0" & Voortgang
                    If Val(Voortgang) < 10 Then Voortgang = "0" & Voortgang
                    If Val(Voortgang) > 0 Then
                        Begin = Voortgang.Length - 3
                        Scorebord.GemA.Text = Voortgang.Insert(Begin, ",")
                    Else
                        Scorebord.GemA.Text = 0
                    End If
                    If Mid(Scorebord.GemA.Text, 1, 1) = "," Then
                        Scorebord.GemA.Text = "0" & Scorebord.GemA.Text
                    End If
                    ' calculate gemiddelden setpuntenB
                    Voortgang = CStr(Math.Truncate(CDec(RecoverPuntenB / RecoverBrt * 1000)))
                    If Val(Voortgang) < 1000 Then Voortgang = "0" & Voortgang
                    If Val(Voortgang) < 100 Then Voortgang = "0" & Voortgang
                    If Val(Voortgang) < 10 Then Voortgang = "0" & Voortgang
                    If Val(Voortgang) > 0 Then
                        Begin = Voortgang.Length - 3
                        Scorebord.GemB.Text = Voortgang.Insert(Begin, ",")
                    Else
                        Scorebord.GemB.Text = 0
                    End If
                    If Mid(Scorebord.GemB.Text, 1, 1) = "," Then
                        Scorebord.GemB.Text = "0" & Scorebord.GemB.Text
                    End If
                End If
                Scorebord.InPutFromList = True
                Scorebord.Datum = RecoverDatum
                Scorebord.HSA.Text = CStr(RecoverHRA)
                Scorebord.HSB.Text = CStr(RecoverHRB)
                Scorebord.BRT.Text = CStr(RecoverBrt)
                Scorebord.SPA.Text = PlayerNaamA
                Scorebord.SPB.Text = PlayerNaamB
                Scorebord.BPA.Text = CStr(RecoverPuntenA)
                Scorebord.BPB.Text = CStr(RecoverPuntenB)
                Scorebord.TSPA.Text = CStr(RecoverTSPA)
                Scorebord.TSPB.Text = CStr(RecoverTSPB)
                Scorebord.BeginKnop.Visible = False
                ' CByte throws if GespSets is outside 0..255.
                Scorebord.GespeeldeSets = CByte(GespSets)
                If BeurtenMaximum > 0 Then
                    Scorebord.SpelerBUit = False
                    Scorebord.MaximumBrt = True
                End If

                ' With no turns played, A starts: NPA is shown and the end-of-match evaluation is
                ' skipped.
                If RecoverBrt = 0 Then
                    Scorebord.NPA.Visible = True
                    Scorebord.NPB.Visible = False
                Else
                    If LastMatchCorrection Or RecoverF8 Then
                        Scorebord.Datum = RecoverDatum
                        Scorebord.HSA.Text = CStr(RecoverHRA)
                        Scorebord.HSB.Text = CStr(RecoverHRB)
                        Scorebord.BRT.Text = CStr(RecoverBrt)
                        Scorebord.InPutFromList = True
                        Scorebord.SPA.Text = PlayerNaamA
                        Scorebord.SPB.Text = PlayerNaamB
                        Scorebord.BPA.Text = CStr(RecoverPuntenA)
                        Scorebord.BPB.Text = CStr(RecoverPuntenB)
                        Scorebord.TSPA.Text = CStr(RecoverTSPA)
                        Scorebord.TSPB.Text = CStr(RecoverTSPB)
                        ' An even number of played sets sets NaamSB, an odd number clears it; for
                        ' example 2 gives True and 3 gives False.
                        If GespSets Mod 2 = 0 Then
                            NaamSB = True
                        Else
                            NaamSB = False
                        End If
                        Scorebord.GewA = CByte(RecoveredWinsA)
                        Scorebord.GewB = CByte(RecoveredWinsB)
                        Scorebord.SetPuntenA.Text = CStr(RecoveredWinsA)
                        Scorebord.SetpuntenB.Text = CStr(RecoveredWinsB)
                        Scorebord.SetP.Text = "Set " & CStr(GespSets)
                        ' Only list 10 keeps the recovered set count; every other list restarts at
                        ' set 1.
                        If LijstNummer = 10 Then
                            Scorebord.GespeeldeSets = CByte(GespSets)
                        Else
                            Scorebord.GespeeldeSets = 1
                        End If
                        ' Decides whether the restored match had already ended. Outside list 10,
                        ' these conditions end it: the turn limit reached under SetTSP or
                        ' MaxBeurten, or the recovered maximum exceeded, both only with
                        ' PlayerRight; A reaching the target with PlayerRight; or B reaching the
                        ' target alone. MaxBeurten then marks the end only when the turns exactly
                        ' equal RecoveredMaxBeurten.
                        If LijstNummer <> 10 Then ' SET of MATCH einde teken om de views te rekenen
                            If (RecoverSetMaxBeurten = "SetTSP" Or RecoverSetMaxBeurten = "MaxBeurten") And (BeurtenMaximum > 0 And RecoverBrt >= BeurtenMaximum) And PlayerRight Or (RecoveredMaxBeurten > 0 And RecoverBrt > RecoveredMaxBeurten) And PlayerRight Or (RecoverPuntenA = RecoverTSPA And PlayerRight Or RecoverPuntenB = RecoverTSPB) Then
                                If RecoverSetMaxBeurten = "MaxBeurten" Then
                                    If RecoveredMaxBeurten = RecoverBrt And PlayerRight Then Scorebord.Endcolor = True
                                Else
                                    Scorebord.Endcolor = True
                                End If
                            Else
                                Scorebord.Endcolor = False
                            End If
                        Else
                            ' On list 10 with unequal turns, PlayerRight plays no part, so any
                            ' single end condition ends the match.
                            If OngelijkeBeurten Then
                                If (RecoverSetMaxBeurten = "SetTSP" And BeurtenMaximum > 0 And RecoverBrt >= BeurtenMaximum Or RecoveredMaxBeurten > 0 And RecoverBrt > RecoveredMaxBeurten Or RecoverPuntenA = RecoverTSPA Or RecoverPuntenB = RecoverTSPB) Then
                                    Scorebord.Endcolor = True
                                Else
                                    Scorebord.Endcolor = False
                                End If
                            Else
                                ' With equal turns, PlayerRight is required for the turn limits
                                ' and for A's target, but B reaching the target ends the match
                                ' alone.
                                If (RecoverSetMaxBeurten = "SetTSP" And (BeurtenMaximum > 0 And RecoverBrt >= BeurtenMaximum And PlayerRight)) Or ((RecoveredMaxBeurten > 0 And RecoverBrt > RecoveredMaxBeurten) And PlayerRight) Or (RecoverPuntenA = RecoverTSPA And PlayerRight) Or (RecoverPuntenB = RecoverTSPB) Then
                                    Scorebord.Endcolor = True
                                Else
                                    Scorebord.Endcolor = False
                                End If
                            End If
                        End If
                        ' A finished match shows a dark blue board with the Begin button and hides
                        ' the turn markers, shields and last-turn fields.
                        If Scorebord.Endcolor Then
                            Scorebord.NPA.Visible = False
                            Scorebord.NPB.Visible = False
                            Scorebord.BackColor = Color.FromArgb(0, 0, 60)
                            Scorebord.BeginKnop.Visible = True
                            Scorebord.Shield1.Visible = False
                            Scorebord.Shield2.Visible = False
                            Scorebord.Shield3.Visible = False
                            Scorebord.Shield4.Visible = False
                            Scorebord.Shield3.Visible = False
                            Scorebord.Shield4.Visible = False
                            Scorebord.PTS1.Visible = False
                            Scorebord.PTS2.Visible = False
                            Scorebord.PTS3.Visible = False
                            Scorebord.PTS4.Visible = False
                            Scorebord.PTS5.Visible = False
                            Scorebord.PBS1.Visible = False
                            Scorebord.PBS2.Visible = False
                            Scorebord.PBS3.Visible = False
                            Scorebord.PBS4.Visible = False
                            Scorebord.PBS5.Visible = False
                            Scorebord.InPutFromF8 = True
                        Else ' Channel NTM
                            ' An unfinished match continues with A when PlayerRight, otherwise
                            ' with B. Only that player's TSPBrt flag may be true, and only when
                            ' SetTSPBRT is off; it allows the remaining-points indicator below.
                            If PlayerRight Then
                                Scorebord.NPA.Visible = True
                                Scorebord.NPB.Visible = False
                                If SetTSPBRT Then
                                    TSPBrtA = False
                                Else
                                    TSPBrtA = True
                                End If
                                TSPBrtB = False
                            Else
                                Scorebord.NPA.Visible = False
                                Scorebord.NPB.Visible = True
                                TSPBrtA = False
                                If SetTSPBRT Then
                                    TSPBrtB = False
                                Else
                                    TSPBrtB = True
                                End If
                            End If
                        End If
                    End If
                End If
                RecoverF8 = False

                ' ############################################
                ' ReCoverNTM() Code vervangen door 11 lijnen
                ' ############################################
                Dim MinNTM As Byte = 4
                ' The remaining-points threshold is 4, or 6 for KLVrijspel and MTVrijspel.
                If Lijst = "KLVrijspel" Or Lijst = "MTVrijspel" Then MinNTM = 6
                Scorebord.NTMA.Visible = False
                ' Remaining = target - points - current run, where Val turns an empty field into
                ' 0. It is written when 0 < remaining < MinNTM, and shown only if the player's
                ' flag is set and the target exceeds MinNTM. For example, target 30 and 27 points
                ' gives 3.
                If Val(Scorebord.TSPA.Text) - Val(Scorebord.BPA.Text) - Val(Scorebord.NPA.Text) < MinNTM And Val(Scorebord.TSPA.Text) - Val(Scorebord.BPA.Text) - Val(Scorebord.NPA.Text) > 0 Then
                    Scorebord.NTMA.Text = Val(Scorebord.TSPA.Text) - Val(Scorebord.BPA.Text) - Val(Scorebord.NPA.Text)
                    If TSPBrtA And Val(Scorebord.TSPA.Text) > MinNTM Then Scorebord.NTMA.Visible = True
                End If
                Scorebord.NTMB.Visible = False
                If Val(Scorebord.TSPB.Text) - Val(Scorebord.BPB.Text) - Val(Scorebord.NPB.Text) < MinNTM And Val(Scorebord.TSPB.Text) - Val(Scorebord.BPB.Text) - Val(Scorebord.NPB.Text) > 0 Then
                    Scorebord.NTMB.Text = Val(Scorebord.TSPB.Text) - Val(Scorebord.BPB.Text) - Val(Scorebord.NPB.Text)
                    If TSPBrtB And Val(Scorebord.TSPB.Text) > MinNTM Then Scorebord.NTMB.Visible = True
                End If

                ' The five turn fields show the last five turns from PuntenSA/PuntenSB, PTS1 the
                ' newest. With 3 turns, PTS3..PTS1 get turns 1..3 and PTS4/PTS5 stay empty; with 0
                ' turns the loops do not run.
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
                For x As Integer = 1 To RecoverBrt
                    If x = RecoverBrt - 4 Then Scorebord.PTS5.Text = CStr(Scorebord.PuntenSA(RecoverBrt - 4))
                    If x = RecoverBrt - 3 Then Scorebord.PTS4.Text = CStr(Scorebord.PuntenSA(RecoverBrt - 3))
                    If x = RecoverBrt - 2 Then Scorebord.PTS3.Text = CStr(Scorebord.PuntenSA(RecoverBrt - 2))
                    If x = RecoverBrt - 1 Then Scorebord.PTS2.Text = CStr(Scorebord.PuntenSA(RecoverBrt - 1))
                    If x = RecoverBrt Then Scorebord.PTS1.Text = CStr(Scorebord.PuntenSA(RecoverBrt))
                Next
                For x As Integer = 1 To RecoverBrt
                    If x = RecoverBrt - 4 Then Scorebord.PBS5.Text = CStr(Scorebord.PuntenSB(RecoverBrt - 4))
                    If x = RecoverBrt - 3 Then Scorebord.PBS4.Text = CStr(Scorebord.PuntenSB(RecoverBrt - 3))
                    If x = RecoverBrt - 2 Then Scorebord.PBS3.Text = CStr(Scorebord.PuntenSB(RecoverBrt - 2))
                    If x = RecoverBrt - 1 Then Scorebord.PBS2.Text = CStr(Scorebord.PuntenSB(RecoverBrt - 1))
                    If x = RecoverBrt Then Scorebord.PBS1.Text = CStr(Scorebord.PuntenSB(RecoverBrt))
                Next
                Application.DoEvents()
                If RecoverF8 Then
                    Scorebord.InPutFromF8 = True
                End If

                ' GetKeyState's low bit is the toggle state and the sign bit means the key is
                ' held. 1 and -127 therefore mean NumLock is on, and 0 and -128 that it is off.
                ' One synthetic press and release flips it: on for MultiInput, off otherwise.
                If MultiInput Then
                    If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
                        keybd_event(VK_NUMLOCK, &H0, &H0, 0)
                        keybd_event(VK_NUMLOCK, &H0, KEYEVENTF_KEYUP, 0)
                    End If
                Else
                    If GetKeyState(VK_NUMLOCK) = 1 Or GetKeyState(VK_NUMLOCK) = -127 Then
                        keybd_event(VK_NUMLOCK, &H0, &H0, 0)
                        keybd_event(VK_NUMLOCK, &H0, KEYEVENTF_KEYUP, 0)
                    End If
                End If

                Scorebord.InPutFromList = True

                ' A reopened match takes its stored date for the file, and Datum gets ".txt"
                ' appended; otherwise BestandsDatum names the file.
                If HeropenWedstr Then
                    Scorebord.DatumFile = HerOpenDatum
                    Scorebord.Datum = HerOpenDatum & ".txt"
                Else
                    Scorebord.DatumFile = BestandsDatum
                End If
                If SplashScreen.SPLtime < 3 Then System.Threading.Thread.Sleep(1000)
                SplashScreen.Dispose()
                Application.DoEvents()

                ' ScorebordIsOpening lets the Shown handler pass focus to the board. Exit Sub
                ' skips the shot-timer setting and the GetLastMatchBack deletion.
                EnterTimer.Start()
                TopMost = False
                ScorebordIsOpening = True
                Scorebord.Show()
                TopMost = False
                Exit Sub
            End If
        End If

        Application.DoEvents()

        ' Reached only when no match was resumed. Stores the shot-clock choice for the current
        ' list and removes the GetLastMatchBack marker.
        SetShotTimerOn(LijstNummer) = MeetAfstoottijd
        If IO.File.Exists(TempMap & "GetLastMatchBack") Then IO.File.Delete(TempMap & "GetLastMatchBack")

    End Sub

    ''' <summary>
    ''' A match that Part2 restored is on the board before the list is shown; under Mono the list gives the keyboard
    ''' to its own control once it is shown (after this event), so the board takes it back after that.
    ''' </summary>
    Private Sub Spelers_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' ScorebordIsOpening is set only just before Scorebord.Show in Part2.
        If ScorebordIsOpening Then BeginInvoke(New MethodInvoker(Sub() Scorebord.Focus()))
    End Sub

    ''' <summary>
    ''' As on the board: a dialog of the list takes the keyboard with it under Mono; when it enables the list again, the
    ''' control that had the keys takes them back (not while the board, which has them, is open). Posted, since Mono
    ''' enables the list's controls only after this event.
    ''' </summary>
    Private Sub Spelers_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        ' Any visible Scorebord among the open forms keeps the list from taking focus. AndAlso
        ' skips the OpenForms scan unless the list is both enabled and visible.
        If Enabled And Visible AndAlso Not Application.OpenForms.OfType(Of Scorebord)().Any(Function(bord) bord.Visible) Then
            ' Without an active control, the form itself takes focus.
            BeginInvoke(New MethodInvoker(Sub() If ActiveControl IsNot Nothing Then ActiveControl.Focus() Else Focus()))
        End If
    End Sub

End Class
