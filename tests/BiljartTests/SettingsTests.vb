Imports System.IO.Compression
Imports Biljart_Scorebord

Public Class SettingsTests
    ''' <summary>
    ''' Settings folder with a trailing slash, so each use appends only a file name; Settings.dat in
    ''' it holds a tag line and a value line per option, separated by CRLF.
    ''' </summary>
    Private Shared ReadOnly Instellingen As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Biljartscorebord/"
    ''' <summary>
    ''' Results folder with one subfolder per discipline; BackupMaken writes a day file under
    ''' Klein-Band so that the backup has a result to carry.
    ''' </summary>
    Private Shared ReadOnly Uitslagen As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/Biljart Scorebord Uitslagen/"
    Private Shared ReadOnly Spelers As String() = {"Anna", "30", "Bert", "20"}

    ''' <summary>Opens Settings from the player list; instellen does its clicks there and closes it.</summary>
    Private Shared Sub Instellen(lijst As Spelers, instellen As Action(Of Settings))
        ' The handler is registered before the click, so it is in place when the Settings window
        ' opens; the cast to Settings gives access to its controls.
        Beantwoord(Sub(scherm) instellen(CType(scherm, Settings)))
        Klik(lijst.SettingsKnop)
    End Sub

    <Fact>
    Sub OkayBewaartDeInstellingenVoorDeVolgendeStart()
        ' Removing the file makes the program start from its defaults, which the first assertion
        ' relies on, with the break-off timer off.
        If File.Exists(Instellingen & "Settings.dat") Then File.Delete(Instellingen & "Settings.dat")
        ScorebordTests.MetSpelers(Spelers,
            Sub(lijst)
                Assert.False(lijst.MeetAfstoottijd)
                Instellen(lijst, Sub(scherm)
                                     Klik(scherm.Afstoottimer)
                                     ' Whether this click turns the match info on or off depends
                                     ' on its default, so the test reads the saved value further
                                     ' down instead of asserting it.
                                     Klik(scherm.InfoL)
                                     Klik(scherm.TimeoutAutostart)
                                     ' OK is what writes the file; the cancel test shows that
                                     ' Cancel leaves the file untouched.
                                     scherm.OK_Button.PerformClick()
                                 End Sub)
                Assert.True(lijst.MeetAfstoottijd)
                Assert.True(lijst.TimerAutoStart)
            End Sub)
        ' Read after MetSpelers returns; each option is matched as tag, CRLF, value, CRLF, so a
        ' value that merely starts with ON would not pass.
        Dim bestand = File.ReadAllText(Instellingen & "Settings.dat")
        Assert.Contains("<Afstoottimer>" & vbCrLf & "ON" & vbCrLf, bestand)
        Assert.Contains("<TimeoutAutoStart>" & vbCrLf & "ON" & vbCrLf, bestand)
        ' An option that was not clicked is still written, as Off with exactly this casing.
        Assert.Contains("<InputMethode>" & vbCrLf & "Off" & vbCrLf, bestand)
        Dim info As Boolean = bestand.Contains("<WedstrijdInfo>" & vbCrLf & "ON")
        ' A second run must load every option from the file just written, including the one whose
        ' value was only read back.
        ScorebordTests.MetSpelers(Spelers,
            Sub(lijst)
                Assert.True(lijst.MeetAfstoottijd)
                Assert.Equal(info, lijst.WedstrijdInfo)
                Assert.True(lijst.TimerAutoStart)
                Assert.False(lijst.MultiInput)
            End Sub)
    End Sub

    <Fact>
    Sub AnnulerenLaatAllesOngewijzigd()
        Directory.CreateDirectory(Instellingen)
        ' The file holds only this one option, so the exact compare at the end shows that nothing
        ' was rewritten.
        File.WriteAllText(Instellingen & "Settings.dat", "<ProgresBar>" & vbCrLf & "ON" & vbCrLf)
        ScorebordTests.MetSpelers(Spelers,
            Sub(lijst)
                Instellen(lijst, Sub(scherm)
                                     Klik(scherm.Voortgang)
                                     ' Voortgang was clicked, but Cancel discards the change, so
                                     ' the property keeps the loaded ON.
                                     scherm.Cancel_Button.PerformClick()
                                 End Sub)
                Assert.True(lijst.ProgresBar)
            End Sub)
        Assert.Equal("<ProgresBar>" & vbCrLf & "ON" & vbCrLf, File.ReadAllText(Instellingen & "Settings.dat"))
    End Sub

    <Fact>
    Sub AfstandsbedieningOpenen()
        Dim geopend As New List(Of String)
        ScorebordTests.MetSpelers(Spelers,
            Sub(lijst)
                Instellen(lijst, Sub(scherm)
                                     ' Nested inside the Settings handler, this one answers the
                                     ' window that the Remote button opens, records its name and
                                     ' closes it with its Sluiten button.
                                     Beantwoord(Sub(remote)
                                                    geopend.Add(remote.Name)
                                                    Knop("Sluiten")(remote)
                                                End Sub)
                                     Klik(scherm.Remote)
                                     scherm.Cancel_Button.PerformClick()
                                 End Sub)
            End Sub)
        ' Exactly one window was opened, and it has this name.
        Assert.Equal({"RemoteSetting"}, geopend)
    End Sub

    <Fact>
    Sub SpelersbeheerStartHetLijstenbeheerMetHetLijstnummer()
        ScorebordTests.MetSpelers(Spelers,
            Sub(lijst)
                Instellen(lijst, Sub(scherm)
                                     Klik(scherm.Spelersbeheer)
                                     scherm.Cancel_Button.PerformClick()
                                 End Sub)
            End Sub)
        ' The list management program (003) runs as a process of its own, with the number of list Klein-Band.
        Dim tot = Date.Now.AddSeconds(10)
        ' Stays Nothing until a matching process is found, which also ends the loop.
        Dim beheer As String() = Nothing
        While beheer Is Nothing And Date.Now < tot
            ' On Linux each numeric folder in /proc is a process id, and its cmdline file lists
            ' the arguments separated by NUL characters.
            For Each map In Directory.GetDirectories("/proc").Where(Function(m) IsNumeric(Path.GetFileName(m)))
                ' A process can end between the listing and the read; the IOException this raises
                ' is ignored, and the scan goes on.
                Try
                    Dim regel = File.ReadAllText(map & "/cmdline").Split(ChrW(0))
                    If regel.Any(Function(a) a.EndsWith("Spelerslijsten_Beheer.exe")) Then
                        beheer = regel
                        ' The process is killed so that it does not outlive the test.
                        Process.GetProcessById(CInt(Path.GetFileName(map))).Kill()
                    End If
                Catch ex As IOException
                End Try
            Next
            ' The scan repeats every 200 ms until the process shows up or ten seconds have passed.
            Threading.Thread.Sleep(200)
        End While
        Assert.NotNull(beheer)
        ' The list number is an argument of its own; StartTests shows that the Klein-Band list has
        ' number 2.
        Assert.Contains("2", beheer)
    End Sub

    ''' <summary>A backup zip made with Settings, Maken, from the given results.</summary>
    Friend Shared Function BackupMaken(uitslag As String) As String
        Directory.CreateDirectory(Uitslagen & "Klein-Band")
        ' The content "uitslag" is what the restore test expects back after this file is deleted.
        File.WriteAllText(Uitslagen & "Klein-Band/" & uitslag, "uitslag")
        Dim zip = NieuweMap() & "/Backup.zip"
        ScorebordTests.MetSpelers(Spelers,
            Sub(lijst)
                Instellen(lijst, Sub(scherm)
                                     ' Two dialogs are answered in order: the file dialog gets the
                                     ' zip path, and the message after the backup is closed.
                                     Beantwoord(Bestand(zip), Sub(klaar) klaar.Close())
                                     Klik(scherm.Maken)
                                     scherm.Cancel_Button.PerformClick()
                                 End Sub)
            End Sub)
        Return zip
    End Function

    <Fact>
    Sub BackupMakenEnTerugZetten()
        Dim zip = BackupMaken("01-10-2026.txt")
        Using archief = ZipFile.OpenRead(zip)
            ' Entry names are normalised to forward slashes, so the checks hold whichever
            ' separator the archive uses.
            Dim namen = archief.Entries.Select(Function(n) n.FullName.Replace("\", "/")).ToList()
            Assert.Contains("Settings/Clubnaam.dat", namen)
            Assert.Contains("Settings/BackupDate", namen)
            Assert.Contains("WedstrijdData/Klein-Band/01-10-2026.txt", namen)
        End Using
        ' With the day file deleted, only the restore can bring it back.
        File.Delete(Uitslagen & "Klein-Band/01-10-2026.txt")
        Dim teruggezet As String = Nothing
        ScorebordTests.MetSpelers(Spelers,
            Sub(lijst)
                ' The restore restarts the program at its end: not in this test.
                lijst.HerstartTimer.Interval = Integer.MaxValue
                Instellen(lijst, Sub(scherm)
                                     ' Four dialogs are answered in order: the zip is chosen, two
                                     ' questions get their default button, and the closing message
                                     ' is the point at which the restored file is read.
                                     Beantwoord(Bestand(zip), AddressOf KlikStandaard, AddressOf KlikStandaard,
                                                Sub(klaar)
                                                    teruggezet = File.ReadAllText(Uitslagen & "Klein-Band/01-10-2026.txt")
                                                    klaar.Close()
                                                End Sub)
                                     Klik(scherm.Terug)
                                 End Sub)
                ' Stopping the timer keeps the restart from firing once the test is over.
                lijst.HerstartTimer.Stop()
            End Sub)
        Assert.Equal("uitslag", teruggezet)
    End Sub
End Class
