Imports System.IO.Compression
Imports BiljartScorebordSync

Public Class SyncTests
    ''' <summary>
    ''' Results folder with one subfolder per discipline and one day file per date; LastFolder.dat
    ''' is written at its root.
    ''' </summary>
    Private Shared ReadOnly Uitslagen As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/Biljart Scorebord Uitslagen/"

    ''' <summary>One result block as 001 writes it in a day file.</summary>
    Private Shared Function Blok(nummer As Integer, a As String, b As String) As String
        ' Built with non-breaking spaces and fixed padding, because the asserts compare whole
        ' files against the text this function returns.
        Return vbTab & ("Wedstrijd" & ChrW(160) & nummer).PadRight(14) & vbCrLf &
            vbTab & a & ChrW(160) & "- " & b & ChrW(160) & "  2 - 0" & vbCrLf &
            vbTab & "TSP    " & vbTab & "Pnt    " & vbTab & "Brt    " & vbTab & "HR     " & vbTab & "Gem    " & vbCrLf &
            vbTab & "50      " & vbTab & "50      " & vbTab & "20      " & vbTab & "9       " & vbTab & "2,500   " & vbCrLf &
            vbTab & "40      " & vbTab & "31      " & vbTab & "20      " & vbTab & "7       " & vbTab & "1,550   "
    End Function

    ''' <summary>A backup zip in 001's layout: Settings\ (club name, backup date) and WedstrijdData\ (the results).</summary>
    Private Shared Function Backup(clubnaam As String, bestanden As Dictionary(Of String, String)) As String
        Dim bron = NieuweMap()
        Directory.CreateDirectory(bron & "/Settings")
        ' Passing Nothing leaves out Clubnaam.dat, which the refusal test uses to make the backup
        ' invalid.
        If clubnaam IsNot Nothing Then File.WriteAllText(bron & "/Settings/Clubnaam.dat", clubnaam)
        File.WriteAllText(bron & "/Settings/BackupDate", "04-12-2026")
        For Each regel In bestanden
            Directory.CreateDirectory(Path.GetDirectoryName(bron & "/WedstrijdData/" & regel.Key))
            File.WriteAllText(bron & "/WedstrijdData/" & regel.Key, regel.Value)
        Next
        Dim zip = NieuweMap() & "/BiljartScorebord-Backup-04-12-2026.zip"
        ' CreateFromDirectory leaves out the source folder itself, so Settings and WedstrijdData
        ' sit at the root of the archive.
        ZipFile.CreateFromDirectory(bron, zip)
        Return zip
    End Function

    Private Shared Sub Selecteer(sync As ScorebordSync, zip As String)
        Beantwoord(Bestand(zip))
        ' The file dialog that the button opens is answered with the zip path.
        sync.OkayKnop.PerformClick()
    End Sub

    <Fact>
    Sub ImportVoegtAlleenOntbrekendeUitslagenToe()
        Directory.CreateDirectory(Uitslagen & "Klein-Kader")
        ' A local day file that the backup also holds, but with other content.
        File.WriteAllText(Uitslagen & "Klein-Kader/01-11-2026.txt", Blok(1, "Hier", "Thuis"))
        Dim zip = Backup("Club Noord", New Dictionary(Of String, String) From {
            {"Klein-Kader/01-11-2026.txt", Blok(1, "Anders", "Ginder")},
            {"Klein-Kader/02-11-2026.txt", Blok(1, "Jan", "Piet")}})
        ' A first import: no unpacked backup of an earlier one is left.
        If Directory.Exists(Path.GetTempPath() & "BiljartScorebord-Backup") Then Directory.Delete(Path.GetTempPath() & "BiljartScorebord-Backup", True)
        Start(Of ScorebordSync)(
            Sub(sync)
                Selecteer(sync, zip)
                ' The label shows the club name and the weekday of the backup date.
                Assert.Equal("Backupbestand is backup van Scorebord:  Club Noord van vrijdag 04-12-2026", sync.Label1.Text)
                sync.OkayKnop.PerformClick()
                Assert.Equal("Importeren", sync.OkayKnop.Text)
                ' The third click imports; of the two day files, only the new one is counted.
                sync.OkayKnop.PerformClick()
                Assert.Equal("1 wedstrijden werden ingevoerd", sync.Label1.Text)
            End Sub)
        ' The existing day file was not overwritten with the backup's version.
        Assert.Equal(Blok(1, "Hier", "Thuis"), File.ReadAllText(Uitslagen & "Klein-Kader/01-11-2026.txt"))
        Assert.Equal(Blok(1, "Jan", "Piet"), File.ReadAllText(Uitslagen & "Klein-Kader/02-11-2026.txt"))
        ' The path of the last chosen backup is stored.
        Assert.Equal(zip, File.ReadAllText(Uitslagen & "LastFolder.dat"))
    End Sub

    <Fact>
    Sub BackupVanHetScorebordWordtIngevoerd()
        ' This backup is made by the scoreboard itself, so both programs must agree on its layout.
        Dim zip = SettingsTests.BackupMaken("02-10-2026.txt")
        File.Delete(Uitslagen & "Klein-Band/02-10-2026.txt")
        Start(Of ScorebordSync)(
            Sub(sync)
                Selecteer(sync, zip)
                Assert.StartsWith("Backupbestand is backup van Scorebord:  Testclub van ", sync.Label1.Text)
                sync.OkayKnop.PerformClick()
                sync.OkayKnop.PerformClick()
                ' Only the ending is checked, since the count depends on what else is in the
                ' results folder.
                Assert.EndsWith("wedstrijden werden ingevoerd", sync.Label1.Text)
            End Sub)
        Assert.Equal("uitslag", File.ReadAllText(Uitslagen & "Klein-Band/02-10-2026.txt"))
    End Sub

    <Fact>
    Sub BackupZonderClubnaamWordtGeweigerd()
        ' A first run: the results folder is not there yet.
        If Directory.Exists(Uitslagen) Then Directory.Delete(Uitslagen, True)
        ' Without Clubnaam.dat, the backup must be refused.
        Dim zip = Backup(Nothing, New Dictionary(Of String, String) From {{"Klein-Vrijspel/03-11-2026.txt", Blok(1, "Jan", "Piet")}})
        Start(Of ScorebordSync)(
            Sub(sync)
                Selecteer(sync, zip)
                Assert.Equal("Dit is geen geldig Biljart Scorebord backup bestand", sync.Label1.Text)
                sync.OkayKnop.PerformClick()
                ' The button stays on Selecteren, so no import step is offered.
                Assert.Equal("Selecteren", sync.OkayKnop.Text)
            End Sub)
        ' Nothing was imported, not even the backup's only file.
        Assert.False(File.Exists(Uitslagen & "Klein-Vrijspel/03-11-2026.txt"))
    End Sub

    <Fact>
    Sub DubbeleWedstrijdenWordenGevondenEnAfgedrukt()
        Directory.CreateDirectory(Uitslagen & "Matchtafel-Band")
        ' Two days with two matches each; the first pair plays on both days in reversed order,
        ' while the second pair differs.
        File.WriteAllText(Uitslagen & "Matchtafel-Band/05-11-2026.txt", Blok(1, "Els", "Mieke") & vbCrLf & vbCrLf & Blok(2, "Rik", "Tom"))
        File.WriteAllText(Uitslagen & "Matchtafel-Band/06-11-2026.txt", Blok(1, "Mieke", "Els") & vbCrLf & vbCrLf & Blok(2, "Rik", "Wim"))
        ' The PDFs present beforehand, so that the new one can be told apart.
        Dim pdfs = PdfBestanden()
        Start(Of ScorebordSync)(
            Sub(sync)
                ' The dialog after the search is closed with its default button.
                Beantwoord(AddressOf KlikStandaard)
                sync.Dubbels.PerformClick()
                ' The count is a number without a leading zero, so at least one.
                Assert.Matches("^[1-9][0-9]* dubbele wedstrijden gevonden$", sync.Label1.Text)
                sync.AfdrukKnop.PerformClick()
                Dim tot = Date.Now.AddSeconds(60)
                ' Printing runs in the background; DoEvents lets the button's text change while
                ' the test waits, for up to 60 seconds.
                While sync.AfdrukKnop.Text <> "Bestand afgedrukt" And Date.Now < tot
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                End While
                Assert.Equal("Bestand afgedrukt", sync.AfdrukKnop.Text)
            End Sub)
        ' Exactly one new PDF was written.
        Dim pdf = Assert.Single(PdfBestanden().Except(pdfs))
        ' The second day's reversed pair is listed with its discipline and table.
        Assert.Contains("06-11-2026 Band matchtafel Mieke - Els", PdfTekst(pdf))
    End Sub
End Class
