Imports Biljart_Scorebord

Public Class ScorebordTests
    Private Shared ReadOnly Instellingen As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Biljartscorebord/"
    Private Shared ReadOnly Uitslagen As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/Biljart Scorebord Uitslagen/"

    ''' <summary>Starts 001 on list Klein-Band with the given players (name, points to play).</summary>
    Friend Shared Sub MetSpelers(spelers As String(), check As Action(Of Spelers), Optional lijstinstelling As String() = Nothing, Optional sluit As Action(Of Spelers) = Nothing)
        Directory.CreateDirectory(Instellingen)
        File.WriteAllText(Instellingen & "Clubnaam.dat", "Testclub")
        File.WriteAllLines(Instellingen & "LastList.dat", If(lijstinstelling, {"ListVersion-1", "KLBand"}))
        File.WriteAllLines(Instellingen & "Klein-Band.dat", spelers)
        For Each marker In {"WedstrijdNotEnded", "FileNotSaved", "SetSerieNotEnded", "MatchData.dat"}
            If File.Exists(Instellingen & "Temp/" & marker) Then File.Delete(Instellingen & "Temp/" & marker)
        Next
        If sluit Is Nothing Then Opnieuw(check) Else Start(Of Spelers)(check, sluit)
    End Sub

    ''' <summary>Starts 001 again on the files the last run left, then closes it as its restart does.</summary>
    Friend Shared Sub Opnieuw(check As Action(Of Spelers))
        Start(Of Spelers)(check, Sub(lijst)
                                     GetType(Spelers).GetField("ProgrammaRestart", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(lijst, True)
                                     lijst.Close()
                                 End Sub)
    End Sub

    ''' <summary>A key pressed and released on a form, through its own KeyDown and KeyUp handling.</summary>
    Friend Shared Sub Toets(scherm As Form, toets As Keys)
        Dim args As New KeyEventArgs(toets)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(scherm, {args})
        Application.DoEvents()
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(scherm, {New KeyEventArgs(toets)})
        Application.DoEvents()
    End Sub

    ''' <summary>Keys held down together (a modifier first), then released in reverse order.</summary>
    Friend Shared Sub Toetsen(scherm As Form, ParamArray toetsen() As Keys)
        For Each t In toetsen
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(scherm, {New KeyEventArgs(t)})
            Application.DoEvents()
        Next
        For Each t In toetsen.Reverse()
            GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(scherm, {New KeyEventArgs(t)})
            Application.DoEvents()
        Next
    End Sub

    Friend Shared Sub Wacht(ms As Integer)
        Dim tot = Date.Now.AddMilliseconds(ms)
        While Date.Now < tot
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Chooses two rows of the list with the mouse and starts the match.</summary>
    Friend Shared Function WedstrijdStarten(lijst As Spelers, rijA As Integer, rijB As Integer) As Scorebord
        For Each rij In {rijA, rijB}
            Dim naam = lijst.Controls("TextBox" & rij)
            naam.Focus()
            Muis(naam, MouseButtons.Left)
            Application.DoEvents()
        Next
        Klik(lijst.OpenScore)
        Wacht(2000)
        Return Biljart_Scorebord.My.MyProject.Forms.Scorebord
    End Function

    <Fact>
    Sub DubbeleNamenInDeLijstWordenGemeld()
        MetSpelers({"Anna", "30", "Bert", "20", "anna ", "25"}, Sub(lijst) Assert.Equal("anna", lijst.TextBox3.Text))
        Assert.Contains(Meldingen, Function(m) m.Contains("Identieke spelersnamen"))
    End Sub

    <Fact>
    Sub ScorenWisselenEnCorrigeren()
        MetSpelers({"Anna", "10", "Bert", "10"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                ' Before the first point the players can change places.
                Toetsen(bord, Keys.ControlKey, Keys.O)
                Assert.Equal({"Bert", "Anna"}, {bord.SPA.Text, bord.SPB.Text})
                Toets(bord, Keys.Add)
                Toets(bord, Keys.Add)
                Assert.Equal("2", bord.NPA.Text)
                Toets(bord, Keys.B)
                Assert.Equal({"2", "1", "2", "2,000"}, {bord.BPA.Text, bord.BRT.Text, bord.HSA.Text, bord.GemA.Text})
                Assert.True(bord.NPB.Visible)
                Toets(bord, Keys.Add)
                Toets(bord, Keys.B)
                Assert.Equal("1", bord.BPB.Text)
                Assert.True(bord.NPA.Visible)
                ' A correction reopens the last turn: B's point goes back into B's run.
                Toets(bord, Keys.Divide)
                Assert.Equal({"0", "1"}, {bord.BPB.Text, bord.NPB.Text})
                Assert.True(bord.NPB.Visible)
                ' A second one goes back to A's turn of the first inning.
                Toets(bord, Keys.Divide)
                Assert.Equal({"0", "2", "0"}, {bord.BPA.Text, bord.NPA.Text, bord.BRT.Text})
            End Sub)
    End Sub

    ''' <summary>The mouse in the board's bottom-left corner, which shows Afsluiten.</summary>
    Private Shared Sub MuisInDeHoek(bord As Scorebord)
        GetType(Control).GetMethod("OnMouseEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bord.Hoek, {EventArgs.Empty})
    End Sub

    ''' <summary>A key pressed as the user presses it: through the X server (xdotool) to the control that has the keyboard.</summary>
    Private Shared Sub EchteToets(toets As String)
        Process.Start(New ProcessStartInfo("xdotool", "key " & toets) With {.UseShellExecute = False}).WaitForExit()
        Wacht(800)
    End Sub

    <Fact>
    Sub ToetsenWerkenNaEenVraagVanHetBordEnNaHetBord()
        ' At most 3 innings: after the first one the board shows the banner "Voorlaatste beurt" for five seconds.
        Dim lijstInstelling = {"ListVersion-1", "KLBand", "0", "3", "0", "0", "0", "0", "0", "0", "0", "0", "1", "Gelijk"}.
            Concat(Enumerable.Repeat("TSP", 10)).ToArray()
        MetSpelers({"Anna", "50", "Bert", "50"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                ' The right click asks "Spelers omwisselen?"; after Nee the next key scores.
                Beantwoord(Knop("Nee"))
                Muis(bord, MouseButtons.Right)
                EchteToets("KP_Add")
                Assert.Equal("1", bord.NPA.Text)
                ' Once the banner has closed, the next key scores again.
                EchteToets("b")
                EchteToets("b")
                Assert.True(bord.HidelaatseBeurten)
                Wacht(5000)
                Assert.Equal("0", bord.NPA.Text)
                EchteToets("KP_Add")
                Assert.Equal("1", bord.NPA.Text)
                ' Once the board is closed through its corner, the list takes the next key: F1 opens its help, and
                ' again once the help is closed.
                MuisInDeHoek(bord)
                Beantwoord(AddressOf KlikStandaard)
                Klik(bord.Afsluiten)
                Wacht(1000)
                Dim hulp As New List(Of String)
                Dim lezen As Action(Of Form) = Sub(scherm)
                                                   hulp.Add(CType(scherm, Biljart_Scorebord.Help).TextBox1.Text)
                                                   Klik(CType(scherm, Biljart_Scorebord.Help).Sluiten)
                                               End Sub
                Beantwoord(lezen, lezen)
                EchteToets("F1")
                EchteToets("F1")
                Assert.Equal(2, hulp.Count)
                Assert.StartsWith("BILJART SCOREBORD - HULP", hulp(0))
            End Sub, lijstInstelling)
    End Sub

    <Fact>
    Sub HulpZoektEenGetyptWoord()
        ' F1 gives the help's search box the keyboard: a word typed and Enter select that word in the text, and the help
        ' stays open (a key closes it only at the end of its text); after "Niets gevonden" the box takes the keys again.
        Dim gevonden As String = Nothing
        MetSpelers({"Anna", "10", "Bert", "10"},
            Sub(lijst)
                Beantwoord(Sub(scherm)
                               Dim hulp = CType(scherm, Biljart_Scorebord.Help)
                               Beantwoord(Knop("OK"))
                               EchteToets("x y z q Return")
                               EchteToets("BackSpace BackSpace BackSpace BackSpace a f s t o o t Return")
                               gevonden = If(hulp.Visible, hulp.TextBox1.SelectedText, "gesloten")
                               Klik(hulp.Sluiten)
                           End Sub)
                EchteToets("F1")
            End Sub)
        Assert.Equal("afstoot", gevonden)
    End Sub

    <Fact>
    Sub TekstenPassenInHunVak()
        ' Mono draws no text in a label whose inside is not higher than its font's Height: the list's buttons and the
        ' board's totals and innings must be higher; B's newest run has the size of A's; the board's end buttons and
        ' set number hold their texts.
        Dim teLaag As String() = Nothing
        MetSpelers({"Anna", "10", "Bert", "10"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                Assert.Equal(bord.PTS1.Size, bord.PBS1.Size)
                teLaag = {lijst.Help_Button, lijst.OpenScore, lijst.UitslagenKnop, lijst.CurrentList, lijst.TextModeKnop, bord.BPA, bord.BPB, bord.BRT}.
                    Where(Function(vak) vak.ClientSize.Height <= vak.Font.Height).Select(Function(vak) vak.Name).
                    Concat({(bord.BeginKnop, "Begin"), (bord.AfdrukKnop, "Afdrukken"), (bord.VolgendeSetKnop, "Volgende set" & vbCrLf & "Starten"), (bord.SetNr, "Set 1")}.
                    Where(Function(k) TextRenderer.MeasureText(k.Item2, k.Item1.Font).Height >= k.Item1.ClientSize.Height OrElse
                                      TextRenderer.MeasureText(k.Item2, k.Item1.Font).Width >= k.Item1.ClientSize.Width).Select(Function(k) k.Item1.Name)).ToArray()
            End Sub)
        Assert.Empty(teLaag)
    End Sub

    <Fact>
    Sub WedstrijdEindigtBijHetMaximumAantalBeurten()
        ' List Klein-Band with at most 3 innings (LastList.dat: list, 10 innings limits, sets, unequal innings, 10 flags).
        Dim lijstInstelling = {"ListVersion-1", "KLBand", "0", "3", "0", "0", "0", "0", "0", "0", "0", "0", "1", "Gelijk"}.
            Concat(Enumerable.Repeat("TSP", 10)).ToArray()
        Dim meldingen As New List(Of String)
        MetSpelers({"Anna", "50", "Bert", "50"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                Assert.True(bord.MaximumBrt)
                For beurt = 1 To 3
                    Toets(bord, Keys.Add)
                    Toets(bord, Keys.B)
                    Assert.False(bord.BeginKnop.Visible)
                    Toets(bord, Keys.B)
                    ' B confirms at most twice in a row, until the board's BeurtenTimer has passed.
                    Wacht(800)
                    For Each banier In Application.OpenForms.OfType(Of LaatsteBeurten)()
                        meldingen.Add(banier.Label1.Text)
                        ' On one line, as on Windows: Mono draws no second line that does not fit.
                        Assert.True(TextRenderer.MeasureText(banier.Label1.Text, banier.Label1.Font).Width <= banier.Label1.Width, banier.Label1.Text)
                    Next
                Next
                ' Two innings before the end and one before it, the board warns.
                Assert.Equal({"Voorlaatste beurt", "Laatste beurt"}, meldingen.Distinct())
                Assert.Equal("3", bord.BRT.Text)
                Assert.True(bord.BeginKnop.Visible)
                bord.BeginKnop.PerformClick()
                Wacht(500)
            End Sub, lijstInstelling)
        Dim dag = File.ReadAllText(Uitslagen & "Klein-Band/" & UitslagenTests.Vandaag & ".txt")
        Assert.Contains("Anna" & ChrW(160) & "- Bert" & ChrW(160) & "  2 - 0", dag)
    End Sub

    <Fact>
    Sub OnderbrokenWedstrijdWordtHersteld()
        MetSpelers({"Anna", "10", "Bert", "10"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                Toets(bord, Keys.Add)
                Toets(bord, Keys.Add)
                Toets(bord, Keys.B)
                Toets(bord, Keys.Add)
            End Sub)
        ' The program stopped with the match unfinished; at its next start the match is offered back (answered Ja).
        Opnieuw(Sub(lijst)
                    Wacht(2500)
                    Dim bord = Biljart_Scorebord.My.MyProject.Forms.Scorebord
                    Assert.True(bord.Visible)
                    Assert.Equal({"Anna", "Bert", "2", "1"}, {bord.SPA.Text, bord.SPB.Text, bord.BPA.Text, bord.BRT.Text})
                End Sub)
        Assert.Contains(Meldingen, Function(m) m.Contains("Deze wedstrijd openen?"))
    End Sub

    <Fact>
    Sub WedstrijdSpelenEnUitslagBewaren()
        MetSpelers({"Anna", "3", "Bert", "3"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                Assert.Equal({"Anna", "Bert", "3", "3"}, {bord.SPA.Text, bord.SPB.Text, bord.TSPA.Text, bord.TSPB.Text})
                For i = 1 To 3
                    Toets(bord, Keys.Add)
                Next
                Assert.Equal("3", bord.NPA.Text)
                Toets(bord, Keys.B)
                Assert.Equal("3", bord.BPA.Text)
                Toets(bord, Keys.B)
                Wacht(500)
                Assert.True(bord.BeginKnop.Visible)
                bord.BeginKnop.PerformClick()
                Wacht(500)
                ' The results of the list show the day's file.
                Dim getoond As String = Nothing
                Beantwoord(Sub(scherm)
                               getoond = CType(scherm, Uitslagen).TextBox1.Text
                               Knop("Sluiten")(scherm)
                           End Sub)
                Klik(lijst.UitslagenKnop)
                Assert.Contains("Anna" & ChrW(160) & "- Bert", getoond)
            End Sub)
        Dim dag = Uitslagen & "Klein-Band/" & UitslagenTests.Vandaag & ".txt"
        Assert.True(File.Exists(dag), dag)
        Assert.Contains("Anna" & ChrW(160) & "- Bert", File.ReadAllText(dag))
    End Sub

    <Fact>
    Sub EenGetyptMaximumAantalBeurtenTelt()
        ' A click on the set number opens "Maximum aantal beurten": a number typed in its box (real keys) and Okay set
        ' the board's innings limit.
        MetSpelers({"Anna", "50", "Bert", "50"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                Beantwoord(Sub(scherm)
                               EchteToets("ctrl+a 2")
                               CType(scherm, MaximumBeurten).Okay.PerformClick()
                           End Sub)
                Klik(bord.SetNr)
                Assert.Equal(2, lijst.BeurtenMaximum)
                Assert.True(bord.MaximumBrt)
            End Sub)
    End Sub

    ''' <summary>
    ''' List 10 (Sets) with Anna (4) and Bert (2): its LastList.dat lines (list, 10 innings limits, the last one given,
    ''' sets, unequal innings, 10 flags).
    ''' </summary>
    Private Shared Function SetsLijst(beurten As String, sets As String) As String()
        Directory.CreateDirectory(Instellingen)
        File.WriteAllLines(Instellingen & "Sets.dat", {"Anna", "4", "Bert", "2"})
        Return {"ListVersion-1", "Sets", "0", "0", "0", "0", "0", "0", "0", "0", "0", beurten, sets, "Gelijk"}.
            Concat(Enumerable.Repeat("TSP", 10)).ToArray()
    End Function

    <Fact>
    Sub SetsWordenGewonnenOpVerhoudingTotEenWinnaarGekendIs()
        ' List 10 (Sets): 5 sets of at most 3 innings, with the after-turn.
        MetSpelers({},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                Assert.Equal("Set 1", bord.SetNr.Text)
                ' Before the first point: a click on the set number changes the innings limit, one on the set score
                ' the number of sets.
                Beantwoord(Sub(scherm)
                               CType(scherm, MaximumBeurten).Beurten.Value = 1
                               CType(scherm, MaximumBeurten).Okay.PerformClick()
                           End Sub)
                Klik(bord.SetNr)
                Beantwoord(Sub(scherm)
                               CType(scherm, AantalTespelenSets).NumericUpDown1.Value = 3
                               CType(scherm, AantalTespelenSets).OK_Button.PerformClick()
                           End Sub)
                Klik(bord.SetStand)
                Assert.Equal("3", File.ReadAllLines(Instellingen & "LastList.dat")(12))
                Assert.Equal("3 Sets naar 1 beurt met nabeurt", lijst.CurrentList.Text)
                ' Each set one point each: Bert's 1 of 2 beats Anna's 1 of 4 on the ratio.
                For speler = 1 To 2
                    Toets(bord, Keys.Add)
                    Toets(bord, Keys.B)
                Next
                Wacht(800)
                Assert.Equal({"0", "1"}, {bord.SetPuntenA.Text, bord.SetpuntenB.Text})
                Assert.True(bord.VolgendeSetKnop.Visible)
                ' The next set asks for the reset, saves the set and changes sides.
                Beantwoord(AddressOf KlikStandaard)
                bord.VolgendeSetKnop.PerformClick()
                Wacht(500)
                Assert.Equal({"Bert", "Anna", "0"}, {bord.SPA.Text, bord.SPB.Text, bord.BRT.Text})
                For speler = 1 To 2
                    Toets(bord, Keys.Add)
                    Toets(bord, Keys.B)
                Next
                Wacht(500)
                ' Two of three sets: the winner is known.
                Assert.Equal("Winnaar" & vbCrLf & "gekend", bord.VolgendeSetKnop.Text)
                bord.BeginKnop.PerformClick()
                Wacht(500)
            End Sub, SetsLijst("3", " 5"))
        Dim dag = File.ReadAllText(Uitslagen & "Sets/" & UitslagenTests.Vandaag & ".txt")
        Assert.Contains("Anna" & ChrW(160) & "- Bert" & ChrW(160) & "  0 - 2", dag)
        Assert.Contains("Bert" & ChrW(160) & "- Anna" & ChrW(160) & "  2 - 0", dag)
    End Sub

    <Fact>
    Sub EenOnbeslisteSetreeksBlijftNaHetSluitenTeHervatten()
        ' List 10 (Sets): 3 sets of 1 inning. After the first set the board is closed with Begin (answered Ja).
        MetSpelers({},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                For speler = 1 To 2
                    Toets(bord, Keys.Add)
                    Toets(bord, Keys.B)
                Next
                Wacht(800)
                Assert.Equal({"0", "1"}, {bord.SetPuntenA.Text, bord.SetpuntenB.Text})
                Beantwoord(AddressOf KlikStandaard)
                bord.BeginKnop.PerformClick()
                Wacht(500)
                Assert.False(bord.Visible)
            End Sub, SetsLijst("1", " 3"))
        ' The marker that offers the rest of the series at the next start.
        Assert.True(File.Exists(Instellingen & "Temp/SetSerieNotEnded"))
    End Sub

    <Fact>
    Sub AftelklokEnAfstootklokLopen()
        Directory.CreateDirectory(Instellingen)
        File.WriteAllText(Instellingen & "Settings.dat", String.Join(vbCrLf, {"<Afstoottimer>", "ON", ""}))
        Dim aftelklok As String = ""
        MetSpelers({"Anna", "30", "Bert", "20"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                ' K at 0-0: the 5-minute countdown; * (the beep) leaves it stopped, B starts it, a click on the clock
                ' closes it (read after 2.5 s).
                Beantwoord(Sub(scherm)
                               Dim klok = CType(scherm, Aftelklok)
                               Toets(klok, Keys.Multiply)
                               Toets(klok, Keys.B)
                               Dim later As New Timer With {.Interval = 2500}
                               AddHandler later.Tick, Sub()
                                                          later.Stop()
                                                          aftelklok = klok.Klok.Text
                                                          Klik(klok.Klok)
                                                      End Sub
                               later.Start()
                           End Sub)
                Toets(bord, Keys.K)
                Assert.Contains(aftelklok, {"4:58", "4:57"})
                ' Space starts the shot clock of 40 s; Space on the running clock gives 40 s extra.
                Assert.Equal("40", bord.Tijd.Text)
                Toets(bord, Keys.Space)
                Wacht(2500)
                Assert.Contains(bord.Tijd.Text, {"38", "37"})
                Toets(bord, Keys.Space)
                Assert.True(Val(bord.Tijd.Text) > 76, bord.Tijd.Text)
            End Sub)
    End Sub

    <Fact>
    Sub RechtsklikEnAfdrukknop()
        Dim pdfs = PdfBestanden()
        MetSpelers({"Bert", "2", "Anna", "2"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                ' A right click before the first point asks to switch the players (answered Ja).
                Beantwoord(AddressOf KlikStandaard)
                Muis(bord, MouseButtons.Right)
                Assert.Equal({"Anna", "Bert"}, {bord.SPA.Text, bord.SPB.Text})
                Toets(bord, Keys.Add)
                Toets(bord, Keys.Add)
                Toets(bord, Keys.B)
                Toets(bord, Keys.Add)
                Toets(bord, Keys.B)
                Wacht(500)
                ' The print menu of the ended match: its sheet prints, and the form closes once the queue is empty.
                Beantwoord(Sub(menu)
                               Beantwoord(AddressOf UitslagenTests.SluitNaAfdruk)
                               Knop("Laatste wedstrijd")(menu)
                           End Sub)
                bord.AfdrukKnop.PerformClick()
                ' A right click on the ended match starts a new one: the result is saved and the board cleared.
                Beantwoord(AddressOf KlikStandaard)
                Muis(bord, MouseButtons.Right)
                Assert.Equal({"0", "0", "Bert", "Anna"}, {bord.BRT.Text, bord.BPA.Text, bord.SPA.Text, bord.SPB.Text})
            End Sub)
        Dim tekst = NieuwePdfTekst(pdfs)
        ' The sheet of the match on the board (not yet saved): inning 1, A's run and total, B's run and total.
        Assert.Matches("Speler A : Anna \(2\)\s+Speler B : Bert \(2\)", tekst)
        Assert.Matches("(?m)^\s*1\s+2\s+2\s+1\s+1\s*$", tekst)
        Assert.Contains("Anna" & ChrW(160) & "- Bert", File.ReadAllText(Uitslagen & "Klein-Band/" & UitslagenTests.Vandaag & ".txt"))
    End Sub

    <Fact>
    Sub ScorenPerTotaal()
        ' The switch between per point and total entry is blocked by default; the setting allows it here.
        Directory.CreateDirectory(Instellingen)
        File.WriteAllText(Instellingen & "Settings.dat", String.Join(vbCrLf, {"<BlokkeerOmschakelen>", "OFF", ""}))
        MetSpelers({"Anna", "30", "Bert", "20"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                ' Ctrl+F2 switches to entering a run as a number (NumLock on): 1 and 2 make a run of 12.
                Beantwoord(AddressOf KlikStandaard)
                Toetsen(bord, Keys.ControlKey, Keys.F2)
                Assert.True(lijst.MultiInput)
                Toets(bord, Keys.NumPad1)
                Toets(bord, Keys.NumPad2)
                Assert.Equal("12", bord.NPA.Text)
                Toets(bord, Keys.B)
                Assert.Equal("12", bord.BPA.Text)
                ' A run above the points still to make is capped: Bert needs 20.
                Toets(bord, Keys.NumPad2)
                Toets(bord, Keys.NumPad5)
                Assert.Equal("20", bord.NPB.Text)
            End Sub)
        Assert.Equal("ON", File.ReadAllText(Instellingen & "Input.dat"))
    End Sub

    <Fact>
    Sub OnafgewerkteWedstrijdSluitenViaDeHoek()
        Dim vraag As String = ""
        Dim dagbestand = Uitslagen & "Klein-Band/" & UitslagenTests.Vandaag & ".txt"
        Dim dag = If(File.Exists(dagbestand), File.ReadAllText(dagbestand), "")
        MetSpelers({"Anna", "30", "Bert", "20"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                Toets(bord, Keys.Add)
                Toets(bord, Keys.B)
                ' The mouse in the bottom-left corner shows Afsluiten; its click asks first (answered Ja).
                MuisInDeHoek(bord)
                Assert.True(bord.Afsluiten.Visible)
                Beantwoord(Sub(scherm)
                               vraag = CType(scherm, VraagAfsluiten).Label1.Text
                               KlikStandaard(scherm)
                           End Sub)
                Klik(bord.Afsluiten)
                Wacht(500)
                Assert.False(bord.Visible)
                Assert.True(lijst.Visible)
            End Sub)
        Assert.Equal("Wedstrijd afsluiten?", vraag)
        ' The unfinished match is not saved as a result.
        Assert.Equal(dag, If(File.Exists(dagbestand), File.ReadAllText(dagbestand), ""))
    End Sub

    <Fact>
    Sub HintNaHetWisselenEnWedstrijdinfo()
        ' On list Vrijspel the bell, and the points-to-go hint, come at 5 points before the end.
        Directory.CreateDirectory(Instellingen)
        File.WriteAllLines(Instellingen & "Klein-Vrijspel.dat", {"Anna", "5", "Bert", "9"})
        MetSpelers({},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 2, 1)
                Toetsen(bord, Keys.ControlKey, Keys.O)
                Assert.Equal({"Anna", "5"}, {bord.SPA.Text, bord.NTMA.Text})
                Assert.True(bord.NTMA.Visible)
                ' A switch later in the match: A's side keeps its 4 points, and Bert's 9 leave 5 to go.
                For Each t In {Keys.Add, Keys.Add, Keys.Add, Keys.Add, Keys.B, Keys.B}
                    Toets(bord, t)
                Next
                Toetsen(bord, Keys.ControlKey, Keys.O)
                Assert.Equal({"Bert", "4", "5"}, {bord.SPA.Text, bord.BPA.Text, bord.NTMA.Text})
                Assert.True(bord.NTMA.Visible)
                ' I shows or hides the match info (the list) on the board.
                Dim info = lijst.WedstrijdInfo
                Toets(bord, Keys.I)
                Assert.Equal({Not info, Not info}, {lijst.WedstrijdInfo, bord.SetStand.Visible})
                If Not info Then Assert.Contains("Vrijspel", bord.SetStand.Text)
            End Sub, {"ListVersion-1", "KLVrijspel"})
    End Sub
End Class
