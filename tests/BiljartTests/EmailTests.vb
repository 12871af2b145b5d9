Imports Biljart_Scorebord

''' <summary>
''' Each test notes the length of the SMTP log before it acts and asserts only on the text appended
''' after that length, so mail left by earlier tests or runs never counts.
''' </summary>
Public Class EmailTests
    ''' <summary>
    ''' Both folder paths end in a slash, so file names are appended to them directly.
    ''' </summary>
    Private Shared ReadOnly Instellingen As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Biljartscorebord/"
    Private Shared ReadOnly UitslagenMap As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/Biljart Scorebord Uitslagen/"
    ''' <summary>
    ''' Taken from UitslagenTests so that the file names built here match the day file the program
    ''' reads and writes.
    ''' </summary>
    Private Shared ReadOnly Vandaag As String = UitslagenTests.Vandaag

    ''' <summary>What the local SMTP server that .ci/run starts has received so far.</summary>
    Private Shared Function Ontvangen() As String
        ' The whole log is read on every call, and it only grows; callers take a Substring from a
        ' length they noted earlier.
        Return File.ReadAllText(Environment.GetEnvironmentVariable("HOME") & "/smtp.log")
    End Function

    ''' <summary>The answer to VerstuurEmail: send, keep the text it ends with, close.</summary>
    Private Shared Function Versturen(melding As Action(Of String)) As Action(Of Form)
        ' The button's text after the click is the outcome: it reads "Email is verzonden" after a
        ' successful send and keeps its own label after a failure.
        Return Sub(verstuur)
                   Klik(CType(verstuur, VerstuurEmail).Versturen)
                   melding(CType(verstuur, VerstuurEmail).Versturen.Text)
                   verstuur.Close()
               End Sub
    End Function

    ''' <summary>Email_Settings.dat in the layout Emailsettings writes: the local server, SSL off, one more recipient.</summary>
    Private Shared Sub ServerInstellen()
        Directory.CreateDirectory(Instellingen)
        ' Twelve lines: a version tag, server, sender, port, the SSL flag (NoSSL keeps it off),
        ' then recipient lines of which only the first is filled.
        File.WriteAllText(Instellingen & "Email_Settings.dat", String.Join(vbCrLf, {"V3", "127.0.0.1", "scorebord@example.org", "25", "NoSSL", "leden@example.org", "", "", "", "", "", ""}))
    End Sub

    ''' <summary>Today's results of list Klein-Band: one match.</summary>
    Private Shared Sub DagMetUitslag()
        Directory.CreateDirectory(UitslagenMap & "Klein-Band")
        ' Tab-separated lines with ChrW(160) between the names, as the day file holds them; each
        ' average is points over innings, for example 30 / 10 = 3,000 and 12 / 10 = 1,200 with a
        ' decimal comma.
        File.WriteAllText(UitslagenMap & "Klein-Band/" & Vandaag & ".txt", String.Join(vbCrLf, {
            vbTab & "Wedstrijd" & ChrW(160) & " 1   ",
            vbTab & "Carla" & ChrW(160) & "- Dirk" & ChrW(160) & "  2 - 0",
            vbTab & "TSP    " & vbTab & "Pnt    " & vbTab & "Brt    " & vbTab & "HR     " & vbTab & "Gem    ",
            vbTab & "30      " & vbTab & "30      " & vbTab & "10      " & vbTab & "9       " & vbTab & "3,000   ",
            vbTab & "20      " & vbTab & "12      " & vbTab & "10      " & vbTab & "4       " & vbTab & "1,200   "}))
    End Sub

    <Fact>
    Sub UitslagPerEmailVersturen()
        ServerInstellen()
        ' A recipient that is no valid address is left out; the others still get the mail.
        File.WriteAllText(Instellingen & "Email_Settings.dat", File.ReadAllText(Instellingen & "Email_Settings.dat").Replace("leden@example.org" & vbCrLf, "leden@example.org" & vbCrLf & "jan@@example.org"))
        DagMetUitslag()
        Dim eerder = Ontvangen().Length
        Dim melding As String = Nothing
        ' Each Beantwoord is set up before the click that opens the form it answers: Uitslagen
        ' before UitslagenKnop, and VerstuurEmail before UitslagVersturen.
        ScorebordTests.MetSpelers({"Carla", "30", "Dirk", "20"},
            Sub(lijst)
                Beantwoord(Sub(uitslagen)
                               Beantwoord(Versturen(Sub(t) melding = t))
                               Klik(CType(uitslagen, Biljart_Scorebord.Uitslagen).UitslagVersturen)
                               ' The attached CSV is free again: reloading the day rewrites it.
                               CType(uitslagen, Biljart_Scorebord.Uitslagen).DochangeComBoBox()
                               Knop("Sluiten")(uitslagen)
                           End Sub)
                Klik(lijst.UitslagenKnop)
            End Sub)
        ' melding is only set if the VerstuurEmail form opened and its button was clicked, so a
        ' missing form leaves it Nothing and fails here.
        Assert.Equal("Email is verzonden", melding)
        Dim mail = Ontvangen().Substring(eerder)
        Assert.Contains("Subject: Uitslag wedstrijden Testclub van " & Vandaag, mail)
        Assert.Contains("leden@example.org", mail)
        ' The day's CSV and the result text are attached.
        Assert.Contains("filename=" & Vandaag & ".csv", mail)
        ' This file name contains a space, so it is quoted in the header, unlike the CSV name
        ' above.
        Assert.Contains("filename=""Klein-Band " & Vandaag & ".txt""", mail)

        ' A server that drops each connection (a general SMTP failure, here with SSL on): the user is told. The port
        ' is one that the settings' Short holds.
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 2525)
        server.Start()
        Dim weiger As New Threading.Thread(Sub()
                                               Try
                                                   Do
                                                       ' Every connection is accepted and closed at once;
                                                       ' the loop ends when server.Stop makes
                                                       ' AcceptTcpClient throw, which the empty Catch
                                                       ' swallows. IsBackground keeps the thread from
                                                       ' holding the process open.
                                                       server.AcceptTcpClient().Close()
                                                   Loop
                                               Catch
                                               End Try
                                           End Sub) With {.IsBackground = True}
        weiger.Start()
        ' The port comes from the listener itself, and SSL is switched on for this run.
        File.WriteAllText(Instellingen & "Email_Settings.dat", String.Join(vbCrLf, {"V3", "127.0.0.1", "scorebord@example.org", CStr(CType(server.LocalEndpoint, Net.IPEndPoint).Port), "SSL", "leden@example.org", "", "", "", "", "", ""}))
        Dim waarschuwing As String = Nothing
        ScorebordTests.MetSpelers({"Carla", "30", "Dirk", "20"},
            Sub(lijst)
                Beantwoord(Sub(uitslagen)
                               ' Three answers are nested: EmailWarning is expected while sending,
                               ' so its answer is set up before Versturen is applied directly to
                               ' the VerstuurEmail form.
                               Beantwoord(Sub(verstuur)
                                              Beantwoord(Sub(w)
                                                             waarschuwing = CType(w, EmailWarning).Label1.Text
                                                             w.Close()
                                                         End Sub)
                                              Versturen(Sub(t) melding = t)(verstuur)
                                          End Sub)
                               Klik(CType(uitslagen, Biljart_Scorebord.Uitslagen).UitslagVersturen)
                               Knop("Sluiten")(uitslagen)
                           End Sub)
                Klik(lijst.UitslagenKnop)
            End Sub)
        ' The original settings are written back so that later tests find the local server again.
        server.Stop()
        ServerInstellen()
        Assert.Equal("Beveiligde verbinding op poort 25 staat aan", waarschuwing)
        ' melding still holds "Email is verzonden" from the first half; it passes only because
        ' Versturen overwrote it with the button's unchanged label.
        Assert.Equal("Uitslag versturen", melding)
    End Sub

    ''' <summary>Opens Emailsettings from Settings on the player list; instellen does its work there.</summary>
    Private Shared Sub EmailInstellingen(lijst As Spelers, instellen As Action(Of Emailsettings))
        ' Settings is answered by opening Emailsettings from it, and Settings is cancelled only
        ' after instellen has finished with the email form.
        Beantwoord(Sub(scherm)
                       Beantwoord(Sub(email) instellen(CType(email, Emailsettings)))
                       Klik(CType(scherm, Settings).Emailsetting)
                       CType(scherm, Settings).Cancel_Button.PerformClick()
                   End Sub)
        Klik(lijst.SettingsKnop)
    End Sub

    <Fact>
    Sub EmailInstellingenBewarenEnTeruglezen()
        Dim eerder = Ontvangen().Length
        ScorebordTests.MetSpelers({"Anna", "30", "Bert", "20"},
            Sub(lijst)
                EmailInstellingen(lijst, Sub(email)
                                             email.SMTP.Text = "127.0.0.1"
                                             email.Afzender.Text = "scorebord@example.org"
                                             email.Poort.Text = "25"
                                             email.WWoord.Text = "geheim"
                                             email.MailAdres1.Text = "leden@example.org"
                                             ' The test mail is sent before saving, so it uses the
                                             ' values typed into the form.
                                             email.TestEmail.PerformClick()
                                             email.OpslaanKnop.PerformClick()
                                         End Sub)
            End Sub)
        ' The test mail went to the sender through the local server.
        Assert.Contains("Subject: Testmail van het Biljart Scorebord", Ontvangen().Substring(eerder))
        ' The password is not among the first six lines; it is read back from a separate file
        ' further down.
        Assert.Equal({"V3", "127.0.0.1", "scorebord@example.org", "25", "NoSSL", "leden@example.org"}, File.ReadAllLines(Instellingen & "Email_Settings.dat").Take(6))
        ' At the next start the form shows them again, the password as one star per character, decrypted with this machine's key.
        Dim gelezen As String() = Nothing
        ' Opnieuw starts the program again on the files just saved, so the form has to load them
        ' itself.
        ScorebordTests.Opnieuw(
            Sub(lijst)
                EmailInstellingen(lijst, Sub(email)
                                             gelezen = {email.SMTP.Text, email.Afzender.Text, email.Poort.Text, email.SSL.Checked.ToString(), email.MailAdres1.Text, email.WWoord.Text,
                                                        email.AES_Decrypt(File.ReadAllText(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Storage/cpstsb/4kxfkfh6xn"), email.Dnr)}
                                             Knop("Annuleren")(email)
                                         End Sub)
            End Sub)
        ' Seven values: five fields, the masked password (six stars for six characters), then the
        ' password decrypted from the stored file.
        Assert.Equal({"127.0.0.1", "scorebord@example.org", "25", "False", "leden@example.org", "******", "geheim"}, gelezen)
    End Sub

    ''' <summary>The attachment with this file name in a mail the SMTP server printed (base64 lines as b'...').</summary>
    Private Shared Function Bijlage(mail As String, naam As String) As Byte()
        ' The server prints base64 as b'...' lines; trimming spaces, the leading b and the quotes
        ' leaves bare text, and headers pass through unchanged.
        Dim regels = mail.Split({vbLf}, StringSplitOptions.None).Select(Function(r) r.Trim().TrimStart("b"c).Trim("'"c)).ToList()
        ' The name may appear bare or quoted; the +1 moves the search past the header line that
        ' names the file.
        Dim start = regels.FindIndex(Function(r) r.Contains("filename=" & naam) Or r.Contains("filename=""" & naam & """")) + 1
        ' The attachment's remaining header lines run up to the first empty line; the body starts
        ' after it.
        While regels(start) <> "" : start += 1 : End While
        ' The body is every line up to the next empty line or MIME boundary (starting with "--"),
        ' joined into one base64 string.
        Dim data = String.Concat(regels.Skip(start + 1).TakeWhile(Function(r) r <> "" And Not r.StartsWith("--")))
        Return Convert.FromBase64String(data)
    End Function

    <Fact>
    Sub UitslagenEnBackupBijHetAfsluitenVerstuurd()
        ServerInstellen()
        ' Two tagged options switch on the automatic result mail and the backup sent when the
        ' program closes.
        File.WriteAllText(Instellingen & "Settings.dat", String.Join(vbCrLf, {"<AutomatischeEmail>", "ON", "<SendBackup>", "ON", ""}))
        Dim eerder = Ontvangen().Length
        ' A match is played, then the program is closed through the bottom-left corner, as a user does.
        ScorebordTests.MetSpelers({"Anna", "1", "Bert", "1"},
            Sub(lijst)
                ' With 1 point each, one Add followed by B and B ends the match; BeginKnop then
                ' saves the result, and the waits let the board's timers run.
                Dim bord = ScorebordTests.WedstrijdStarten(lijst, 1, 2)
                ScorebordTests.Toets(bord, Keys.Add)
                ScorebordTests.Toets(bord, Keys.B)
                ScorebordTests.Toets(bord, Keys.B)
                ScorebordTests.Wacht(500)
                bord.BeginKnop.PerformClick()
                ScorebordTests.Wacht(500)
            End Sub, sluit:=Sub(lijst) Klik(lijst.Afsluiten))
        Dim mail = Ontvangen().Substring(eerder)
        Assert.Contains("Subject: Automatisch verstuurde scorebord uitslagen Testclub", mail)
        ' In this mail the day file's attachment is named "list - date.txt", not "list date.txt"
        ' as in the results mail.
        Assert.Contains("Anna" & ChrW(160) & "- Bert", Text.Encoding.UTF8.GetString(Bijlage(mail, "Klein-Band - " & Vandaag & ".txt")))
        ' The backup: settings and results, as 002 and the restore read them.
        Using zip As New IO.Compression.ZipArchive(New MemoryStream(Bijlage(mail, "BiljartScorebord-Backup.zip")))
            ' Entry names may use backslashes, so they are normalised before comparing.
            Dim namen = zip.Entries.Select(Function(z) z.FullName.Replace("\", "/")).ToList()
            Assert.Contains("Settings/Clubnaam.dat", namen)
            Assert.Contains("Settings/BackupDate", namen)
            Assert.Contains("WedstrijdData/Klein-Band/" & Vandaag & ".txt", namen)
        End Using
    End Sub

    <Fact>
    Sub TotalenPerEmailVersturen()
        ServerInstellen()
        Dim eerder = Ontvangen().Length
        Dim melding As String = Nothing
        UitslagenTests.Totalen(Sub(scherm)
                                   ' The send answer is set up before the click on Versturen that
                                   ' opens VerstuurEmail.
                                   Beantwoord(Versturen(Sub(t) melding = t))
                                   Klik(scherm.Versturen)
                               End Sub)
        Assert.Equal("Email is verzonden", melding)
        Dim mail = Ontvangen().Substring(eerder)
        Assert.Contains("Subject: Uitslagen totaal wedstrijden Testclub van " & Vandaag, mail)
        ' Semicolon-separated, with the sixth field equal to the second over the fourth: 35 / 20 =
        ' 1,750.
        Assert.Contains("Carla;25;35;20;5;1,750;2;0;1;1;;", Text.Encoding.UTF8.GetString(Bijlage(mail, Vandaag & ".csv")))
        Assert.Contains("Carla     2 wedstrijden gespeeld", Text.Encoding.UTF8.GetString(Bijlage(mail, "Klein-Band totalen " & Vandaag & ".txt")))
    End Sub
End Class
