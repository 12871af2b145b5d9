Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Spelers"
    Private Sub ToevoegKnop_Click(sender As Object, e As EventArgs) Handles ToevoegKnop.Click
        ' The button does what Enter in the contact box does.
        TextBox3_KeyPress(TextBox3, New KeyPressEventArgs(ChrW(13)))
    End Sub

    Private Sub SpelerVerwijderen_Click(sender As Object, e As EventArgs) Handles GeselecteerdeSpelerVerwijderenToolStripMenuItem.Click, SpelerVerwijderenToolStripMenuItem.Click
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        Lindex = ListBox1.SelectedIndex
        Vraag.Label2.Text = ListBox1.SelectedItem
        Vraag.ShowDialog()
        If Vraag.DialogResult = DialogResult.OK Then
            ' ListBox1, ListBox2 and ListBox3 hold name, points and contact at the same index, so
            ' a row must leave all three together. Removing the only row gives Min(0, -1) = -1,
            ' which clears the selection.
            ListBox1.Items.RemoveAt(Lindex)
            ListBox2.Items.RemoveAt(Lindex)
            ListBox3.Items.RemoveAt(Lindex)
            AantalInLijst.Text = ListBox1.Items.Count
            FileChanged = True
            ' The row below takes the place of the removed one; after the last row the one above it is chosen.
            ListBox1.SelectedIndex = Math.Min(Lindex, ListBox1.Items.Count - 1)
        End If
        Vraag.Dispose()
    End Sub

    Private Sub NaamAanpassen_Click(sender As Object, e As EventArgs) Handles GeselecteerdeSpelersnaamAanpassenToolStripMenuItem.Click, NaamAanpassenToolStripMenuItem.Click
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        Lindex = ListBox1.SelectedIndex
        Contactgegevens.Label3.Text = "Naam aanpassen"
        Contactgegevens.Label1.Text = "Huidige naam"
        Contactgegevens.Label2.Text = "Nieuwe naam"
        Contactgegevens.OldData.Text = ListBox1.SelectedItem
        Contactgegevens.ShowDialog()
        ' A blank or cancelled entry leaves the row untouched, because the old row is removed only
        ' when both checks pass.
        Dim nieuw As String = Contactgegevens.NieuweGegevens.Text.Trim()
        If Contactgegevens.DialogResult = DialogResult.OK And nieuw <> "" Then
            ' The player is added again under the new name: Toevoegen checks it against the other names and sorts it in.
            Dim punten = ListBox2.Items(Lindex), gegevens = ListBox3.Items(Lindex)
            ListBox1.Items.RemoveAt(Lindex)
            ListBox2.Items.RemoveAt(Lindex)
            ListBox3.Items.RemoveAt(Lindex)
            TextBox1.Text = nieuw
            TextBox2.Text = punten
            TextBox3.Text = gegevens
            ' The code takes an empty TextBox1 after Toevoegen to mean the row was taken in. Any
            ' text left there sends the row back under OldData's name, with the same points and
            ' contact.
            Toevoegen()
            If TextBox1.Text <> "" Then
                ' A name that is already in the list: the player keeps the old one.
                TextBox1.Text = Contactgegevens.OldData.Text
                Toevoegen()
                TextBox1.Text = "" : TextBox2.Text = "" : TextBox3.Text = ""
            End If
        End If
        ' Disposing the default instance makes the next rename start with empty fields and the
        ' headings set again.
        Contactgegevens.Dispose()
    End Sub

    Private Sub PuntenAanpassen_Click(sender As Object, e As EventArgs) Handles GeselecteerdeTeSpelenPuntenAanpassenToolStripMenuItem.Click
        If ListBox1.SelectedIndex = -1 Then
            Melding.Label1.Text = "Geen speler geselecteerd"
            Melding.ShowDialog()
            Melding.Dispose()
            Exit Sub
        End If
        Lindex = ListBox1.SelectedIndex
        Aantepassen.Label3.Text = ListBox1.SelectedItem
        Aantepassen.OudePunten.Text = ListBox2.SelectedItem
        Aantepassen.ShowDialog()
        If Aantepassen.DialogResult = DialogResult.OK Then
            ' Only the points column changes in place, so the row keeps its index and the name
            ' order needs no new sort.
            ListBox2.Items(Lindex) = Aantepassen.NieuwPunten.Text
            FileChanged = True
        End If
        Aantepassen.Dispose()
        ListBox1.SelectedIndex = Lindex
    End Sub

    Private Sub ContactgegevensAanpassen_Click(sender As Object, e As EventArgs) Handles GelecteerdeContactgegevensAanpassenToolStripMenuItem.Click
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        ' The right mouse button on the contact column does the same for the row under the mouse.
        Dim rij = ListBox3.GetItemRectangle(ListBox1.SelectedIndex)
        ListBox3_MouseDown(ListBox3, New MouseEventArgs(MouseButtons.Right, 1, rij.X + 1, rij.Y + 1, 0))
    End Sub

    Private Sub ScrollTimer_Tick(sender As Object, e As EventArgs) Handles ScrollTimer.Tick
        ' Counts how long the wheel keeps turning; after a few ticks it moves three rows a notch.
        ScrollTicks += 1
    End Sub

    Private Sub ErrorTimer_Tick(sender As Object, e As EventArgs) Handles ErrorTimer.Tick
        ' The timer is stopped first, so each Start leads to exactly one FileError call.
        ErrorTimer.Stop()
        FileError()
    End Sub
