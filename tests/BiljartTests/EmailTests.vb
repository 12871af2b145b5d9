Imports Biljart_Scorebord

Public Class EmailTests
    Private Shared ReadOnly Instellingen As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Biljartscorebord/"
    Private Shared ReadOnly UitslagenMap As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/Biljart Scorebord Uitslagen/"
    Private Shared ReadOnly Vandaag As String = Date.Today.ToString("dd-MM-yyyy")

    ''' <summary>What the local SMTP server that .ci/run starts has received so far.</summary>
    Private Shared Function Ontvangen() As String
        Return File.ReadAllText(Environment.GetEnvironmentVariable("HOME") & "/smtp.log")
    End Function

    ''' <summary>Email_Settings.dat in the layout Emailsettings writes: the local server, SSL off, one more recipient.</summary>
    Private Shared Sub ServerInstellen()
        Directory.CreateDirectory(Instellingen)
        File.WriteAllText(Instellingen & "Email_Settings.dat", String.Join(vbCrLf, {"V3", "127.0.0.1", "scorebord@example.org", "25", "NoSSL", "leden@example.org", "", "", "", "", "", ""}))
    End Sub

    ''' <summary>Today's results of list Klein-Band: one match.</summary>
    Private Shared Sub DagMetUitslag()
        Directory.CreateDirectory(UitslagenMap & "Klein-Band")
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
        DagMetUitslag()
        Dim eerder = Ontvangen().Length
        Dim melding As String = Nothing
        ScorebordTests.MetSpelers({"Carla", "30", "Dirk", "20"},
            Sub(lijst)
                Beantwoord(Sub(uitslagen)
                               Beantwoord(Sub(verstuur)
                                              Klik(CType(verstuur, VerstuurEmail).Versturen)
                                              melding = CType(verstuur, VerstuurEmail).Versturen.Text
                                              verstuur.Close()
                                          End Sub)
                               Klik(CType(uitslagen, Biljart_Scorebord.Uitslagen).UitslagVersturen)
                               ' The attached CSV is free again: reloading the day rewrites it.
                               CType(uitslagen, Biljart_Scorebord.Uitslagen).DochangeComBoBox()
                               Knop("Sluiten")(uitslagen)
                           End Sub)
                Klik(lijst.UitslagenKnop)
            End Sub)
        Assert.Equal("Email is verzonden", melding)
        Dim mail = Ontvangen().Substring(eerder)
        Assert.Contains("Subject: Uitslag wedstrijden Testclub van " & Vandaag, mail)
        Assert.Contains("leden@example.org", mail)
        ' The day's CSV and the result text are attached.
        Assert.Contains("filename=" & Vandaag & ".csv", mail)
        Assert.Contains("filename=""Klein-Band " & Vandaag & ".txt""", mail)
    End Sub
End Class
