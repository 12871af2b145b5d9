Imports Biljart_Scorebord

Public Class SpelersTests
    ''' <summary>
    ''' Same settings folder as in SettingsTests; list files such as Klein-Band.dat and LastList.dat
    ''' are read from it.
    ''' </summary>
    Private Shared ReadOnly Instellingen As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Biljartscorebord/"
    ''' <summary>
    ''' Three players, given as alternating name and points lines.
    ''' </summary>
    Private Shared ReadOnly Spelerslijst As String() = {"Anna", "30", "Bert", "20", "Carla", "25"}

    ''' <summary>The text of the next dialog, which is then closed with its default button.</summary>
    Private Shared Function Melding(tekst As Action(Of String)) As Action(Of Form)
        Return Sub(dialoog)
                   ' All labels of the dialog are joined with spaces, so text split over several
                   ' labels is still found by Assert.Contains.
                   tekst(String.Join(" ", Alle(dialoog).OfType(Of Label)().Select(Function(l) l.Text)))
                   KlikStandaard(dialoog)
               End Sub
    End Function

    Private Shared Sub RechtsKlik(naam As Control)
        ' Focus comes first, so that the click lands on the control as a user's click would.
        naam.Focus()
        Muis(naam, MouseButtons.Right)
    End Sub

    ''' <summary>Ctrl held, then F6 (no messages are handled after it: the program has ended).</summary>
    Private Shared Sub SluitMetCtrlF6(lijst As Spelers)
        For Each toets In {Keys.ControlKey, Keys.F6}
            ' OnKeyDown is protected, so it is called through reflection: once for the Ctrl key
            ' and once for F6, as two separate key events.
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lijst, {New KeyEventArgs(toets)})
        Next
    End Sub

    <Fact>
    Sub LijstBewerkenEnBewaren()
        Dim gemeld As String = ""
        ScorebordTests.MetSpelers({"Anna", "30", "Bert", "20"},
            Sub(lijst)
                ' The first click turns editing on; the button's text shows which state the list
                ' is in.
                Klik(lijst.TextModeKnop)
                lijst.TextBox3.Text = "Carla"
                lijst.TSP3.Text = "2,5"
                ' Points with a comma are refused: the list stays in edit mode.
                Beantwoord(Melding(Sub(t) gemeld = t))
                ' The message handler is in place before this click, which checks the points and
                ' shows the error.
                Klik(lijst.TextModeKnop)
                ' The button still offers to switch editing off, so the list stayed in edit mode.
                Assert.Equal("Lijst bewerken uitschakelen", lijst.TextModeKnop.Text)
                lijst.TSP3.Text = "25"
                ' With whole points, the same click is accepted and leaves edit mode.
                Klik(lijst.TextModeKnop)
                Assert.Equal("Lijst bewerken inschakelen", lijst.TextModeKnop.Text)
            End Sub)
        Assert.Contains("Te spelen punten fout!", gemeld)
        ' The saved file holds name and points pairs, and the slot after the third player is
        ' empty.
        Assert.Equal({"Anna", "30", "Bert", "20", "Carla", "25", ""}, File.ReadAllLines(Instellingen & "Klein-Band.dat").Take(7))
        ' Sixty lines make 30 slots of two lines each, so the file is written at full size with
        ' the unused slots left blank.
        Assert.Equal(60, File.ReadAllLines(Instellingen & "Klein-Band.dat").Length)
    End Sub

    <Fact>
    Sub BeheerWachtwoordFoutGeweigerd()
        Dim gemeld As String = ""
        ScorebordTests.MetSpelers(Spelerslijst,
            Sub(lijst)
                ' The management password as BeheerToegang puts it in force.
                lijst.UserPW = True
                lijst.UserCode = "1234"
                ' Two dialogs are answered in order: the password question gets a wrong code and
                ' OK, then the error message is captured.
                Beantwoord(Sub(vraag)
                               CType(vraag, UserPasw).PWText.Text = "4321"
                               CType(vraag, UserPasw).Okay.PerformClick()
                           End Sub, Melding(Sub(t) gemeld = t))
                Klik(lijst.TextModeKnop)
                ' The button still offers to switch editing on, so the wrong password kept the
                ' list locked.
                Assert.Equal("Lijst bewerken inschakelen", lijst.TextModeKnop.Text)
            End Sub)
        Assert.Contains("Fout wachtwoord", gemeld)
    End Sub

    <Fact>
    Sub GeschiedenisVanEenSpeler()
        ' UitslagenTests.DrieWedstrijden prepares the day's results from which the history is
        ' built.
        UitslagenTests.DrieWedstrijden()
        Dim regels As String() = Nothing
        ScorebordTests.MetSpelers(Spelerslijst,
            Sub(lijst)
                ' Anna is chosen with a click, then a right click on her row shows her matches.
                lijst.TextBox1.Focus()
                ' A left click selects the player; the right click further down then opens the
                ' WieTegenWie window, whose handler is registered first.
                Muis(lijst.TextBox1, MouseButtons.Left)
                Beantwoord(Sub(scherm)
                               regels = CType(scherm, WieTegenWie).Uitslagen.Items.Cast(Of String)().ToArray()
                               Knop("Sluiten")(scherm)
                           End Sub)
                RechtsKlik(lijst.TextBox1)
            End Sub)
        ' The line format puts three spaces between the date and "tegen", and each opponent must
        ' appear in at least one line.
        Assert.Contains(regels, Function(r) r.Contains(UitslagenTests.Vandaag & "   tegen Bert"))
        Assert.Contains(regels, Function(r) r.Contains(UitslagenTests.Vandaag & "   tegen Carla"))
    End Sub

    <Fact>
    Sub EnterStartDeWedstrijdVanDeGekozenSpelers()
        ScorebordTests.MetSpelers(Spelerslijst,
            Sub(lijst)
                For Each naam In {lijst.TextBox2, lijst.TextBox3}
                    naam.Focus()
                    ' The order of the clicks decides the sides: the first chosen player becomes
                    ' side A and the second side B, as the assertion below shows.
                    Muis(naam, MouseButtons.Left)
                Next
                ScorebordTests.Toets(lijst, Keys.Enter)
                ' Gives the scoreboard time to open before its default instance is checked.
                ScorebordTests.Wacht(2000)
                Dim bord = Biljart_Scorebord.My.MyProject.Forms.Scorebord
                Assert.True(bord.Visible)
                ' The names of sides A and B, then their points to play, taken from the second and
                ' third entries of the list.
                Assert.Equal({"Bert", "Carla", "20", "25"}, {bord.SPA.Text, bord.SPB.Text, bord.TSPA.Text, bord.TSPB.Text})
            End Sub)
    End Sub

    <Fact>
    Sub AfsluitenMetCtrlF6()
        UitslagenTests.DrieWedstrijden()
        ' The same day in a second discipline than the list's own.
        Directory.CreateDirectory(UitslagenTests.Map & "Klein-Vrijspel")
        ' An existing copy is overwritten, so reruns start from the same day file.
        File.Copy(UitslagenTests.Map & "Klein-Band/" & UitslagenTests.Vandaag & ".txt", UitslagenTests.Map & "Klein-Vrijspel/" & UitslagenTests.Vandaag & ".txt", True)
        Dim csv = UitslagenTests.Map & "Excel/Uitslagen/Klein-Band/" & UitslagenTests.Vandaag & ".csv"
        Dim csvVrijspel = csv.Replace("Klein-Band", "Klein-Vrijspel")
        For Each uitvoer In {csv, csvVrijspel}
            ' Earlier exports are removed, with their attributes cleared first because a read-only
            ' file cannot be deleted, so the checks only see files written by this run.
            If File.Exists(uitvoer) Then File.SetAttributes(uitvoer, FileAttributes.Normal) : File.Delete(uitvoer)
        Next
        Directory.CreateDirectory(Instellingen)
        ' WindowsSluiten ON is the option that the first assertion checks as
        ' ClosewindowsWhenClosed.
        File.WriteAllText(Instellingen & "Settings.dat", String.Join(vbCrLf, {"<WindowsSluiten>", "ON", ""}))
        Dim log = Environment.GetEnvironmentVariable("HOME") & "/Powershell.log"
        ' The log is deleted so that the wait below only ends on a line written during this run.
        If File.Exists(log) Then File.Delete(log)
        Dim gemeld As String = ""
        ScorebordTests.MetSpelers(Spelerslijst, Sub(lijst) Assert.True(lijst.ClosewindowsWhenClosed),
            sluit:=Sub(lijst)
                       ' Any other close is refused with the way to close.
                       Beantwoord(Melding(Sub(t) gemeld = t))
                       ' Close is refused while the option is on, and the message explains the way
                       ' to close.
                       lijst.Close()
                       ' Only Ctrl with F6 ends the program, which runs the exit jobs checked
                       ' below.
                       SluitMetCtrlF6(lijst)
                   End Sub)
        Assert.Contains("linkeronderhoek", gemeld)
        ' The day's results are exported, and the PC shutdown is asked for (here the stand-in records it).
        Assert.Contains("Wedstrijd;1", File.ReadAllText(csv))
        Assert.Contains("Speelwijze;Klein-Vrijspel", File.ReadAllText(csvVrijspel))
        Dim tot = Date.Now.AddSeconds(10)
        ' The log is polled every 100 ms for up to ten seconds, since it may appear after the
        ' program has closed.
        While Not File.Exists(log) And Date.Now < tot
            Threading.Thread.Sleep(100)
        End While
        Assert.Contains("-Command shutdown -s -t 00", File.ReadAllText(log))
    End Sub

    ''' <summary>Sets up (a folder) or takes out (--weg) the USB drive of stubs/usb.sh; CI runs as root and can mount.</summary>
    Private Shared Sub UsbSchijf(argument As String)
        ' The script path is taken one folder up from the program's start folder.
        Dim script = Path.Combine(Application.StartupPath, "..", "stubs", "usb.sh")
        ' The path is quoted in case it contains spaces, and WaitForExit makes sure the drive is
        ' ready, or gone, before the test goes on.
        Process.Start(New ProcessStartInfo("bash", """" & script & """ " & argument) With {.UseShellExecute = False}).WaitForExit()
    End Sub

    <Fact>
    Sub BackupOpDeUsbSchijfBijHetAfsluiten()
        Dim schijf = NieuweMap()
        UsbSchijf(schijf)
        ' Set only for this test; the Finally below clears it and takes the drive out, even when
        ' an assertion fails.
        Environment.SetEnvironmentVariable("BILJART_USB", "/mnt/usb\")
        Try
            ' A day with a match sheet, and the automatic backup on.
            UitslagenTests.DrieWedstrijden()
            Dim bladen = UitslagenTests.Map & "Wedstrijdbladen/Klein-Band/" & UitslagenTests.Vandaag & "/"
            Directory.CreateDirectory(bladen)
            ' A match sheet in the day's folder, so the day's backup has something to include.
            File.WriteAllLines(bladen & "Anna - Bert.dat", {"Klein-Band", "SetTSP;0;GB;0;0;0", UitslagenTests.Vandaag, "Anna", "30", "Bert", "20", "1", "2"})
            Directory.CreateDirectory(Instellingen)
            File.WriteAllText(Instellingen & "Settings.dat", String.Join(vbCrLf, {"<AutomatischeBackup>", "ON", ""}))
            ' The automatic backup runs on the Ctrl+F6 exit, not on a plain close.
            ScorebordTests.MetSpelers(Spelerslijst, Sub(lijst) Assert.True(lijst.AutoMatischeBackup),
                sluit:=AddressOf SluitMetCtrlF6)
        Finally
            Environment.SetEnvironmentVariable("BILJART_USB", Nothing)
            UsbSchijf("--weg")
        End Try
        ' The backup of the day lands on the drive.
        Assert.True(File.Exists(schijf & "/BiljartScorebord-Backup/BiljartScorebord-Backup-" & UitslagenTests.Vandaag & ".zip"))
    End Sub

    <Fact>
    Sub LijstKiezenInDeLijstinstellingen()
        Directory.CreateDirectory(Instellingen)
        ' A second list with two players, which the chosen list must load.
        File.WriteAllLines(Instellingen & "Andere-spelsoort.dat", {"Dirk", "40", "Els", "35"})
        ScorebordTests.MetSpelers(Spelerslijst,
            Sub(lijst)
                ' The list's name opens its settings; list 9 is named (right click on it) and chosen there, and saved.
                Beantwoord(Sub(scherm)
                               Dim instellingen = CType(scherm, LijstInstellingen)
                               ' Registered inside the list settings handler, before the right
                               ' click that opens the names window; there the name is entered,
                               ' Button1 is clicked and then OK.
                               Beantwoord(Sub(namen)
                                              CType(namen, Lijstnamen).TextBox1.Text = "Pool"
                                              CType(namen, Lijstnamen).Button1.PerformClick()
                                              CType(namen, Lijstnamen).OK_Button.PerformClick()
                                          End Sub)
                               ' The right click names the list, the left click chooses it, and
                               ' Sluiten closes the window.
                               Muis(instellingen.Andere, MouseButtons.Right)
                               Klik(instellingen.Andere)
                               Klik(instellingen.Sluiten)
                           End Sub)
                Klik(lijst.CurrentList)
                Assert.Equal({"Dirk", "Els"}, {lijst.TextBox1.Text, lijst.TextBox2.Text})
                Assert.Contains("Pool", lijst.CurrentList.Text)
            End Sub)
        ' The second line of LastList.dat holds the chosen list's file name without its extension;
        ' the first line holds a version tag, as StartTests writes it.
        Assert.Equal("Andere", File.ReadAllLines(Instellingen & "LastList.dat")(1))
        Assert.Equal("Pool", File.ReadAllText(Instellingen & "ListName.dat"))
        ' The next start loads the saved list.
        ScorebordTests.Opnieuw(Sub(lijst) Assert.Equal("Dirk", lijst.TextBox1.Text))
    End Sub

    <Fact>
    Sub F1ToontDeHulp()
        Dim tekst As String = ""
        ScorebordTests.MetSpelers(Spelerslijst,
            Sub(lijst)
                Beantwoord(Sub(scherm)
                               tekst = CType(scherm, Biljart_Scorebord.Help).TextBox1.Text
                               Klik(CType(scherm, Biljart_Scorebord.Help).Sluiten)
                           End Sub)
                ' The handler, registered before F1, reads the help text and closes the window.
                ScorebordTests.Toets(lijst, Keys.F1)
            End Sub)
        Assert.StartsWith("BILJART SCOREBORD - HULP", tekst)
    End Sub
End Class