#End Region

#Region "Lijsten"
    Private Sub OpenenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenenToolStripMenuItem.Click
        ' When WijzigingenBewaard returns False nothing is cleared, so unsaved rows survive.
        If Not WijzigingenBewaard() Then Exit Sub
        Dim dialog As New OpenFileDialog With {.Filter = "dat bestand (*.dat)|*.dat", .InitialDirectory = Usermap}
        If dialog.ShowDialog = DialogResult.OK Then
            ListBox1.Items.Clear()
            ListBox2.Items.Clear()
            ListBox3.Items.Clear()
            LijstLaden(dialog.FileName)
            BestandGekozen(dialog.FileName)
            ' The menu item for home team plus chosen list is on only while Max15, as set by
            ' BestandGekozen, is False.
            ThuisploegEnTeKiezenLijstToolStripMenuItem.Enabled = Not Max15
            AantalInLijst.Text = ListBox1.Items.Count
            ' A list just loaded counts as an existing file with no changes.
            NieuwBestand = False
            FileChanged = False
            LaatsteLijstBewaren()
            ThuisploegMenus()
        End If
        dialog.Dispose()
    End Sub

    Private Sub Sluiten_Click(sender As Object, e As EventArgs) Handles SluitenToolStripMenuItem.Click, SluitenToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub LijstnaamAanpassen_Click(sender As Object, e As EventArgs) Handles LijstnaamAanpassenToolStripMenuItem1.Click
        Lijstnaam.OldFile = Openbestand.Text
        Lijstnaam.Label2.Text = Openbestand.Text
        Lijstnaam.ShowDialog()
        If Lijstnaam.DialogResult = DialogResult.OK Then
            Dim nieuw As String = Lijstnaam.TextBox1.Text & ".dat"
            ' The old file is renamed only if it exists. Opslaan then writes the rows under the
            ' new name, so a list that was never saved still ends up on disk.
            If File.Exists(SaveMap & OpenFile) Then File.Move(SaveMap & OpenFile, SaveMap & nieuw)
            BestandGekozen(SaveMap & nieuw)
            ThuisploegEnTeKiezenLijstToolStripMenuItem.Enabled = Not Max15
            NieuwBestand = False
            Opslaan()
            LaatsteLijstBewaren()
            ThuisploegMenus()
        End If
        Lijstnaam.Dispose()
    End Sub

    Private Sub LeegmakenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeegmakenToolStripMenuItem.Click
        Vraag.Label1.Text = "Lijst " & Openbestand.Text & " leegmaken?"
        Vraag.ShowDialog()
        If Vraag.DialogResult = DialogResult.OK Then
            ' Only the rows are emptied. The file keeps its contents until the next save, which
            ' FileChanged asks for.
            ListBox1.Items.Clear()
            ListBox2.Items.Clear()
            ListBox3.Items.Clear()
            AantalInLijst.Text = 0
            FileChanged = True
        End If
        Vraag.Dispose()
    End Sub

    Private Sub VerwijderenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerwijderenToolStripMenuItem.Click
        Lijst_wissen.ShowDialog()
        If Lijst_wissen.DialogResult = DialogResult.OK Then
            If File.Exists(SaveMap & OpenFile) Then File.Delete(SaveMap & OpenFile)
            ' A deleted home-team list can be made again.
            If UCase(OpenFile) = "THUISPLOEG-VRIJSPEL.DAT" Then
                VrijspelToolStripMenuItem.Text = "Thuisploeg-vrijspel"
                VrijspelToolStripMenuItem.Enabled = True
            ElseIf UCase(OpenFile) = "THUISPLOEG-DRIEBAND.DAT" Then
                DriebandToolStripMenuItem.Text = "Thuisploeg-drieband"
                DriebandToolStripMenuItem.Enabled = True
            End If
            ' FileChanged is cleared first, so the deleted list no longer counts as changed when
            ' the new list is started.
            FileChanged = False
            NieuweLijstMakenToolStripMenuItem.PerformClick()
            LaatsteLijstBewaren()
        End If
        Lijst_wissen.Dispose()
    End Sub

    Private Sub ThuisploegVrijspel_Click(sender As Object, e As EventArgs) Handles VrijspelToolStripMenuItem.Click
        ThuisploegMaken("Thuisploeg-vrijspel.dat")
    End Sub

    Private Sub ThuisploegDrieband_Click(sender As Object, e As EventArgs) Handles DriebandToolStripMenuItem.Click
        ThuisploegMaken("Thuisploeg-Drieband.dat")
    End Sub

    ''' <summary>
    ''' Starts the home-team list (at most 15 players) in the standard folder; the list open now stays its start when it
    ''' has 15 players or fewer. It is saved at once, which disables its menu item.
    ''' </summary>
    Sub ThuisploegMaken(bestand As String)
        If Not WijzigingenBewaard() Then Exit Sub
        If ListBox1.Items.Count > 15 Then
            ListBox1.Items.Clear()
            ListBox2.Items.Clear()
            ListBox3.Items.Clear()
        End If
        BestandGekozen(Usermap & bestand)
        ' The menu item for home team plus chosen list is off while a home-team list is the open
        ' list.
        ThuisploegEnTeKiezenLijstToolStripMenuItem.Enabled = False
        AantalInLijst.Text = ListBox1.Items.Count
        NieuwBestand = False
        Opslaan()
        LaatsteLijstBewaren()
        ThuisploegMenus()
    End Sub

    ''' <summary>Settings.dat keeps the name of the list that opens at the next start.</summary>
    Sub LaatsteLijstBewaren()
        Try
            ' The StreamWriter replaces the file's contents with the one file name. A failure to
            ' write is ignored and does not reach the caller.
            Using Writer As StreamWriter = New StreamWriter(IniFile)
                Writer.WriteLine(OpenFile)
            End Using
        Catch
        End Try
    End Sub

    Private Sub NamenChecken_Click(sender As Object, e As EventArgs) Handles NamenCheckenInEenAndereLijstToolStripMenuItem.Click
        Dim andere = AndereLijst()
        If andere Is Nothing Then Exit Sub
        ' Names are compared trimmed and without regard to case, and the other list's spelling is
        ' reported. A name that appears twice in the other list is counted twice.
        Dim dubbel = andere.Where(Function(rij) ListBox1.Items.Cast(Of String)().Any(Function(n) UCase(n.Trim()) = UCase(rij(0).Trim()))).Select(Function(rij) rij(0)).ToList()
        If dubbel.Count = 0 Then
            Melding.Label1.Text = "Geen dubbele namen gevonden"
            Melding.ShowDialog()
            Melding.Dispose()
        Else
            Melding2.Label1.Text = dubbel.Count & " dubbele namen gevonden"
            Melding2.Label2.Text = String.Join(", ", dubbel)
            Melding2.ShowDialog()
            Melding2.Dispose()
        End If
    End Sub

    ''' <summary>The rows (name, TSP, contact) of a list file the user picks; Nothing when none is picked.</summary>
    Function AndereLijst() As List(Of String())
        Dim dialog As New OpenFileDialog With {.Filter = "dat bestand (*.dat)|*.dat", .InitialDirectory = Usermap}
        Dim rijen As List(Of String()) = Nothing
        If dialog.ShowDialog = DialogResult.OK Then
            ' The first line is not read as a player. Each line is split on ";" and kept only with
            ' at least three fields, for example "Jan;30;06" gives name, TSP and contact.
            rijen = File.ReadAllLines(dialog.FileName).Skip(1).Select(Function(r) Split(r, ";")).Where(Function(r) r.Length >= 3).ToList()
        End If
        dialog.Dispose()
        Return rijen
    End Function

    Private Sub UitAndereLijst_Click(sender As Object, e As EventArgs) Handles UitAndereLijstImpoterenToolStripMenuItem.Click
        Dim andere = AndereLijst()
        If andere Is Nothing Then Exit Sub
        ' Import's arrays start at index 1, and at most 100 rows are passed; any more are left
        ' out.
        For i = 1 To Math.Min(andere.Count, 100)
            Import.Names(i) = andere(i - 1)(0)
            Import.TSP(i) = andere(i - 1)(1)
            Import.Gegevens(i) = andere(i - 1)(2)
        Next
        Importeren()
    End Sub

    Private Sub NamenUitScorebord_Click(sender As Object, e As EventArgs) Handles NamenInvoer.Click, UitScorebordInvoerenToolStripMenuItem.Click
        ScorebordLijst.ShowDialog()
        If ScorebordLijst.DialogResult = DialogResult.OK Then
            ' A list of the scoreboard: 30 rows of a name line and a points line.
            Dim regels = If(File.Exists(ScorebordMap & ScorebordLijstNaam & ".dat"), File.ReadAllLines(ScorebordMap & ScorebordLijstNaam & ".dat"), {})
            Dim k As Integer = 0
            For r = 0 To 29
                If 2 * r < regels.Length AndAlso regels(2 * r).Trim() <> "" Then
                    k += 1
                    Import.Names(k) = regels(2 * r)
                    Import.TSP(k) = If(2 * r + 1 < regels.Length, regels(2 * r + 1), "")
                    Import.Gegevens(k) = ""
                End If
            Next
            Importeren()
        End If
        ScorebordLijst.Dispose()
    End Sub

    ''' <summary>Import shows the names it was given; the chosen ones are added as if typed in.</summary>
    Sub Importeren()
        Import.ShowDialog()
        If Import.DialogResult = DialogResult.OK Then
            For i = 1 To Import.NrOfImports
                ImportName = Import.Importnames(i)
                ImportPNT = Import.ImportTSP(i)
                ImportData = Import.ImportGegevens(i)
                ' Each chosen player goes through the text boxes and Toevoegen, so imported rows
                ' get the same checks and sorting as typed ones.
                TextBox1.Text = ImportName
                TextBox2.Text = ImportPNT
                TextBox3.Text = ImportData
                Toevoegen()
            Next
            TextBox1.Text = "" : TextBox2.Text = "" : TextBox3.Text = ""
            AantalInLijst.Text = ListBox1.Items.Count
        End If
        Import.Dispose()
    End Sub
#End Region

#Region "Naar het scorebord"
    Private Sub DezeLijst_Click(sender As Object, e As EventArgs) Handles DezeLijst.Click, TeKiezenLijstToolStripMenuItem.Click
        ThuisploegInvullen = False
        ' Check15 is True only on the path that includes a home team.
        UitvoerenNaarScorebord.Check15 = False
        NaarScorebord(Nothing)
    End Sub

    Private Sub ThuisploegLinks_Click(sender As Object, e As EventArgs) Handles Links.Click, DriebandToolStripMenuItem1.Click
        ' UitploegLinks False puts the home team in rows 1-15 and the visitors in 16-30.
        UitploegLinks = False
        ThuisploegNaarScorebord()
    End Sub

    Private Sub BezoekersLinks_Click(sender As Object, e As EventArgs) Handles Rechts.Click, VrijspelToolStripMenuItem1.Click
        UitploegLinks = True
        ThuisploegNaarScorebord()
    End Sub

    ''' <summary>
    ''' The home team (Keuze: vrijspel or drieband) fills one half of the scoreboard's list, at most 15 chosen visitors of
    ''' this list the other half; UitploegLinks puts the visitors on the left.
    ''' </summary>
    Sub ThuisploegNaarScorebord()
        Keuze.ShowDialog()
        ' The result is read before Dispose, because the default instance is discarded afterwards.
        Dim gekozen = Keuze.DialogResult
        Keuze.Dispose()
        If gekozen <> DialogResult.OK Then Exit Sub
        ' InvoerDrieband chooses which home-team file is read.
        Dim thuis As String = Usermap & If(InvoerDrieband, "Thuisploeg-Drieband.dat", "Thuisploeg-vrijspel.dat")
        If Not File.Exists(thuis) Then
            Melding.Label1.Text = "Er is nog geen lijst " & Path.GetFileNameWithoutExtension(thuis)
            Melding.ShowDialog()
            Melding.Dispose()
            Exit Sub
        End If
        ThuisploegInvullen = True
        UitvoerenNaarScorebord.Check15 = True
        ' The first line is skipped, only rows with at least a name and points are kept, and no
        ' more than the first 15 are taken.
        NaarScorebord(File.ReadAllLines(thuis).Skip(1).Select(Function(r) Split(r, ";")).Where(Function(r) r.Length >= 2).Take(15).ToList())
    End Sub

    ''' <summary>
    ''' Writes the chosen players into a list of the scoreboard (ScorebordLijst): 30 rows of a name line and a points
    ''' line, rows 1-15 on the left and 16-30 on the right. With a home team, each side gets its own half.
    ''' </summary>
    Sub NaarScorebord(thuisploeg As List(Of String()))
        ScorebordLijst.ShowDialog()
        ' The choice is saved before Dispose, because the dialog's result cannot be read
        ' afterwards.
        Dim lijstGekozen = ScorebordLijst.DialogResult = DialogResult.OK
        ScorebordLijst.Dispose()
        If Not lijstGekozen Then Exit Sub
        ' At most 100 players of this list are offered, in list order from index 1.
        For i = 1 To Math.Min(ListBox1.Items.Count, 100)
            UitvoerenNaarScorebord.SNames(i) = ListBox1.Items(i - 1)
            UitvoerenNaarScorebord.STSP(i) = ListBox2.Items(i - 1)
        Next
        UitvoerenNaarScorebord.ShowDialog()
        If UitvoerenNaarScorebord.DialogResult = DialogResult.OK Then
            Dim namen(30) As String, punten(30) As String
            Dim gekozen As Integer = UitvoerenNaarScorebord.SNrOfImports
            ' Slot 0 is unused, and slots 1-30 become the file's rows. Visitors start at slot 1
            ' when there is no home team or when they go left; otherwise they start at 16. For
            ' example, home team left: visitors 16-30 and home 1-15.
            Dim bezoekers As Integer = If(thuisploeg Is Nothing Or UitploegLinks, 0, 15)
            For i = 1 To gekozen
                namen(bezoekers + i) = UitvoerenNaarScorebord.SImportnames(i)
                punten(bezoekers + i) = UitvoerenNaarScorebord.SImportTSP(i)
            Next
            If thuisploeg IsNot Nothing Then
                Dim thuis As Integer = If(UitploegLinks, 15, 0)
                For i = 1 To thuisploeg.Count
                    namen(thuis + i) = thuisploeg(i - 1)(0)
                    punten(thuis + i) = thuisploeg(i - 1)(1)
                Next
            End If
            ' CreateDirectory does nothing when the folder already exists. The file is
            ' overwritten, and an empty slot writes a blank line, so each row is always two lines
            ' and there are 60 in all.
            Directory.CreateDirectory(ScorebordMap)
            Using writer As New StreamWriter(ScorebordMap & ScorebordLijstNaam & ".dat")
                For r = 1 To 30
                    writer.WriteLine(namen(r))
                    writer.WriteLine(punten(r))
                Next
            End Using
        End If
        UitvoerenNaarScorebord.Dispose()
    End Sub
#End Region

#Region "Afdrukken, documenten en hulp"
    Private Sub AfdrukkenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AfdrukkenToolStripMenuItem.Click
        If ListBox1.Items.Count = 0 Then Exit Sub
        ReDim Afdruktext(ListBox1.Items.Count - 1)
        For i = 0 To ListBox1.Items.Count - 1
            ' Two tabs separate the name from the points and one separates the points from the
            ' contact, to line the columns up on paper.
            Afdruktext(i) = ListBox1.Items(i) & vbTab & vbTab & ListBox2.Items(i) & vbTab & ListBox3.Items(i)
        Next
        ' 41 lines fit on a page under the list name.
        NrOfPages = Math.Ceiling(Afdruktext.Length / 41)
        ' NrOfPages is the ceiling of rows/41, for example 90 rows give 3 pages.
        MultiPage = NrOfPages > 1
        ' PrintNr is reset so PrintPage starts at the first 41 rows.
        PrintNr = 0
        ' The printer chosen earlier in PrintDialog1 is used without showing the dialog again.
        PrintDocument1.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
        PrintDocument1.Print()
        PrinterVolgen.Show()
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono draws a printer's 1/100 inch as a point: scaled back to the page, as on Windows.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
        Dim tekst As String = " Spelerslijstnaam  " & Openbestand.Text & vbCrLf & vbCrLf
        ' Page PrintNr gets rows PrintNr*41 up to 41 further, for example PrintNr 2 prints rows
        ' 82-122. Take stops early on the last page.
        tekst &= String.Join(vbCrLf, Afdruktext.Skip(PrintNr * 41).Take(41))
        Using drawFont As New Font(ListBox1.Font.Name, 15.75, FontStyle.Regular, GraphicsUnit.Point)
            e.Graphics.DrawString(tekst, drawFont, Brushes.Black, 0, 50)
        End Using
        PrintNr += 1
        ' More pages are asked for until PrintNr reaches NrOfPages, and then printing ends.
        e.HasMorePages = PrintNr < NrOfPages
    End Sub

    Private Sub OpenSpelersDocumentenmap_Click(sender As Object, e As EventArgs) Handles OpenSpelersDocumenenmapToolStripMenuItem.Click
        Dim map As String = Usermap & "Documenten\"
        ' The folder is made first, so the file manager always has a folder to open. Any failure
        ' to start the file manager is ignored.
        Directory.CreateDirectory(map)
        Try
            OpenMap(map)
        Catch
        End Try
    End Sub

    ''' <summary>Opens a folder in the desktop's file manager: Explorer on Windows, xdg-open elsewhere.</summary>
    Friend Sub OpenMap(map As String)
        ' A backslash as separator marks Windows. Elsewhere the stored path is given to xdg-open
        ' with forward slashes and in quotes, so spaces in it survive.
        If Path.DirectorySeparatorChar = "\"c Then
            Process.Start("explorer.exe", String.Format("/n, /e, {0}", map))
        Else
            Process.Start("xdg-open", """" & map.Replace("\"c, "/"c) & """")
        End If
    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem.Click
        ' Disposing the default instance means the next Help starts as a new form.
        Help.ShowDialog()
        Help.Dispose()
    End Sub
#End Region
End Class
