Imports Toenooipoules

''' <summary>
''' Drives the player-list program end to end through its Form1 window. Each test writes a list file
''' into the user's list folder, names it as the last list in the scoreboard's Settings.dat, and
''' lets Start run the program until Form1 is idle. The check clicks menu items and buttons on that
''' form, and Beantwoord queues answers for the modal dialogs those clicks open, so each Beantwoord
''' call comes before the click that blocks on its dialog. Results are read back from the form's
''' list boxes, from files the program writes, and from new PDFs that the CUPS-PDF printer produces.
''' </summary>
Public Class ToenooipoulesTests
    ''' <summary>
    ''' File names are appended to this path directly, so it must end in a slash.
    ''' </summary>
    Private Shared ReadOnly Lijsten As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/BiljartScorebord Spelerslijsten/"
    ''' <summary>
    ''' Holds Spelerslijsten/Settings.dat, which names the last list, and the per-list .dat files
    ''' that the board tests read as rows.
    ''' </summary>
    Private Shared ReadOnly Scorebord As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Biljartscorebord/"

    ''' <summary>Starts 003 with the given list (pool size, then name;TSP;contact per player) as its last list.</summary>
    Private Shared Sub MetLijst(naam As String, regels As String(), check As Action(Of Form1))
        Directory.CreateDirectory(Lijsten)
        Directory.CreateDirectory(Scorebord & "Spelerslijsten")
        ' The file is the pool size on the first line, then one name;points;contact line per
        ' player, joined with CRLF just as the program saves it.
        File.WriteAllText(Lijsten & naam, String.Join(vbCrLf, regels))
        ' Naming the file here makes Form1 load it at startup, so checks see its players without
        ' opening it.
        File.WriteAllText(Scorebord & "Spelerslijsten/Settings.dat", naam)
        Start(Of Form1)(check)
    End Sub

    Private Shared Sub Typ(lijst As Form1, naam As String, punten As String, contact As String)
        lijst.TextBox1.Text = naam
        lijst.TextBox2.Text = punten
        lijst.TextBox3.Text = contact
        lijst.ToevoegKnop.PerformClick()
    End Sub

    <Fact>
    Sub LijstTypenOpslaanEnOpenen()
        MetLijst("Leeg.dat", {"4"},
            Sub(lijst)
                Typ(lijst, "Jan", "25", "tel 1")
                Typ(lijst, "anna", "30", "")
                ' Names come out capitalised and sorted: "anna" was typed second but is listed
                ' first as "Anna".
                Assert.Equal({"Anna", "Jan"}, lijst.ListBox1.Items.Cast(Of String)())
                Dim melding As String = Nothing
                ' Registered before the typing that opens the popup, because the add click does
                ' not return while that modal popup is open.
                Beantwoord(Sub(popup)
                               melding = CType(popup, PopupMelding).Label1.Text
                               popup.Close()
                           End Sub)
                ' A name that differs only in case counts as a duplicate: the warning appears and
                ' the count stays at 2.
                Typ(lijst, "jan", "40", "")
                Assert.Equal("Deze naam staat reeds in de lijst", melding)
                Assert.Equal(2, lijst.ListBox1.Items.Count)

                Beantwoord(Bestand(Lijsten & "Club.dat"))
                lijst.OpslaanAlsToolStripMenuItem.PerformClick()
                ' Players are saved in list order, and an empty contact still leaves its trailing
                ' semicolon.
                Assert.Equal("4" & vbCrLf & "Anna;30;" & vbCrLf & "Jan;25;tel 1", File.ReadAllText(Lijsten & "Club.dat"))

                lijst.NieuweLijstMakenToolStripMenuItem.PerformClick()
                Assert.Equal(0, lijst.ListBox1.Items.Count)
                Beantwoord(Bestand(Lijsten & "Club.dat"))
                lijst.OpenenToolStripMenuItem.PerformClick()
                Assert.Equal("Club", lijst.Openbestand.Text)
                ' Index 1 is Jan after sorting, so his points and contact come back into the
                ' second and third list boxes.
                Assert.Equal({"25", "tel 1"}, {lijst.ListBox2.Items(1), lijst.ListBox3.Items(1)})
            End Sub)
        ' After the program has closed, Settings.dat names the list opened last, not the Leeg.dat
        ' it started with.
        Assert.Equal("Club.dat", File.ReadAllText(Scorebord & "Spelerslijsten/Settings.dat").Trim())
    End Sub

    <Fact>
    Sub LijstMetMeerDan15SpelersWordtHelemaalGeladen()
        ' The pool-size line is empty, and twenty players follow, more than 15.
        MetLijst("Groot.dat", {""}.Concat(Enumerable.Range(1, 20).Select(Function(i) "Speler " & i.ToString("00") & ";" & i & ";")).ToArray(),
            Sub(lijst)
                Assert.Equal(20, lijst.ListBox1.Items.Count)
                ' An empty pool size is read back as the default of 4.
                Assert.Equal("4", lijst.AantalPerPoule.Text)
            End Sub)
    End Sub

    <Fact>
    Sub SpelerVerwijderenEnPuntenAanpassen()
        MetLijst("Wijzig.dat", {"4", "Anna;30;", "Bert;20;", "Carla;10;"},
            Sub(lijst)
                lijst.ListBox1.SelectedIndex = 1
                Beantwoord(Knop("Ja"))
                lijst.GeselecteerdeSpelerVerwijderenToolStripMenuItem.PerformClick()
                Assert.Equal({"Anna", "Carla"}, lijst.ListBox1.Items.Cast(Of String)())
                ' The selection stays at index 1, now on Carla, the player after the deleted Bert.
                Assert.Equal(1, lijst.ListBox1.SelectedIndex)
                ' The new value is typed before Okay is pressed, so it applies to the selected
                ' Carla.
                Beantwoord(Sub(dialoog)
                               CType(dialoog, Aantepassen).NieuwPunten.Text = "15"
                               Knop("Okay")(dialoog)
                           End Sub)
                lijst.GeselecteerdeTeSpelenPuntenAanpassenToolStripMenuItem.PerformClick()
                Assert.Equal("15", lijst.ListBox2.Items(1))
                ' Editing points marks the list as changed; the flag is cleared again before Start
                ' closes the form.
                Assert.True(lijst.FileChanged)
                lijst.FileChanged = False
            End Sub)
    End Sub

    ''' <summary>The list file of the scoreboard as its 30 rows of name and points.</summary>
    Private Shared Function ScorebordRijen(lijstnaam As String) As String()
        Return File.ReadAllLines(Scorebord & lijstnaam & ".dat")
    End Function

    <Fact>
    Sub NamenNaarHetScorebordMetDeThuisploegLinksOfRechts()
        Directory.CreateDirectory(Lijsten)
        ' The home team is found by this fixed file name; the visitors' list is the one opened.
        File.WriteAllText(Lijsten & "Thuisploeg-vrijspel.dat", "4" & vbCrLf & "Thuis A;50;" & vbCrLf & "Thuis B;60;")
        MetLijst("Bezoekers.dat", {"4", "Bezoeker X;40;", "Bezoeker Y;45;", "Bezoeker Z;35;"},
            Sub(lijst)
                lijst.ScorebordSpelersLijst = 1
                Dim alles As Action(Of Form) = Sub(dialoog)
                                                   Knop("Alles selecteren")(dialoog)
                                                   Knop("OK")(dialoog)
                                               End Sub
                Dim vrijspel As Action(Of Form) = Sub(dialoog)
                                                      Klik(CType(dialoog, Keuze).Label1)
                                                      CType(dialoog, Keuze).Button1.PerformClick()
                                                  End Sub
                ' The Links click opens three dialogs in this order: the game choice, a
                ' confirmation, and the player selection, where all players are taken.
                Beantwoord(vrijspel, Knop("Okay"), alles)
                lijst.Links.PerformClick()
                Dim rijen = ScorebordRijen("Klein-Vrijspel")
                ' Left puts the home team in rows 0 to 29 and the visitors from row 30; each
                ' player is a name row and a points row, and the first unused row is empty.
                Assert.Equal(60, rijen.Length)
                Assert.Equal({"Thuis A", "50", "Thuis B", "60", ""}, rijen.Take(5))
                Assert.Equal({"Bezoeker X", "40", "Bezoeker Y", "45", "Bezoeker Z", "35", ""}, rijen.Skip(30).Take(7))

                Beantwoord(vrijspel, Knop("Okay"), alles)
                lijst.Rechts.PerformClick()
                rijen = ScorebordRijen("Klein-Vrijspel")
                ' Right swaps the halves: the visitors start at row 0 and the home team at row 30.
                Assert.Equal({"Bezoeker X", "40", "Bezoeker Y", "45", "Bezoeker Z", "35", ""}, rijen.Take(7))
                Assert.Equal({"Thuis A", "50", "Thuis B", "60", ""}, rijen.Skip(30).Take(5))

                ' Only this list goes to the board, so no game choice is asked.
                Beantwoord(Knop("Okay"), alles)
                lijst.DezeLijst.PerformClick()
                Assert.Equal({"Bezoeker X", "40", "Bezoeker Y", "45", "Bezoeker Z", "35", "", ""}, ScorebordRijen("Klein-Vrijspel").Take(8))
            End Sub)
    End Sub

    <Fact>
    Sub NamenUitHetScorebordOphalen()
        Directory.CreateDirectory(Scorebord)
        ' Rows come in name/points pairs; the empty pair between Piet and Anna adds no player.
        File.WriteAllLines(Scorebord & "Klein-Band.dat", {"Piet", "30", "", "", "Anna", "25"})
        MetLijst("Ophalen.dat", {"4", "Anna;20;tel"},
            Sub(lijst)
                lijst.ScorebordSpelersLijst = 2
                ' The import opens a confirmation, the selection of the board's names, and a
                ' closing popup.
                Beantwoord(Knop("Okay"), Sub(import)
                                           Knop("Alles selecteren")(import)
                                           Knop("OK")(import)
                                       End Sub, Sub(popup) popup.Close())
                lijst.NamenInvoer.PerformClick()
                ' Anna is in the list already: only Piet is added.
                Assert.Equal({"Anna", "Piet"}, lijst.ListBox1.Items.Cast(Of String)())
                Assert.Equal("30", lijst.ListBox2.Items(1))
                lijst.FileChanged = False
            End Sub)
    End Sub

    <Fact>
    Sub PoulesVolgensHetAantalPerPoule()
        MetLijst("Poules.dat", {"3"}.Concat(Enumerable.Range(1, 7).Select(Function(i) "Speler " & i & ";" & i & ";")).ToArray(),
            Sub(lijst)
                lijst.PoulesMakenVanDezeLijstToolStripMenuItem.PerformClick()
                ' Joining with LF first, then splitting at a blank line, gives one block per pool
                ' whatever line ends the text box holds.
                Dim poules = String.Join(vbLf, Toenooipoules.My.MyProject.Forms.PoulesMaken.TextBox1.Lines).Split({vbLf & vbLf}, StringSplitOptions.None)
                ' Seven players at three per pool give blocks of 4, 4 and 2 lines, each one line
                ' longer than its 3, 3 and 1 players.
                Assert.Equal({4, 4, 2}, poules.Select(Function(p) p.Split(ChrW(10)).Length))
                ' The trailing space keeps "Speler 1" from matching inside a longer number.
                Assert.Equal(7, Enumerable.Range(1, 7).Count(Function(i) Toenooipoules.My.MyProject.Forms.PoulesMaken.TextBox1.Text.Contains("Speler " & i & " ")))
                ' The pools go to the printer, here the PDF printer.
                Dim pdfs = PdfBestanden()
                Toenooipoules.My.MyProject.Forms.PoulesMaken.Button1.PerformClick()
                Assert.Contains("Poule 3", NieuwePdfTekst(pdfs))
                ' The PDF button, without contacts: here the PDF printer makes it.
                pdfs = PdfBestanden()
                ' The PDF button asks two questions: the version without contacts is chosen, then
                ' Nee.
                Beantwoord(Knop("Zonder contactgegevens"), Knop("Nee"))
                Toenooipoules.My.MyProject.Forms.PoulesMaken.PDF.PerformClick()
                Assert.Contains("Poule 3", NieuwePdfTekst(pdfs))
                Toenooipoules.My.MyProject.Forms.PoulesMaken.Close()
            End Sub)
        ' A long list: the pool breaks leave blank lines on the pages, and the last pool still comes on paper.
        MetLijst("Poules.dat", {"4"}.Concat(Enumerable.Range(1, 52).Select(Function(i) "Speler " & i & ";" & i & ";")).ToArray(),
            Sub(lijst)
                lijst.PoulesMakenVanDezeLijstToolStripMenuItem.PerformClick()
                Dim pdfs = PdfBestanden()
                Toenooipoules.My.MyProject.Forms.PoulesMaken.Button1.PerformClick()
                ' 52 players at four per pool make 13 pools, so "Poule 13" in the PDF shows the
                ' last pool reached paper.
                Assert.Contains("Poule 13", NieuwePdfTekst(pdfs))
                Toenooipoules.My.MyProject.Forms.PoulesMaken.Close()
            End Sub)
    End Sub

    <Fact>
    Sub SpelerslijstAfdrukken()
        ' The snapshot comes before the program starts; the new PDF is read inside the check while
        ' the program runs.
        Dim pdfs = PdfBestanden()
        Dim tekst As String = Nothing
        MetLijst("Afdruk.dat", {"4", "Anna;30;tel 5", "Bert;20;"},
            Sub(lijst)
                lijst.AfdrukkenToolStripMenuItem.PerformClick()
                tekst = NieuwePdfTekst(pdfs)
            End Sub)
        ' The printout shows the list's file name without its .dat extension.
        Assert.Contains("Spelerslijstnaam Afdruk", tekst)
        Assert.Contains("tel 5", tekst)
    End Sub
End Class
