Imports Biljart_Scorebord

Public Class UitslagenTests
    Friend Shared ReadOnly Map As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/Biljart Scorebord Uitslagen/"
    ''' <summary>The day of the results files: the program (Spelers.SetDatum) counts hours 0 to 6 to the day before.</summary>
    Friend Shared ReadOnly Vandaag As String = Date.Now.AddHours(-7).ToString("dd-MM-yyyy")

    ''' <summary>One match block as the board saves it: header, names and score, titles, A's and B's totals.</summary>
    Private Shared Function Wedstrijd(nr As Integer, a As String, b As String, stand As String, tspA As Integer, pntA As Integer, tspB As Integer, pntB As Integer) As String
        Dim regel = Function(tsp As Integer, pnt As Integer) vbTab & CStr(tsp).PadRight(8) & vbTab & CStr(pnt).PadRight(8) & vbTab & "10      " & vbTab & "5       " & vbTab & (pnt / 10).ToString("0.000").PadRight(8)
        Return String.Join(vbCrLf, New String() {vbTab & "Wedstrijd" & ChrW(160) & " " & nr & "   ", vbTab & a & ChrW(160) & "- " & b & ChrW(160) & "  " & stand,
                                     vbTab & "TSP    " & vbTab & "Pnt    " & vbTab & "Brt    " & vbTab & "HR     " & vbTab & "Gem    ", regel(tspA, pntA), regel(tspB, pntB)})
    End Function

    ''' <summary>
    ''' Today's results of list Klein-Band: Anna beats Bert, Bert and Carla draw, Anna beats Carla. Bert and Carla both
    ''' have one point; Carla made 35 of her 50 points to play, Bert 27 of his 40.
    ''' </summary>
    Friend Shared Sub DrieWedstrijden()
        Directory.CreateDirectory(Map & "Klein-Band")
        File.WriteAllText(Map & "Klein-Band/" & Vandaag & ".txt", String.Join(vbCrLf & vbCrLf, {
            Wedstrijd(1, "Anna", "Bert", "2 - 0", 30, 30, 20, 12),
            Wedstrijd(2, "Bert", "Carla", "1 - 1", 20, 15, 25, 25),
            Wedstrijd(3, "Anna", "Carla", "2 - 0", 30, 30, 25, 10)}))
    End Sub

    ''' <summary>Starts 001 on the three players, opens the day's results and their totals; totalen works there.</summary>
    Friend Shared Sub Totalen(totalen As Action(Of TotalenScherm))
        DrieWedstrijden()
        ScorebordTests.MetSpelers({"Anna", "30", "Bert", "20", "Carla", "25"},
            Sub(lijst)
                Beantwoord(Sub(uitslagen)
                               Beantwoord(Sub(scherm)
                                              totalen(CType(scherm, TotalenScherm))
                                              Klik(CType(scherm, TotalenScherm).NaarUitslagen)
                                          End Sub)
                               Klik(CType(uitslagen, Uitslagen).Totalen)
                               Knop("Sluiten")(uitslagen)
                           End Sub)
                Klik(lijst.UitslagenKnop)
            End Sub)
    End Sub

    <Fact>
    Sub TotalenEnRangschikking()
        Dim tekst As String = Nothing
        Dim csv As String = Nothing
        Totalen(Sub(scherm)
                    tekst = scherm.TextBox1.Text
                    csv = File.ReadAllText(Map & "Excel/Totalen/Klein-Band/" & Vandaag & ".csv")
                End Sub)
        ' Two wins first; on equal points (a draw each) the share of the points to play decides.
        Dim plaats = {"Anna", "Carla", "Bert"}.Select(Function(n) tekst.IndexOf(n & "     2 wedstrijden gespeeld")).ToArray()
        Assert.True(plaats(0) >= 0 And plaats(0) < plaats(1) And plaats(1) < plaats(2), tekst)
        Assert.Contains("Anna;30;60;20;5;3,000;2;2;0;0;;", csv)
        Assert.Contains("Bert;20;27;20;5;1,350;2;0;1;1;;", csv)
        Assert.Contains("Carla;25;35;20;5;1,750;2;0;1;1;;", csv)
    End Sub

    <Fact>
    Sub VanDeTotalenTerugNaarDeSpelerslijst()
        DrieWedstrijden()
        Dim terug As Boolean
        ScorebordTests.MetSpelers({"Anna", "30", "Bert", "20", "Carla", "25"},
            Sub(lijst)
                Beantwoord(Sub(uitslagen)
                               Beantwoord(Sub(scherm) Klik(CType(scherm, TotalenScherm).Spelerslijst))
                               Klik(CType(uitslagen, Uitslagen).Totalen)
                           End Sub)
                Klik(lijst.UitslagenKnop)
                ' The list takes the mouse and keys again (Mono's own window state).
                terug = Type.GetType("System.Windows.Forms.XplatUI, System.Windows.Forms").GetMethod("IsEnabled", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {lijst.Handle})
            End Sub)
        Assert.True(terug)
    End Sub

    ''' <summary>A match sheet as the board stores it: Anna makes 1 and Bert 2 in each innings, Bert's last as given.</summary>
    Private Shared Function Wedstrijdblad(naam As String, beurten As Integer, soort As String, laatsteB As String) As String
        Dim bladen = Map & "Wedstrijdbladen/Klein-Band/" & Vandaag & "/"
        Directory.CreateDirectory(bladen)
        Dim regels As New List(Of String) From {"Klein-Band", "SetTSP;0;" & soort & ";0;0;0", Vandaag, "Anna", "300", "Bert", "500"}
        For i = 1 To beurten
            regels.Add("1")
            regels.Add(If(i = beurten, laatsteB, "2"))
        Next
        File.WriteAllText(bladen & naam & ".dat", String.Join(vbCrLf, regels))
        Return bladen & naam & ".dat"
    End Function

    ''' <summary>Opens the print menu from the day's results; kies chooses there. Gives back the text of the printed PDF.</summary>
    Private Shared Function Afdrukken(kies As Action(Of Form)) As String
        Dim pdfs = PdfBestanden()
        ScorebordTests.MetSpelers({"Anna", "30", "Bert", "20", "Carla", "25"},
            Sub(lijst)
                Beantwoord(Sub(uitslagen)
                               Beantwoord(kies)
                               Klik(CType(uitslagen, Uitslagen).Afdrukken)
                               Knop("Sluiten")(uitslagen)
                           End Sub)
                Klik(lijst.UitslagenKnop)
            End Sub)
        Return NieuwePdfTekst(pdfs)
    End Function

    <Fact>
    Sub GekozenWedstrijdbladAfdrukken()
        DrieWedstrijden()
        Wedstrijdblad("Anna - Bert", 210, "GB", "2")
        Dim tekst = Afdrukken(Sub(menu)
                                  Beantwoord(Sub(keuze)
                                                 Dim lijst = CType(keuze, ListboxWedstrijdAfdrukken)
                                                 lijst.ListBox1.SelectedItem = "Anna - Bert"
                                                 Beantwoord(Knop("Ja"))
                                                 ScorebordTests.Toets(lijst, Keys.Return)
                                                 Knop("Sluiten")(lijst)
                                             End Sub)
                                  Knop("Wedstrijd kiezen")(menu)
                              End Sub)
        ' Innings, A's run and total, B's run and total, from the chosen sheet; page 2 keeps all its 60 innings.
        Assert.Matches("\b10\s+1\s+10\s+2\s+20\b", tekst)
        Assert.Matches("\b200\s+1\s+200\s+2\s+400\b", tekst)
        Assert.Matches("\b210\s+1\s+210\s+2\s+420\b", tekst)
    End Sub

    ''' <summary>The answer to the match sheet's print form: it closes once its sheet is printed and the queue is empty.</summary>
    Friend Shared Sub SluitNaAfdruk(blad As Form)
        Dim afdruk = CType(blad, WedstrijdbladAfdrukken)
        Dim klok As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler klok.Tick, Sub()
                                  If afdruk.Afdrukknop.Text <> "Uitslag afgedrukt" Then Return
                                  klok.Stop()
                                  Klik(afdruk.Sluiten)
                              End Sub
    End Sub

    <Fact>
    Sub LaatsteWedstrijdAfdrukken()
        DrieWedstrijden()
        ' Unequal innings (OB): Bert's last innings, without a point, stays blank, also on the second page.
        Dim instellingen = Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Biljartscorebord").FullName
        File.WriteAllText(instellingen & "/Laatstewedstrijd.dat", Wedstrijdblad("Anna - Bert(2)", 160, "OB", "0"))
        Dim tekst = Afdrukken(Sub(menu)
                                  ' The sheet prints at once; the form stays until it is closed, once the queue is empty.
                                  Beantwoord(AddressOf SluitNaAfdruk)
                                  Knop("Laatste wedstrijd")(menu)
                              End Sub)
        Assert.Matches("\b159\s+1\s+159\s+2\s+318\b", tekst)
        Assert.Matches("(?m)\b160\s+1\s+160\s*$", tekst)
    End Sub

    <Fact>
    Sub TotalenAfdrukken()
        Dim pdfs = PdfBestanden()
        Totalen(Sub(scherm) Klik(scherm.Afdrukken))
        Dim tekst = NieuwePdfTekst(pdfs)
        Assert.Contains("Wedstrijddatum: " & Vandaag, tekst)
        Assert.True(tekst.IndexOf("Anna") < tekst.IndexOf("Carla") And tekst.IndexOf("Carla") < tekst.IndexOf("Bert"), tekst)
    End Sub

    <Fact>
    Sub DagUitslagenCsvEnDatumVerwijderen()
        DrieWedstrijden()
        Dim gisteren = Date.Now.AddHours(-7).AddDays(-1)
        File.Copy(Map & "Klein-Band/" & Vandaag & ".txt", Map & "Klein-Band/" & gisteren.ToString("dd-MM-yyyy") & ".txt", True)
        Wedstrijdblad("Anna - Bert", 3, "GB", "2")
        ' A date-named file that is not day-month-year is no day of the list.
        File.WriteAllText(Map & "Klein-Band/2026-12.txt", "")
        Dim csv = Map & "Excel/Uitslagen/Klein-Band/" & Vandaag & ".csv"
        Dim datums As String() = Nothing
        ScorebordTests.MetSpelers({"Anna", "30", "Bert", "20", "Carla", "25"},
            Sub(lijst)
                Beantwoord(Sub(scherm)
                               Dim uitslagen = CType(scherm, Uitslagen)
                               ' The day shown is written as CSV.
                               Assert.Contains("Carla;25;10;10;5;1,000;0;", File.ReadAllText(csv))
                               ' The day before still loads while a spreadsheet holds its CSV.
                               Using open As New FileStream(Map & "Excel/Uitslagen/Klein-Band/" & gisteren.ToString("dd-MM-yyyy") & ".csv", FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
                                   uitslagen.ComboBox1.SelectedIndex = 1
                               End Using
                               Assert.Contains("Carla", uitslagen.TextBox1.Text)
                               uitslagen.ComboBox1.SelectedIndex = 0
                               ' A right click on the date deletes it, after two questions.
                               Beantwoord(Knop("Ja"), Knop("Ja"))
                               Muis(uitslagen.ComboBox1, MouseButtons.Right)
                               datums = uitslagen.Dates.Skip(1).ToArray()
                               Knop("Sluiten")(scherm)
                           End Sub)
                Klik(lijst.UitslagenKnop)
            End Sub)
        Assert.False(File.Exists(Map & "Klein-Band/" & Vandaag & ".txt"))
        Assert.False(File.Exists(csv))
        Assert.False(Directory.Exists(Map & "Wedstrijdbladen/Klein-Band/" & Vandaag))
        Assert.Contains(gisteren.ToString("yyyy/MM/dd"), datums)
        Assert.DoesNotContain(Date.Today.ToString("yyyy/MM/dd"), datums)
        File.Delete(Map & "Klein-Band/2026-12.txt")
    End Sub

    <Fact>
    Sub WedstrijdbladBekijken()
        DrieWedstrijden()
        Wedstrijdblad("Anna - Bert", 30, "GB", "2")
        Dim blad As String() = Nothing
        ScorebordTests.MetSpelers({"Anna", "30", "Bert", "20", "Carla", "25"},
            Sub(lijst)
                Beantwoord(Sub(scherm)
                               Dim uitslagen = CType(scherm, Uitslagen)
                               ' A right click on the first match's header line, then "Wedstrijdblad bekijken".
                               Beantwoord(Sub(keuze) Klik(CType(keuze, WatTeDoen).Label2),
                                          Sub(getoond)
                                              Dim w = CType(getoond, Wedstrijdblad)
                                              blad = {w.Spelersnamen.Text, w.Datum.Text, w.TextBox1.Lines.Last(), w.TextBox5.Lines.Last(), w.TextBox6.Lines.Last(), w.TextBox10.Lines.Last()}
                                              Knop("Sluiten")(getoond)
                                          End Sub)
                               Muis(uitslagen.TextBox1, MouseButtons.Right, uitslagen.TextBox1.GetPositionFromCharIndex(0).Y)
                               Knop("Sluiten")(scherm)
                           End Sub)
                Klik(lijst.UitslagenKnop)
            End Sub)
        ' Innings 25 ends the first group of 25, 30 the second; B's total runs on.
        Assert.Equal({"Anna (300) - Bert (500)", Vandaag & "   30 beurten", "25", "50", "30", "60"}, blad)
    End Sub

    <Fact>
    Sub ElkeWedstrijdOpentZijnEigenKeuze()
        DrieWedstrijden()
        Dim keuzes As New List(Of String)
        ScorebordTests.MetSpelers({"Anna", "30", "Bert", "20", "Carla", "25"},
            Sub(lijst)
                Beantwoord(Sub(scherm)
                               Dim tekst = CType(scherm, Uitslagen).TextBox1
                               ' A right click where each match's header line stands on the screen.
                               For nr = 1 To 3
                                   Beantwoord(Sub(keuze)
                                                  keuzes.Add(CType(keuze, WatTeDoen).Label1.Text)
                                                  Knop("Annuleren")(keuze)
                                              End Sub)
                                   Muis(tekst, MouseButtons.Right, tekst.GetPositionFromCharIndex(tekst.Text.IndexOf("Wedstrijd" & ChrW(160) & " " & nr)).Y + 5)
                               Next
                               Knop("Sluiten")(scherm)
                           End Sub)
                Klik(lijst.UitslagenKnop)
            End Sub)
        Assert.Equal({"Wedstrijd 1 wissen", "Wedstrijd 2 wissen", "Wedstrijd 3 wissen"}, keuzes)
    End Sub

    <Fact>
    Sub NaHetScrollenKiestEenKlikDeWedstrijdOnderDeMuis()
        ' Nine matches, more than the screen holds: scrolled down with the form's own GoDown, a right click where the
        ' last match's header then stands chooses that match.
        Directory.CreateDirectory(Map & "Klein-Band")
        File.WriteAllText(Map & "Klein-Band/" & Vandaag & ".txt", String.Join(vbCrLf & vbCrLf,
            Enumerable.Range(1, 9).Select(Function(nr) Wedstrijd(nr, "Anna", "Bert", "2 - 0", 30, 30, 20, 12))))
        Dim keuze As String = Nothing
        ScorebordTests.MetSpelers({"Anna", "30", "Bert", "20"},
            Sub(lijst)
                Beantwoord(Sub(scherm)
                               Dim tekst = CType(scherm, Uitslagen).TextBox1
                               Dim kop = tekst.GetPositionFromCharIndex(tekst.Text.IndexOf("Wedstrijd" & ChrW(160) & " 9")).Y
                               Dim lijnen = tekst.Lines.Length - tekst.ClientSize.Height \ tekst.Font.Height - 1
                               For i = 1 To lijnen
                                   CType(scherm, Uitslagen).GoDown()
                               Next
                               Beantwoord(Sub(dialoog)
                                              keuze = CType(dialoog, WatTeDoen).Label1.Text
                                              Knop("Annuleren")(dialoog)
                                          End Sub)
                               Muis(tekst, MouseButtons.Right, kop - lijnen * tekst.Font.Height + 5)
                               Knop("Sluiten")(scherm)
                           End Sub)
                Klik(lijst.UitslagenKnop)
            End Sub)
        Assert.Equal("Wedstrijd 9 wissen", keuze)
    End Sub

    <Fact>
    Sub WedstrijdVerwijderen()
        DrieWedstrijden()
        ScorebordTests.MetSpelers({"Anna", "30", "Bert", "20", "Carla", "25"},
            Sub(lijst)
                Beantwoord(Sub(scherm)
                               Dim tekst = CType(scherm, Uitslagen).TextBox1
                               ' A right click on the second match's header line, then "Wedstrijd wissen" and Ja.
                               Beantwoord(Sub(keuze) Klik(CType(keuze, WatTeDoen).Label1), Knop("Ja"))
                               Muis(tekst, MouseButtons.Right, tekst.GetPositionFromCharIndex(tekst.GetFirstCharIndexFromLine(6)).Y)
                               Knop("Sluiten")(scherm)
                           End Sub)
                Klik(lijst.UitslagenKnop)
            End Sub)
        Dim dag = File.ReadAllText(Map & "Klein-Band/" & Vandaag & ".txt")
        Assert.DoesNotContain("Bert" & ChrW(160) & "- Carla", dag)
        Assert.Contains("Anna" & ChrW(160) & "- Bert", dag)
        Assert.Contains("Anna" & ChrW(160) & "- Carla", dag)
        ' The only match of a day: the day goes, and the day before it is shown.
        Dim gisteren = Date.Now.AddHours(-7).AddDays(-1).ToString("dd-MM-yyyy")
        File.Copy(Map & "Klein-Band/" & Vandaag & ".txt", Map & "Klein-Band/" & gisteren & ".txt", True)
        File.WriteAllText(Map & "Klein-Band/" & Vandaag & ".txt", Wedstrijd(1, "Anna", "Bert", "2 - 0", 30, 30, 20, 12))
        Dim getoond As String() = Nothing
        ScorebordTests.MetSpelers({"Anna", "30", "Bert", "20", "Carla", "25"},
            Sub(lijst)
                Beantwoord(Sub(scherm)
                               Dim uitslagen = CType(scherm, Uitslagen)
                               Beantwoord(Sub(keuze) Klik(CType(keuze, WatTeDoen).Label1), Knop("Ja"))
                               Muis(uitslagen.TextBox1, MouseButtons.Right, uitslagen.TextBox1.GetPositionFromCharIndex(0).Y)
                               getoond = {uitslagen.ComboBox1.Text, CStr(uitslagen.TextBox1.Text.Contains("Carla"))}
                               Knop("Sluiten")(scherm)
                           End Sub)
                Klik(lijst.UitslagenKnop)
            End Sub)
        Assert.False(File.Exists(Map & "Klein-Band/" & Vandaag & ".txt"))
        Assert.Equal({gisteren, "True"}, getoond)
    End Sub
End Class
