' Keeps three list boxes in step as one table of rows (name, team, contact), saves that table to
' .dat files, guards unsaved edits when the form closes or a new list starts, and draws random
' poules from it. Each wheel and click handler copies one box's SelectedIndex to the other two, so
' one index names the same row in all three. Opslaan, OpslaanAls and the closing handler write the
' same text format. They share the flags FileChanged, NieuwBestand and FileIsSaved and the paths
' SaveMap, OpenFile and Usermap to choose between saving in place, asking for a name, or letting
' the form close. The poule command shuffles the rows and fills the PoulesMaken window and the
' EndFile array in groups of the size typed in AantalPerPoule.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wheel over ListBox2 moves the shared row through ListBox1 and then mirrors it. The step is 1
    ''' while ScrollTicks is 0 and 3 otherwise. ScrollTicks is not raised here; this handler only
    ''' resets it to 0 and stops ScrollTimer once it passes 4.
    ''' </summary>
    Private Sub Listbox2_Mousewheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox2.MouseWheel
        Dim hme = CType(e, HandledMouseEventArgs)
        ' Marking the event handled stops the list box's own wheel scrolling, so only the index
        ' changes below move the rows.
        hme.Handled = True


        Me.ScrollTimer.Start()
        If ScrollTicks = 0 Then
            ' A negative Delta means wheel down. At or past the last row, the selection is clamped
            ' to the last row.
            If e.Delta < 0 AndAlso Me.ListBox1.SelectedIndex < Me.ListBox1.Items.Count - 1 Then
                Me.ListBox1.SelectedIndex += 1
            Else
                If e.Delta < 0 Then
                    Me.ListBox1.SelectedIndex = Me.ListBox1.Items.Count - 1
                End If
            End If
            ' Wheel up steps back one row. From row 0, or with no selection, it goes to row 0 when
            ' the list has any rows.
            If e.Delta > 0 AndAlso Me.ListBox1.SelectedIndex > 0 Then
                Me.ListBox1.SelectedIndex -= 1
            Else
                If e.Delta > 0 AndAlso Me.ListBox1.Items.Count > 0 Then
                    Me.ListBox1.SelectedIndex = 0
                End If
            End If
        Else
            ' Fast step down by 3. With 10 rows and index 5, 5 < 6 gives 8. From index 7 the test
            ' fails, so the selection jumps to 9, the last row.
            If e.Delta < 0 AndAlso Me.ListBox1.SelectedIndex < Me.ListBox1.Items.Count - 4 Then
                Me.ListBox1.SelectedIndex += 3
            Else
                If e.Delta < 0 Then
                    Me.ListBox1.SelectedIndex = Me.ListBox1.Items.Count - 1
                End If
            End If
            ' Fast step up by 3. Index 4 gives 1. Index 2 or 3 fails the test and goes to 0.
            If e.Delta > 0 AndAlso Me.ListBox1.SelectedIndex > 3 Then
                Me.ListBox1.SelectedIndex -= 3
            Else
                If e.Delta > 0 AndAlso Me.ListBox1.Items.Count > 0 Then
                    Me.ListBox1.SelectedIndex = 0
                End If
            End If
        End If
        If ScrollTicks > 4 Then
            ScrollTicks = 0
            ScrollTimer.Stop()
        End If
        ' Copies the new ListBox1 row to both other boxes so all three columns show the same row.
        Me.ListBox2.SelectedIndex = Me.ListBox1.SelectedIndex
        Me.ListBox3.SelectedIndex = Me.ListBox1.SelectedIndex
    End Sub

    ''' <summary>
    ''' Same wheel logic as the ListBox2 handler, for wheel events over ListBox3. ListBox1 still
    ''' holds the index, and the other two copy it.
    ''' </summary>
    Private Sub ListBox3_Mousewheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox3.MouseWheel
        Dim hme = CType(e, HandledMouseEventArgs)
        hme.Handled = True

        Me.ScrollTimer.Start()
        If ScrollTicks = 0 Then
            If e.Delta < 0 AndAlso Me.ListBox1.SelectedIndex < Me.ListBox1.Items.Count - 1 Then
                Me.ListBox1.SelectedIndex += 1
            Else
                If e.Delta < 0 Then
                    Me.ListBox1.SelectedIndex = Me.ListBox1.Items.Count - 1
                End If
            End If
            If e.Delta > 0 AndAlso Me.ListBox1.SelectedIndex > 0 Then
                Me.ListBox1.SelectedIndex -= 1
            Else
                If e.Delta > 0 AndAlso Me.ListBox1.Items.Count > 0 Then
                    Me.ListBox1.SelectedIndex = 0
                End If
            End If
        Else
            If e.Delta < 0 AndAlso Me.ListBox1.SelectedIndex < Me.ListBox1.Items.Count - 4 Then
                Me.ListBox1.SelectedIndex += 3
            Else
                If e.Delta < 0 Then
                    Me.ListBox1.SelectedIndex = Me.ListBox1.Items.Count - 1
                End If
            End If
            If e.Delta > 0 AndAlso Me.ListBox1.SelectedIndex > 3 Then
                Me.ListBox1.SelectedIndex -= 3
            Else
                If e.Delta > 0 AndAlso Me.ListBox1.Items.Count > 0 Then
                    Me.ListBox1.SelectedIndex = 0
                End If
            End If
        End If
        If ScrollTicks > 4 Then
            ScrollTicks = 0
            ScrollTimer.Stop()
        End If
        Me.ListBox2.SelectedIndex = Me.ListBox1.SelectedIndex
        Me.ListBox3.SelectedIndex = Me.ListBox1.SelectedIndex
    End Sub

    Public Sub HideScrollBar()
        ' Uses the Win32 ShowScrollBar call with bar 1 and show flag 0 on each list box, so the
        ' rows move only through the handlers above.
        ShowScrollBar(ListBox1.Handle, 1, 0)
        ShowScrollBar(ListBox2.Handle, 1, 0)
        ShowScrollBar(ListBox3.Handle, 1, 0)
        ShowScrollBar(ListBox1.Handle, 1, 0)
        ShowScrollBar(ListBox2.Handle, 1, 0)
        ShowScrollBar(ListBox3.Handle, 1, 0)
    End Sub

    Private Sub OpslaanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpslaanToolStripMenuItem.Click
        ' A list that has never been saved has no file name yet, so it goes to the Save As path.
        If NieuwBestand Then
            OpslaanAls()

        Else
            Opslaan()
        End If
    End Sub

    Sub Opslaan()
        Try
            ' Overwrites SaveMap + OpenFile. The first line is the AantalPerPoule text. Each row
            ' follows after a CRLF as "name;team;contact", so the file has no trailing line break.
            ' Example: "4", then "A;B;C", then "D;E;F".
            Using writer As StreamWriter = New StreamWriter(SaveMap + OpenFile)
                writer.Write(AantalPerPoule.Text)
                For i As Integer = 0 To ListBox1.Items.Count - 1
                    writer.Write(vbCrLf & ListBox1.Items.Item(i) & ";" & ListBox2.Items.Item(i) & ";" & ListBox3.Items.Item(i))
                Next
            End Using
            ' The new/changed flags are cleared only after the writer closed without an exception.
            ' A failed write leaves them set, so the close and new-list checks still ask.
            NieuwPdf = False
            NieuwExcel = False
            NieuwBestand = False
            FileChanged = False
        Catch
            PopupMelding.Longtime = True
            PopupMelding.Label1.Text = "Kan bestand niet schrijven"
            PopupMelding.ShowDialog()
            PopupMelding.Dispose()
        End Try
    End Sub

    Private Sub OpslaanAlsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpslaanAlsToolStripMenuItem.Click
        OpslaanAls()
    End Sub

    Sub OpslaanAls()
        ' Starts as False so the caller can test afterwards whether a file was actually written.
        ' The closing handler depends on this.
        FileIsSaved = False
        Dim dialog As New SaveFileDialog
        dialog.Filter = "dat bestand (*.dat)|*.dat"
        dialog.FilterIndex = 1
        If OpslaanInOpenMap Then
            dialog.InitialDirectory = Usermap
        End If
        dialog.FileName = OpenFile
        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim openFileUrl = dialog.FileName
            ' SaveMap, OpenFile and the name label switch to the chosen file before the write is
            ' tried, so they point at it even if the write fails.
            BestandGekozen(openFileUrl)
            Openbestand.Left = AantalPerPoule.Left
            Try
                Using writer As StreamWriter = New StreamWriter(openFileUrl)
                    writer.Write(AantalPerPoule.Text)
                    For i As Integer = 0 To ListBox1.Items.Count - 1
                        writer.Write(vbCrLf & ListBox1.Items.Item(i) & ";" & ListBox2.Items.Item(i) & ";" & ListBox3.Items.Item(i))
                    Next
                End Using
                NieuwPdf = False
                NieuwExcel = False
                NieuwBestand = False
                FileChanged = False
                FileIsSaved = True
                Try
                    ' Records the current file name in IniFile. A failure here is ignored and does
                    ' not undo the save.
                    Using Writer As StreamWriter = New StreamWriter(IniFile)
                        Writer.WriteLine(OpenFile)
                    End Using
                Catch
                End Try
            Catch ex As Exception
                PopupMelding.Longtime = True
                PopupMelding.Label1.Text = "Kan bestand niet schrijven"
                PopupMelding.ShowDialog()
                PopupMelding.Dispose()
            End Try
            If FileIsSaved Then NieuwBestand = False
            ' After a save, refreshes whether the home-team menu entries may still be used. Max15
            ' then ends False whatever BestandGekozen set it to.
            ThuisploegMenus()
            Max15 = False
        End If
    End Sub


    ''' <summary>
    ''' Takes the chosen list file as the open list: its folder becomes SaveMap, the Folder label tells whether that is the
    ''' standard folder, and the name decides the home-team limit (Max15).
    ''' </summary>
    Sub BestandGekozen(openFileUrl As String)
        ' Trailing backslash so SaveMap + OpenFile forms a full path in Opslaan.
        SaveMap = System.IO.Path.GetDirectoryName(openFileUrl) + "\"
        Folder.Visible = True
        ' InStr = 1 means SaveMap starts with Usermap after both use backslashes. Example: Usermap
        ' "C:\Data\" and a file in "C:\Data\Club\" both count as the standard folder.
        If InStr(SaveMap.Replace("/", "\"), Usermap.Replace("/", "\")) = 1 Then
            Folder.Text = "Bestand geopend" + vbCrLf +
            "vanuit de standaard" + vbCrLf + "opslagmap"
            Folder.BackColor = Color.Yellow
        Else
            Folder.Text = "Bestand geopend" + vbCrLf +
            "buiten de standaard" + vbCrLf + "opslagmap"
            Folder.BackColor = Color.Aqua
        End If
        OpenFile = System.IO.Path.GetFileName(openFileUrl)
        Openbestand.Text = System.IO.Path.GetFileNameWithoutExtension(OpenFile)
        ' The hyphenated home-team file names are shown with a space. The Max15 test below then
        ' matches both the hyphen and the space forms.
        If UCase(Openbestand.Text) = "THUISPLOEG-DRIEBAND" Then
            Openbestand.Text = Openbestand.Text.Replace("-", " ")
        End If
        If UCase(Openbestand.Text) = "THUISPLOEG-VRIJSPEL" Then
            Openbestand.Text = Openbestand.Text.Replace("-", " ")
        End If
        If UCase(Openbestand.Text) = "THUISPLOEG DRIEBAND" Or UCase(Openbestand.Text) = "THUISPLOEG VRIJSPEL" Then
            Max15 = True
        Else
            Max15 = False
        End If
    End Sub

    ''' <summary>
    ''' The home-team menu items are disabled once that file exists or is the current list.
    ''' </summary>
    Sub ThuisploegMenus()
        ' A list counts as made when it is the open one or its file exists in Usermap. This code
        ' only disables the items and changes their text; it never enables them again.
        If UCase(Openbestand.Text) = "THUISPLOEG VRIJSPEL" Or File.Exists(Usermap + "Thuisploeg-vrijspel.dat") Then
            VrijspelMenu = False
        Else
            VrijspelMenu = True
        End If
        If UCase(Openbestand.Text) = "THUISPLOEG DRIEBAND" Or File.Exists(Usermap + "Thuisploeg-Drieband.dat") Then
            Driebandmenu = False
        Else
            Driebandmenu = True
        End If
        If VrijspelMenu = False Then
            VrijspelToolStripMenuItem.Text = "Thuisploeg-vrijspel (reeds gemaakt)"
            VrijspelToolStripMenuItem.Enabled = False
        End If
        If Driebandmenu = False Then
            DriebandToolStripMenuItem.Text = "Thuisploeg-Drieband (reeds gemaakt)"
            DriebandToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' On close, asks about saving when the list was changed or FileSaved is set. Cancel keeps the
    ''' form open, and a failed write or a refused continue also cancels the close.
    ''' </summary>
    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        TopMost = False
        Dim FileExist As Boolean
        Dim Files() As String = IO.Directory.GetFiles(ScorebordMap, "*.*", System.IO.SearchOption.AllDirectories)
        FileExist = False
        ' Nothing edited: the form closes without a question.
        If FileChanged = False And FileSaved = False Then
            Exit Sub
        End If
        AfsluitenVraag.Label1.Text = OpenFile.Replace(".dat", "")
        AfsluitenVraag.ShowDialog()
        ' Cancel keeps the form open and sets FileSaved, so the next close attempt asks again even
        ' if nothing else changed.
        If AfsluitenVraag.DialogResult = Windows.Forms.DialogResult.Cancel Then
            FileSaved = True
            AfsluitenVraag.Dispose()
            e.Cancel = True
            Exit Sub
        End If
        ' Only OK continues to the saving steps below. Any other result lets the form close
        ' without saving.
        If AfsluitenVraag.DialogResult = Windows.Forms.DialogResult.OK Then
            FileExist = True
        Else
            Exit Sub
        End If
        AfsluitenVraag.Dispose()

        If SaveMap = Usermap Then
            OpslagMap = Usermap
        Else
            OpslagMap = SaveMap
        End If
        ' Creates the target folder first, so the StreamWriter calls below do not fail on a
        ' missing directory.
        If Not Directory.Exists(OpslagMap) Then
            System.IO.Directory.CreateDirectory(OpslagMap)
        End If

        ' A new, unnamed list is saved under OpenFile in the folder. If that file already exists,
        ' the user chooses between overwriting it and entering another name.
        If NieuwBestand Then
            OpslagFile = OpslagMap + OpenFile
            If File.Exists(OpslagFile) Then
                Vraag.Label1.Text = "Bestand " + OpenFile + " bestaat reeds"
                Vraag.Label2.Text = "Bestand overschrijven?"
                Vraag.OK_Button.Text = "Ja"
                Vraag.Cancel_Button.Text = "Nee"
                Vraag.ShowDialog()

                If Vraag.DialogResult = Windows.Forms.DialogResult.OK Then
                    Try
                        ' IniFile gets the name of the file about to be written. Its own failure
                        ' is ignored.
                        Using Writer As StreamWriter = New StreamWriter(IniFile)
                            Writer.WriteLine("Nieuw.dat")
                        End Using
                    Catch
                    End Try
                    Try
                        Application.DoEvents()
                        Using writer As StreamWriter = New StreamWriter(OpslagFile)
                            writer.Write(AantalPerPoule.Text)
                            For i As Integer = 0 To ListBox1.Items.Count - 1
                                writer.Write(vbCrLf & ListBox1.Items.Item(i) & ";" & ListBox2.Items.Item(i) & ";" & ListBox3.Items.Item(i))
                            Next
                        End Using
                    Catch ex As Exception
                        ' A failed write keeps the form open and starts ErrorTimer instead of
                        ' showing a dialog here.
                        ErrorTimer.Start()
                        e.Cancel = True
                    End Try
                    Vraag.Dispose()
                Else
                    Vraag.Dispose()
                    ' Reuses the Afsluiten dialog to ask for a file name. The name is saved with
                    ' ".dat" added.
                    Afsluiten.Ja.Text = "Okay"
                    Afsluiten.Nee.Text = "Annuleren"
                    Afsluiten.Label1.Text = "Geef nieuwe bestandsnaam"
                    Afsluiten.ShowDialog()
                    If Afsluiten.DialogResult = Windows.Forms.DialogResult.OK Then
                        Try
                            Using Writer As StreamWriter = New StreamWriter(IniFile)
                                Writer.WriteLine(Afsluiten.NieuwFileName + ".dat")
                            End Using
                        Catch
                        End Try
                        OpslagFile = OpslagMap + Afsluiten.NieuwFileName + ".dat"
                        Try
                            Using writer As StreamWriter = New StreamWriter(OpslagFile)
                                writer.Write(AantalPerPoule.Text)
                                For i As Integer = 0 To ListBox1.Items.Count - 1
                                    writer.Write(vbCrLf & ListBox1.Items.Item(i) & ";" & ListBox2.Items.Item(i) & ";" & ListBox3.Items.Item(i))
                                Next
                            End Using
                        Catch
                            ErrorTimer.Start()
                            e.Cancel = True
                        End Try
                        Afsluiten.Dispose()
                    Else
                        ' No name given: NietOpslaan decides. OK closes without saving, and
                        ' anything else cancels the close.
                        NietOpslaan.ShowDialog()
                        If NietOpslaan.DialogResult = Windows.Forms.DialogResult.OK Then
                        Else
                            e.Cancel = True
                        End If
                    End If
                End If
            Else
                ' No clash: the normal Save As dialog opens in Usermap. FileIsSaved tells whether
                ' the user actually saved.
                OpslaanInOpenMap = True
                OpslaanAls()
                Application.DoEvents()
                If FileIsSaved = False Then
                    Vraag.Label1.Text = "Bestand is niet opgeslagen"
                    Vraag.Label2.Text = "Doorgaan?"
                    Vraag.OK_Button.Text = "Ja"
                    Vraag.Cancel_Button.Text = "Nee"
                    Vraag.ShowDialog()
                    If Vraag.DialogResult = Windows.Forms.DialogResult.OK Then
                        Vraag.Dispose()
                    Else
                        Vraag.Dispose()
                        e.Cancel = True
                    End If
                End If
            End If
        Else
            ' A list that already has a file is written in place. A failed Opslaan shows its
            ' message but does not cancel the close.
            If FileExist Then
                Opslaan()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shuffles all rows and splits them into poules of AantalPerPoule players. The text goes to
    ''' PoulesMaken.TextBox1 (with contacts), AfdrukZonderContacten (without contacts) and EndFile.
    ''' </summary>
    Private Sub PoulesMakenVanDezeLijstToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PoulesMakenVanDezeLijstToolStripMenuItem.Click
        Dim Gridbreedte As Decimal
        ' Column width for the player name, scaled by Verhh.
        Gridbreedte = 275 * Verhh
        PoulesMaken.Text = "Poules uit de lijst " + Openbestand.Text
        AfdrukZonderContacten = ""
        Afdruk = ""
        PoulesMaken.TextBox1.Text = ""
        If ListBox1.Items.Count > 0 Then
            ' Joins the rows with "';;" and splits on it again, giving one "name;team;contact"
            ' string per row in s. A value holding that separator would split a row in two.
            For i As Integer = 0 To ListBox1.Items.Count - 2
                Afdruk &= ListBox1.Items.Item(i) & ";" & ListBox2.Items.Item(i) & ";" & ListBox3.Items.Item(i) & "';;"
            Next
            Afdruk &= ListBox1.Items.Item(ListBox1.Items.Count - 1) & ";" & ListBox2.Items.Item(ListBox1.Items.Count - 1) & ";" & ListBox3.Items.Item(ListBox1.Items.Count - 1)
            Dim s() As String, a As String
            s = Split(Afdruk, "';;")
            Dim n As Integer = s.Length - 1
            Dim r As New Random()
            Dim oTemp(n) As Object
            ' Fisher–Yates shuffle: each step swaps s(i) with a random position from i to n. Later
            ' steps never touch s(i) again, so oTemp(i) receives its final value.
            For i As Integer = 0 To n
                Dim j As Integer = r.Next(i, n + 1)
                a = s(i)
                s(i) = s(j)
                s(j) = a
                oTemp(i) = s(i) ' copy everything (s -> oTemp)
            Next

            Dim Teller As Byte = 0
            Dim AantalPerPouleOK As Integer
            ' A count below 1 becomes 0. Teller is at least 1 when compared with it, so no new
            ' poule header starts after the first.
            If Val(AantalPerPoule.Text) < 1 Then
                AantalPerPouleOK = 0
            Else
                AantalPerPouleOK = Val(AantalPerPoule.Text)
            End If
            Dim PoulNr As Byte = 0
            Dim Pouleheader As Boolean = False
            Dim NaamSpeler As String
            Dim NaamTeam As String
            Dim ContactString As String
            Dim n2 As Integer
            n2 = 0
            ' Teller counts players in the current poule. With 3 per poule and 7 rows, rows 0–2
            ' form Poule 1, rows 3–5 Poule 2 and row 6 Poule 3: when Teller reaches 3 it resets,
            ' and the next row opens a new header.
            For i As Integer = 0 To n
                Teller += 1
                If Pouleheader = False Then
                    Pouleheader = True
                    PoulNr += 1
                    n2 += 1
                    ' EndFile is filled from index 1. A header entry (non-breaking space + "Poule
                    ' k") is followed by a name, team, contact triple for each player.
                    ReDim Preserve EndFile(n2)
                    EndFile(n2) = ChrW(160) & "Poule " + PoulNr.ToString
                    If i = 0 Then
                        ' Only the first poule carries the column captions TSP and Contactgegevens
                        ' in the text.
                        TextString = " Poule 1                           "
                        TextString += vbTab
                        PoulesMaken.TextBox1.AppendText(TextString + vbTab + "TSP                   Contactgegevens")
                        AfdrukZonderContacten += TextString + vbTab + "TSP"
                    Else
                        PoulesMaken.TextBox1.AppendText(vbNewLine + vbNewLine + " Poule " + PoulNr.ToString)
                        AfdrukZonderContacten += vbNewLine + vbNewLine + " Poule " + PoulNr.ToString
                    End If
                    ' Each row came from three joined columns, so array(2) exists. A value that
                    ' itself contains ';' would shift the fields.
                    Dim array() As String = Split(oTemp(i), ";")
                    NaamSpeler = array(0)
                    NaamTeam = array(1)
                    ContactString = array(2)
                    n2 += 1
                    ReDim Preserve EndFile(n2)
                    EndFile(n2) = NaamSpeler
                    n2 += 1
                    ReDim Preserve EndFile(n2)
                    EndFile(n2) = NaamTeam
                    n2 += 1
                    ReDim Preserve EndFile(n2)
                    EndFile(n2) = ContactString

                    ' Pads the name with '~' until its measured width in the text box font reaches
                    ' Gridbreedte, then turns each '~' into two spaces. DoEvents keeps the window
                    ' responsive during the loop.
                    While MeasureString(NaamSpeler, PoulesMaken.TextBox1.Font).width < Gridbreedte
                        NaamSpeler += "~"
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    NaamSpeler = NaamSpeler.Replace("~", "  ")
                    NaamSpeler += vbTab
                    ' The team is padded the same way to 70 * Verhh, but each '~' becomes one
                    ' space.
                    While MeasureString(NaamTeam, PoulesMaken.TextBox1.Font).width < 70 * Verhh
                        NaamTeam += "~"
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    NaamTeam = NaamTeam.Replace("~", " ")
                    NaamTeam += " "
                    PoulesMaken.TextBox1.AppendText(vbNewLine + " " + NaamSpeler + NaamTeam + ContactString)
                    AfdrukZonderContacten += vbNewLine + " " + NaamSpeler + NaamTeam
                Else
                    ' The row that completes the poule is still added to it. Clearing Pouleheader
                    ' makes the next row start a new poule.
                    If Teller = AantalPerPouleOK Then
                        Pouleheader = False
                        Teller = 0
                    End If

                    Dim array() As String = Split(oTemp(i), ";")
                    NaamSpeler = array(0)
                    NaamTeam = array(1)
                    ContactString = array(2)
                    n2 += 1
                    ReDim Preserve EndFile(n2)
                    EndFile(n2) = NaamSpeler
                    n2 += 1
                    ReDim Preserve EndFile(n2)
                    EndFile(n2) = NaamTeam
                    n2 += 1
                    ReDim Preserve EndFile(n2)
                    EndFile(n2) = ContactString

                    While MeasureString(NaamSpeler, PoulesMaken.TextBox1.Font).width < Gridbreedte
                        NaamSpeler += "~"
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    NaamSpeler = NaamSpeler.Replace("~", "  ")
                    NaamSpeler += vbTab
                    While MeasureString(NaamTeam, PoulesMaken.TextBox1.Font).width < 70 * Verhh
                        NaamTeam += "~"
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    NaamTeam = NaamTeam.Replace("~", " ")
                    NaamTeam += " "
                    PoulesMaken.TextBox1.AppendText(vbNewLine + " " + NaamSpeler + NaamTeam + ContactString)
                    AfdrukZonderContacten += vbNewLine + " " + NaamSpeler + NaamTeam
                End If
            Next i
        End If
        PoulesMaken.Show()
    End Sub

    ''' <summary>
    ''' Before another list replaces the open one: when it was edited, OpenNieuw asks to save it (Ja saves, Nee drops the
    ''' changes). False when the user cancels, so the open list stays.
    ''' </summary>
    Function WijzigingenBewaard() As Boolean
        If FileChanged Then
            OpenNieuw.Label1.Text = "Bestand " + Openbestand.Text + " werd bewerkt"
            OpenNieuw.ShowDialog()
            ' OK saves and, once saved, clears the list. No clears it without saving. Any other result
            ' leaves the list as it is.
            If OpenNieuw.DialogResult = Windows.Forms.DialogResult.OK Then
                If NieuwBestand Then
                    OpslaanAls()
                Else
                    Opslaan()
                End If
                OpenNieuw.Dispose()
                ' If the save failed or Save As was cancelled, FileChanged is still set, so the
                ' open list is kept.
                If FileChanged Then Return False
            Else
                If OpenNieuw.DialogResult = Windows.Forms.DialogResult.No Then
                    OpenNieuw.Dispose()
                Else
                    OpenNieuw.Dispose()
                    Return False
                End If
            End If
            OpenNieuw.Dispose()
        End If
        Return True
    End Function

    Private Sub NieuweLijstMakenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NieuweLijstMakenToolStripMenuItem.Click
        ' Stops if the user cancels saving the edited list.
        If Not WijzigingenBewaard() Then Exit Sub
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ' A fresh list is named "Nieuw" in Usermap, and NieuwBestand routes the next Opslaan
        ' through OpslaanAls.
        OpenFile = "Nieuw.dat"
        Openbestand.Text = "Nieuw"
        SaveMap = Usermap
        Folder.Text = "Bestand is open in" + vbCrLf + "de standaard map"
        Folder.BackColor = Color.Yellow
        NieuwBestand = True
        NieuwExcel = True
        NieuwPdf = True
        AantalInLijst.Text = ListBox1.Items.Count
        NieuwBestand = True
        Folder.Visible = True
    End Sub

    Private Sub ListBox1_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseClick
        ' IndexFromPoint gives -1 below the last item, which clears the selection in the other two
        ' boxes.
        Lindex = ListBox1.IndexFromPoint(e.X, e.Y)
        ListBox2.SelectedIndex = Lindex
        ListBox3.SelectedIndex = Lindex
    End Sub

    Private Sub ListBox2_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox2.MouseClick
        ' Copies the clicked row's index to the other two boxes so the columns stay aligned.
        ListBox1.SelectedIndex = ListBox2.SelectedIndex
        ListBox3.SelectedIndex = ListBox2.SelectedIndex
    End Sub

    Private Sub ListBox3_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox3.MouseClick
        ListBox1.SelectedIndex = ListBox3.SelectedIndex
        ListBox2.SelectedIndex = ListBox3.SelectedIndex
    End Sub

End Class
