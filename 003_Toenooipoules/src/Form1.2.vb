' Keeps a player list of name, TSP and contact in three parallel list boxes whose rows must stay
' aligned by index, and lays out and initialises the main form. Form1_Load scales and places the
' controls, reads the last opened list name from Settings.dat and loads that file through
' LijstLaden. It also sets the 15-row cap and the menu states from which file is open. Toevoegen
' inserts the text box entries as a new row in sorted name order, or selects the row that already
' holds the name. The selection, wheel and right-click handlers keep the selection and scroll
' position of all three lists identical, and FileChanged is set whenever rows are added or edited.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the name in TextBox1, with TextBox2 and TextBox3 as its other two columns, keeping
    ''' ListBox1 sorted and the three lists row-aligned. A name already present is not added again;
    ''' its row is selected instead.
    ''' </summary>
    Public Sub Toevoegen()
        Dim Aanwezig As Boolean
        ' Max15 is only set by Form1_Load for the two Thuisploeg lists, so only those lists stop
        ' at 15 rows; other lists have no cap here.
        If ListBox1.Items.Count = 15 And Max15 = True Then
            PopupMelding.Timer1.Interval = 3000
            PopupMelding.Width = 750
            PopupMelding.Label1.Text = "Thuisploeglijst kan niet meer dan 15 namen bevatten"
            PopupMelding.ShowDialog()
            PopupMelding.Dispose()
            Exit Sub
        End If
        Aanwezig = False


        ' The duplicate check ignores case, so "jan" is refused when "Jan" is listed. The trailing
        ' spaces are trimmed before comparing so that "Jan " also counts as a match.
        If ListBox1.Items.Count > 0 Then
            For i = 0 To ListBox1.Items.Count - 1
                TextBox1.Text = TextBox1.Text.TrimEnd(" "c)
                If UCase(TextBox1.Text) = UCase(ListBox1.Items.Item(i).ToString) Then
                    PopupMelding.ShowDialog()
                    PopupMelding.Dispose()
                    Aanwezig = True
                    ' The matching row is selected in all three lists so that the other columns of
                    ' the existing entry can be seen.
                    ListBox1.SelectedIndex = i
                    ListBox2.SelectedIndex = i
                    ListBox3.SelectedIndex = i
                End If
            Next
        End If


        If Aanwezig = False Then
            FileChanged = True
            ' VB arrays declared with upper bound Teller hold Teller + 1 elements, which leaves
            ' exactly one free slot at index Teller for the new row after the existing rows are
            ' copied.
            Dim Teller As Integer = ListBox1.Items.Count
            Dim Nummer(Teller) As Integer
            Dim ListSort(Teller) As String
            Dim SortListBox1(ListBox1.Items.Count) As String
            Dim SortListBox2(ListBox1.Items.Count) As String
            Dim SortListBox3(ListBox1.Items.Count) As String
            'Alle items overnemen
            For i = 0 To Teller - 1
                Nummer(i) = i
                SortListBox1(i) = ListBox1.Items.Item(i)
                SortListBox2(i) = ListBox2.Items.Item(i)
                SortListBox3(i) = ListBox3.Items.Item(i)
                ListSort(i) = SortListBox1(i)
            Next
            ' A single space in either extra column is stored as an empty string.
            If TextBox2.Text = " " Then TextBox2.Text = ""
            If TextBox3.Text = " " Then TextBox3.Text = ""
            Nummer(Teller) = Teller
            SortListBox1(Teller) = TextBox1.Text
            SortListBox2(Teller) = TextBox2.Text
            SortListBox3(Teller) = TextBox3.Text
            ' ListSort keeps the names in their old row order with the new name last, and
            ' SortListBox2 and SortListBox3 stay in that same order. Only SortListBox1 is sorted,
            ' so ListSort is the map back from each name to its other two columns.
            ListSort(Teller) = SortListBox1(Teller)
            Array.Sort(SortListBox1)
            ListBox1.Items.Clear()
            ListBox2.Items.Clear()
            ListBox3.Items.Clear()
            ' For each sorted name, the old row holding that exact name is found and its three
            ' columns are appended. Duplicates were refused above, so each name matches one row.
            ' Example: rows Bert and Dirk plus new Anna give ListSort [Bert, Dirk, Anna] and
            ' sorted [Anna, Bert, Dirk], so Anna's columns are taken from index 2 first.
            For Lijstgr = 0 To Teller
                For Listnieuw = 0 To Teller
                    If ListSort(Listnieuw) = SortListBox1(Lijstgr) Then
                        ListBox1.Items.Add(ListSort(Listnieuw))
                        ListBox2.Items.Add(SortListBox2(Listnieuw))
                        ListBox3.Items.Add(SortListBox3(Listnieuw))
                    End If
                Next
            Next
        End If

        ' This runs before the text boxes are cleared, because it needs TextBox1 to find and
        ' select the new or existing row after re-sorting.
        For Lijstgr = 0 To ListBox1.Items.Count - 1
            If UCase(TextBox1.Text) = UCase(ListBox1.Items.Item(Lijstgr).ToString) Then
                ListBox1.SelectedIndex = Lijstgr
                ListBox2.SelectedIndex = Lijstgr
                ListBox3.SelectedIndex = Lijstgr
            End If
        Next

        ' A new entry empties the inputs for the next name. A refused duplicate keeps the typed
        ' values so they can be corrected.
        If Aanwezig = False Then
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
        Else
            TextBox2.Text = TextBox2.Text.TrimEnd(" "c)
            TextBox3.Text = TextBox3.Text.TrimEnd(" "c)
        End If

        AantalInLijst.Text = ListBox1.Items.Count
        ' Lets the lists and counter repaint before control returns.
        Application.DoEvents()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' EM_SETTABSTOPS sets one tab stop for the edit control, given in dialog template units.
        SendMessage(Me.TextBox1.Handle,
            EM_SETTABSTOPS, 1,
           New Integer() {12}) 'Tabstops

        ' Every size and position below is multiplied by Verhh. Most controls are placed relative
        ' to AantalPP or to a control placed before them, so the statements have to stay in this
        ' order.
        PoulesMaken.TextBox1.Font = New Font(PoulesMaken.TextBox1.Font.Name, PoulesMaken.TextBox1.Font.Size * Verhh, FontStyle.Regular)
        PoulesMaken.TextBox1.Width = 830 * Verhh - ScrollbarWidth + 4
        ' The form height is set first because the list boxes further down take their height from
        ' Me.Height.
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height
        Me.Top = 5 * Verhh

        MenuStrip1.Font = New Font(MenuStrip1.Font.Name, MenuStrip1.Font.Size * Verhh, FontStyle.Regular)
        MenuStrip1.BackColor = Me.BackColor
        ContextMenuStrip1.Font = MenuStrip1.Font

        With AantalPP
            .Left = 25 * Verhh
            .Top = MenuStrip1.Bottom + (10 * Verhh)
            .Width = 250 * Verhh
            .Height = 25 * Verhh
            .Font = New Font(AantalPP.Font.Name, AantalPP.Font.Size * Verhh, FontStyle.Regular)
        End With

        With AantalPerPoule
            .Top = AantalPP.Top
            .Left = AantalPP.Right + (10 * Verhh)
            .Height = AantalPP.Height
            .Width = 50 * Verhh
            .Font = AantalPP.Font
        End With

        With TextBox1
            .Top = AantalPP.Bottom + (55 * Verhh)
            .Left = AantalPP.Left + (5 * Verhh)
            .Height = AantalPP.Height
            .Width = 363 * Verhh
            .Text = ""
            .Font = AantalPP.Font
        End With

        With TextBox2
            .Top = TextBox1.Top
            ' ScrollbarWidth is used as the gap between the input boxes so that each box starts at
            ' the left edge of its list box below, whose width includes that scrollbar width.
            .Left = TextBox1.Right + ScrollbarWidth
            .Height = TextBox1.Height
            .Width = 70 * Verhh
            .Font = AantalPP.Font
        End With

        With TextBox3
            .Top = TextBox1.Top
            .Left = TextBox2.Right + ScrollbarWidth
            .Height = TextBox1.Height
            .Width = 510 * Verhh
            .Font = AantalPP.Font
        End With

        With Naam
            .Top = AantalPerPoule.Bottom + (5 * Verhh)
            .Width = TextBox1.Width
            .Left = TextBox1.Left
            .Height = AantalPP.Height
            .Font = AantalPP.Font
        End With

        With TSP
            .Top = Naam.Top
            .Width = TextBox2.Width + 10
            .Left = TextBox2.Left - 5
            .Height = AantalPP.Height
            .Font = AantalPP.Font
        End With

        With Contact
            .Top = Naam.Top
            .Width = TextBox3.Width
            .Left = TextBox3.Left
            .Height = AantalPP.Height
            .Font = AantalPP.Font
        End With

        With AantalInlijstLabel
            .Top = AantalPerPoule.Top
            .Left = TSP.Left
            .Height = AantalPP.Height
            .Width = AantalPP.Width
            .Font = AantalPP.Font
        End With

        With AantalInLijst
            .Top = AantalPerPoule.Top
            .Left = AantalInlijstLabel.Right
            .Font = AantalPP.Font
        End With
        With Openbestand
            .Top = 0
            .Width = Contact.Right - AantalPerPoule.Left
            .Left = AantalPerPoule.Left
            .Height = AantalPP.Height
            .Font = AantalPP.Font
        End With
        'ListBoxes
        With ListBox1
            .Top = TextBox1.Bottom + (10 * Verhh)
            .Left = Naam.Left
            .Width = Naam.Width + ScrollbarWidth
            ' The list box runs from under the input row down to the form's bottom edge. The other
            ' two lists copy this height.
            .Height = Me.Height - ListBox1.Top
            .Font = TextBox1.Font
        End With

        With ListBox2
            .Top = ListBox1.Top
            .Left = TextBox2.Left
            .Width = TextBox2.Width + ScrollbarWidth
            .Height = ListBox1.Height
            .Font = ListBox1.Font
        End With

        With ListBox3
            .Top = ListBox1.Top
            .Left = Contact.Left
            .Width = Contact.Width + ScrollbarWidth
            .Height = ListBox1.Height
            .Font = ListBox1.Font
        End With

        'Tijdelijke schermen gebruikt tot einde programmeerwerk
        With Scherm1
            .Top = ListBox1.Top
            ' Each Scherm panel is exactly ScrollbarWidth wide and is placed over the rightmost
            ' strip of its list box, in front of it.
            .Left = ListBox1.Right - ScrollbarWidth
            .Width = ScrollbarWidth
            .Height = ListBox1.Height
            .BringToFront()
        End With

        With Scherm2
            .Top = ListBox1.Top
            .Left = ListBox2.Right - ScrollbarWidth
            .Width = ScrollbarWidth
            .Height = ListBox1.Height
            .BringToFront()
        End With

        With Scherm3
            .Top = ListBox1.Top
            .Left = ListBox3.Right - ScrollbarWidth
            .Width = ScrollbarWidth
            .Height = ListBox1.Height
            .BringToFront()
        End With

        With ToevoegKnop
            .Top = TextBox1.Top - 2
            .Left = ListBox3.Right
            .Width = 250 * Verhh
            .Height = TextBox1.Height + 4
            .Font = New Font(ToevoegKnop.Font.Name, (ToevoegKnop.Font.Size) * Verhh)
        End With

        With Folder
            .Left = ToevoegKnop.Left
            .Width = ToevoegKnop.Width
            .Top = 6 * Verhh
            .Height = Openbestand.Height * 3.5
            .Font = ToevoegKnop.Font
            .Text = "Bestand geopend" & vbNewLine & "vanuit de standaard" & vbNewLine & "opslagmap"
        End With

        ' The form width is only known once ToevoegKnop has been placed, so the form is sized and
        ' centred at this point using the same margin on both sides.
        Me.Width = ToevoegKnop.Right + AantalPP.Left + 4
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2
        With Namenlabel
            .Top = ToevoegKnop.Bottom + (25 * Verhh)
            .Left = ToevoegKnop.Left + 9
            .Width = ToevoegKnop.Width - 18
            .Height = 100 * Verhh
            .Font = ToevoegKnop.Font
        End With
        With Rechts
            .Top = Namenlabel.Bottom + 5
            .Left = Namenlabel.Left - 1
            .Width = Namenlabel.Width + 2
            .Height = Namenlabel.Height
            .Font = ToevoegKnop.Font
            .Text = "Bezoekers links" & vbNewLine & "Thuisploeg rechts"
        End With
        With Links
            .Top = Rechts.Bottom + 4
            .Left = Rechts.Left
            .Width = Rechts.Width
            .Height = Namenlabel.Height
            .Font = ToevoegKnop.Font
            .Text = "Thuisploeg links" & vbNewLine & "Bezoekers  rechts"
        End With
        With DezeLijst
            .Top = Links.Bottom + 4
            .Left = Rechts.Left
            .Width = Rechts.Width
            .Height = Namenlabel.Height
            .Font = ToevoegKnop.Font
        End With
        With Kader
            .Width = ToevoegKnop.Width
            .Left = ToevoegKnop.Left
            .Top = Namenlabel.Top - 8
            ' Kader spans from just above Namenlabel to just below DezeLijst and is sent to the
            ' back, so it frames those four controls without covering them.
            .Height = DezeLijst.Bottom + 16 - Namenlabel.Top
            .SendToBack()
        End With
        With NamenInvoer
            .Top = Kader.Bottom + (20 * Verhh)
            .Left = ToevoegKnop.Left
            .Width = ToevoegKnop.Width
            .Height = Namenlabel.Height + 16
            .Font = ToevoegKnop.Font
            .Text = "Spelers uit het" & vbNewLine & "scorebord invoeren"
        End With

        UnblockFiles()

        Application.DoEvents()
        ' The first line of Settings.dat is the file name of the list opened last. A read failure
        ' is ignored and Openfile keeps its current value.
        IniFile = LocalMap & "Settings.dat"
        If File.Exists(IniFile) Then
            Try
                Using sr As StreamReader = New StreamReader(IniFile)
                    Openfile = sr.ReadLine()
                End Using
            Catch
            End Try
        End If


        ' When neither the default list nor the remembered list exists, the default name is stored
        ' in Settings.dat. Loading then continues below, but LijstLaden finds no file, so the form
        ' starts with an empty Spelerslijst.
        If File.Exists(Usermap & "Spelerslijst.dat") = False And File.Exists(Usermap & Openfile) = False Then
            Openfile = "Spelerslijst.dat"
            Openbestand.Text = "Spelerslijst"
            Try
                Using sr As StreamWriter = New StreamWriter(IniFile)
                    sr.Write(Openfile)
                End Using
            Catch
            End Try
        ElseIf File.Exists(Usermap & Openfile) = False Then
            Openbestand.Text = ""
            Folder.Visible = False

            If File.Exists(Usermap & "Thuisploeg-vrijspel.dat") = True Then
                VrijspelMenu = False
            Else : VrijspelMenu = True
            End If
            If File.Exists(Usermap & "Thuisploeg-Drieband.dat") = True Then
                Driebandmenu = False
            Else : Driebandmenu = True
            End If
            If VrijspelMenu = False Then
                VrijspelToolStripMenuItem.Text = "Thuisploeg-vrijspel (reeds gemaakt)"
                VrijspelToolStripMenuItem.Enabled = False
            End If
            ' This exit and the two lines after it do the same as the Driebandmenu = False check
            ' further down.
            If Driebandmenu = True Then Exit Sub
            DriebandToolStripMenuItem.Text = "Thuisploeg-Drieband (reeds gemaakt)"
            DriebandToolStripMenuItem.Enabled = False
            Exit Sub
        End If

        ' Centres the form again, this time on the full screen bounds rather than on the working
        ' area used earlier.
        Me.Left = (Screen.PrimaryScreen.Bounds.Width / 2) - (Me.Width / 2)


        SaveMap = Usermap
        Folder.Visible = True
        LijstLaden(Usermap & Openfile)

        AantalInLijst.Text = ListBox1.Items.Count
        Openbestand.Text = IO.Path.GetFileNameWithoutExtension(Openfile)

        ' Both Thuisploeg file names are shown with a space instead of the hyphen, so the checks
        ' below only need to compare the spaced form.
        If UCase(Openbestand.Text) = "THUISPLOEG-DRIEBAND" Then Openbestand.Text = Openbestand.Text.Replace("-", " ")
        If UCase(Openbestand.Text) = "THUISPLOEG-VRIJSPEL" Then Openbestand.Text = Openbestand.Text.Replace("-", " ")
        If UCase(Openbestand.Text) = "THUISPLOEG DRIEBAND" Or UCase(Openbestand.Text) = "THUISPLOEG VRIJSPEL" Then
            ThuisploegEnTeKiezenLijstToolStripMenuItem.Enabled = False
            Max15 = True
        Else
            ThuisploegEnTeKiezenLijstToolStripMenuItem.Enabled = True
            Max15 = False
        End If
        ' Val gives 0 for an empty or non-numeric entry. In that case the pool size defaults to 4
        ' and gets the focus; otherwise the cursor goes to the name box.
        If Val(AantalPerpoule.Text) = 0 Then
            AantalPerpoule.Text = "4"
            AantalPerpoule.Select()
            AantalPerpoule.SelectionStart = 0
        Else
            TextBox1.Select()
        End If
        ' Cleared after loading so that a freshly opened list does not count as changed.
        FileChanged = False

        ' A Thuisploeg menu item is disabled when its file already exists or is the list that is
        ' open now.
        If UCase(Openbestand.Text) = "THUISPLOEG VRIJSPEL" Or File.Exists(Usermap & "Thuisploeg-vrijspel.dat") = True Then
            VrijspelMenu = False
        Else : VrijspelMenu = True
        End If
        If UCase(Openbestand.Text) = "THUISPLOEG DRIEBAND" Or File.Exists(Usermap & "Thuisploeg-Drieband.dat") = True Then
            Driebandmenu = False
        Else : Driebandmenu = True
        End If
        If VrijspelMenu = False Then
            VrijspelToolStripMenuItem.Text = "Thuisploeg-vrijspel (reeds gemaakt)"
            VrijspelToolStripMenuItem.Enabled = False
        End If
        If Driebandmenu = False Then
            DriebandToolStripMenuItem.Text = "Thuisploeg-Drieband (reeds gemaakt)"
            DriebandToolStripMenuItem.Enabled = False
        End If

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Adds the players of a list file to the three columns: line 1 is the pool size, then one line per player,
    ''' name;TSP;contact. A line with fewer than three fields ends reading; the rows added before it stay.
    ''' </summary>
    Sub LijstLaden(bestand As String)
        ' Rows are appended to whatever the lists already hold, so a caller that reloads has to
        ' clear them first. Fields after the third are ignored.
        If File.Exists(bestand) = True Then
            Using sr As StreamReader = New StreamReader(bestand)
                Try
                    ' Only the leading number of the first line is kept. "4" stays "4", while a
                    ' line without a leading number becomes "0", which Form1_Load then replaces
                    ' with 4.
                    AantalPerpoule.Text = Val(sr.ReadLine())
                    Do Until sr.EndOfStream = True

                        Dim VoorlSplit() As String = Split(sr.ReadLine(), ";")

                        ListBox1.Items.Add(VoorlSplit(0))
                        ListBox2.Items.Add(VoorlSplit(1))
                        ListBox3.Items.Add(VoorlSplit(2))
                    Loop
                Catch
                End Try
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Reports a write error for Openfile, empties all three columns and sets FileChanged.
    ''' </summary>
    Sub FileError()
        Melding.Label1.Text = "Fout bij schrijven " & Openfile
        Melding.ShowDialog()
        Melding.Dispose()
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        FileChanged = True
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' LockWindowUpdate stops the form redrawing while the other two lists are moved, so the
        ' rows do not visibly jump one by one. LockWindowUpdate(0) releases it again.
        LockWindowUpdate(Me.Handle)
        Fout = False
        If ListBox1.SelectedIndex > -1 Then
            ' TopIndex is copied as well as the selection, so that the same rows are visible side
            ' by side in all three lists.
            ListBox2.TopIndex = ListBox1.TopIndex
            ListBox3.TopIndex = ListBox1.TopIndex
            ' Setting the other lists raises their own SelectedIndexChanged handlers, which set
            ' this list back to the same index. Since nothing changes, the chain ends there.
            ListBox2.SelectedIndex = ListBox1.SelectedIndex
            ListBox3.SelectedIndex = ListBox1.SelectedIndex
        End If
        LockWindowUpdate(0)
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        LockWindowUpdate(Me.Handle)
        Fout = False
        If ListBox2.SelectedIndex > -1 Then
            ListBox1.TopIndex = ListBox2.TopIndex
            ListBox3.TopIndex = ListBox2.TopIndex
            ListBox1.SelectedIndex = ListBox2.SelectedIndex
            ListBox3.SelectedIndex = ListBox2.SelectedIndex
        End If
        LockWindowUpdate(0)
    End Sub

    Private Sub ListBox3_MouseDown(sender As Object, e As MouseEventArgs) Handles ListBox3.MouseDown
        ' A right click selects the row under the pointer and opens Contactgegevens to edit that
        ' row's contact column.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim SenderClass As ListBox = CType(sender, ListBox)
            Dim location As New Point(e.X, e.Y)
            ' IndexFromPoint returns -1 below the last row. In that case the current selection, if
            ' any, is edited instead.
            Dim rowIndex As Integer = SenderClass.IndexFromPoint(location)

            ' The row is selected by its name value. Names are unique because Toevoegen refuses
            ' duplicates.
            If rowIndex >= 0 Then ListBox1.SelectedItem = ListBox1.Items.Item(rowIndex)
            If (ListBox1.SelectedIndex = -1) Then Exit Sub
            Lindex = ListBox1.SelectedIndex
            ListBox2.SelectedIndex = Lindex
            ListBox3.SelectedIndex = Lindex
            ' The scroll position is saved before the modal dialog opens, and the rows and
            ' selection are put back afterwards.
            Dim ListboxTop As Integer = ListBox3.TopIndex
            Contactgegevens.Label3.Text = ListBox1.SelectedItem
            Contactgegevens.OldData.Text = ListBox3.SelectedItem
            If Contactgegevens.OldData.Text = "" Then Contactgegevens.OldData.Text = "Geen gegevens"
            Contactgegevens.ShowDialog()
            If Contactgegevens.DialogResult = System.Windows.Forms.DialogResult.OK Then

                FileChanged = True

                ' The new text has its spaces trimmed at both ends before it replaces the contact
                ' column. An empty result clears the contact.
                If Contactgegevens.NieuweGegevens.Text <> "" Then Contactgegevens.NieuweGegevens.Text = Contactgegevens.NieuweGegevens.Text.TrimStart()
                If Contactgegevens.NieuweGegevens.Text <> "" Then Contactgegevens.NieuweGegevens.Text = Contactgegevens.NieuweGegevens.Text.TrimEnd()
                ListBox3.Items.Item(Lindex) = Contactgegevens.NieuweGegevens.Text
            End If
            ListBox1.TopIndex = ListboxTop
            ListBox2.TopIndex = ListboxTop
            ListBox3.TopIndex = ListboxTop
            ListBox1.SelectedIndex = Lindex
            ListBox2.SelectedIndex = Lindex
            ListBox3.SelectedIndex = Lindex
            ListBox1.Select()
        End If
        ' Runs for every mouse button that reaches this line, so Contactgegevens starts from a
        ' fresh instance each time.
        Contactgegevens.Dispose()

    End Sub


    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedIndexChanged
        LockWindowUpdate(Me.Handle)
        Fout = False ' De eerste verandering door de fout niet uitvoeren. Attribuut wordt niet gereset als er een fout optreedt en de indexverandering ongedaan wordt gemaakt.
        If ListBox1.SelectedIndex > -1 Then
            ListBox1.TopIndex = ListBox3.TopIndex
            ListBox2.TopIndex = ListBox3.TopIndex
            ListBox1.SelectedIndex = ListBox3.SelectedIndex
            ListBox2.SelectedIndex = ListBox3.SelectedIndex
        End If
        LockWindowUpdate(0)
    End Sub

    Private Sub Listbox1_Mousewheel(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseWheel
        ' Marking the wheel event handled stops the normal scrolling, so the wheel moves the
        ' selection in all three lists instead.
        CType(e, HandledMouseEventArgs).Handled = True
        If ListBox1.Items.Count = 0 Then Exit Sub
        ScrollTimer.Start()
        ' ScrollTicks 0 moves one row per notch; otherwise each notch moves three rows, clamped to
        ' the first and last row. In a single-line If the Else belongs to the inner If. Example:
        ' 10 rows with row 8 selected, scrolling down while ScrollTicks is above 0, gives 8 < 6
        ' false, so row 9 is selected.
        If ScrollTicks = 0 Then
            ' With no row selected, SelectedIndex is -1, so the first downward notch selects row
            ' 0.
            If e.Delta < 0 Then If ListBox1.SelectedIndex < ListBox1.Items.Count - 1 Then ListBox1.SelectedIndex += 1 Else ListBox1.SelectedIndex = ListBox1.Items.Count - 1
            If e.Delta > 0 Then If ListBox1.SelectedIndex > 0 Then ListBox1.SelectedIndex -= 1 Else ListBox1.SelectedIndex = 0
        Else
            If e.Delta < 0 Then If ListBox1.SelectedIndex < ListBox1.Items.Count - 4 Then ListBox1.SelectedIndex += 3 Else ListBox1.SelectedIndex = ListBox1.Items.Count - 1
            If e.Delta > 0 Then If ListBox1.SelectedIndex > 3 Then ListBox1.SelectedIndex -= 3 Else ListBox1.SelectedIndex = 0
        End If
        ' Once ScrollTicks passes 4, it is reset and the timer stopped, which returns scrolling to
        ' one row per notch.
        If ScrollTicks > 4 Then
            ScrollTicks = 0
            ScrollTimer.Stop()
        End If
        ListBox2.SelectedIndex = ListBox1.SelectedIndex
        ListBox3.SelectedIndex = ListBox1.SelectedIndex
    End Sub

End Class
