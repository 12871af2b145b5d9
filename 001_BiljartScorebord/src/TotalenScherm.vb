' Shows season totals per player, either for one match date or for all saved dates, built from the
' text result files in Spelers.WedstrijdOpslagSubMap. Load and DochangeComBoBox read the chosen
' file or files into the wedstrijden string, with lines separated by ChrW(27), and then call
' ReadData. ReadData adds up the figures for each name in Spelers.NamenChecklist, ranks the
' players, fills TextBox1, writes a semicolon-separated .csv and builds ExcelString and
' AfdrukTekst for other forms to read. The accumulator arrays are shared class state, so they must
' be cleared before each ReadData. Keys, buttons and ComboboxTimer move through the date list, and
' BlockComBox keeps a held key from reloading on every step.
Option Compare Text
Imports System.IO

Public Class TotalenScherm
    ''' <summary>
    ''' Set when the Control key goes down in Me_KeyDown and cleared on any key release except F5,
    ''' so that Ctrl+1 is recognised as the help shortcut.
    ''' </summary>
    Private ContKey As Boolean = False
    Declare Function GetKeyState Lib "user32" (ByVal ByValnVirtKey As Integer) As Short
    Private Declare Function HideCaret Lib "user32" (ByVal hwnd As Integer) As Integer
    ''' <summary>
    ''' Index selected in ComboBox1 when the form loads. It must be set before the form is shown,
    ''' because Load reads the file of that entry itself.
    ''' </summary>
    Friend UitslagenDatumIndex As Integer = 0
    Friend AfdrukTekst() As String
    ''' <summary>
    ''' One text block per listed player in order of discovery, 1-based by Teller. ReadData reorders
    ''' the blocks by rank before display.
    ''' </summary>
    Private TBLines(30) As String
    ''' <summary>
    ''' One row per block. Column 0 holds ranking points (two per win plus one per draw), column 1
    ''' the tie-break value and column 2 the TBLines index of the block. ReadData later shifts the
    ''' rows down so they start at 0.
    ''' </summary>
    Private EindWins(30, 2) As Decimal
    Friend Afdrukdatum As String = ""
    ''' <summary>
    ''' Set only when ReadData throws. Load and DochangeComBoBox report this as an unreadable file.
    ''' </summary>
    Private CorruptFile As Boolean = False
    ''' <summary>
    ''' While True, selection changes made by keys or by ComboboxTimer do not reload. Me_KeyUp
    ''' clears it and loads the final selection once.
    ''' </summary>
    Private BlockComBox As Boolean = False
    ''' <summary>
    ''' Direction for ComboboxTimer: True steps toward index 0, False steps toward the Totaal entry
    ''' at the end.
    ''' </summary>
    Private CountDown As Boolean = False
    ''' <summary>
    ''' Gates the button and key handlers so that no action starts while a file is being read.
    ''' </summary>
    Private DataLoaded As Boolean = False
    ''' <summary>
    ''' Set by ReadData when player A of any read match is found in the player list; NameBFound does
    ''' the same for player B.
    ''' </summary>
    Private NameAFound As Boolean = False
    Private NameBFound As Boolean = False
    Declare Function LockWindowUpdate Lib "user32" Alias "LockWindowUpdate" (ByVal hWnd As IntPtr) As Boolean
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal handle As IntPtr,
                                                                    ByVal wMsg As Integer,
                                                                    ByVal wParam As Integer,
                                                                    ByVal lParam As Integer) As Integer
    Private n As Integer = 0
    ''' <summary>
    ''' All lines of the read file or files, joined by ChrW(27), which is the separator ReadData
    ''' splits on.
    ''' </summary>
    Private wedstrijden As String = ""
    Private TBLineheight As Integer = 0
    ''' <summary>
    ''' Stays False during Load, so the SelectedIndexChanged raised by the initial selection does
    ''' not start a second read.
    ''' </summary>
    Dim loaded As Boolean = False
    Private Openfile As String = ""
    ''' <summary>
    ''' Folder holding the dated result .txt files, taken from Spelers on Load.
    ''' </summary>
    Private Map As String = ""
    Private ComboBoxText As String
    Private Naam As String = ""
    ''' <summary>
    ''' These per-player arrays use the same indexes 1 to 30 as Spelers.NamenChecklist; index 0 is
    ''' never filled.
    ''' </summary>
    Private TeSpelenPunten(30) As String
    Private GemaakteBeurten(30) As Integer, GemaaktePunten(30) As Integer, Gemiddelde(30) As Decimal
    Private Matchen(30) As Integer, Gewonnen(30) As Integer, Verloren(30) As Integer
    Private Gelijk(30) As Integer, HoogsteReeks(30) As Integer
    Private DateText As String = ""
    Private TSPA, TSPB As String
    ''' <summary>
    ''' Figures of the current match for player A and player B, parsed from the two tab-separated
    ''' rows under its name line.
    ''' </summary>
    Private PNTA As Integer = 0, PNTB As Integer = 0, BRTA As Integer = 0, BRTB As Integer = 0
    Private HRA As Integer = 0, HRB As Integer = 0
    Private culture As New System.Globalization.CultureInfo("nl-BE")
    Friend Excelmap As String
    Friend ExcelSendFile As String = ""
    ''' <summary>
    ''' Full path of the .csv that ReadData writes for the current selection.
    ''' </summary>
    Private ExcelBestand As String = ""
    Friend ExcelString As String = ""
    ''' <summary>
    ''' Measures the pixel size of a string with a screen graphics context. It returns the SizeF as
    ''' an Object, so callers read .width late bound.
    ''' </summary>
    Public Function MeasureString(ByVal input As String, ByVal Fontn As Font)

        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            Return (g.MeasureString(input, Fontn))
        End Using

    End Function
    ''' <summary>
    ''' Lays out the controls, fills the date list, reads the file of the selected date and runs
    ''' ReadData. It then reports unreadable, incomplete or unmatched data in Dialog1.
    ''' </summary>
    Private Sub TotalenScherm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono has no window manager here to maximize the form: it gets the screen's size before it is laid out.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Bounds = Screen.PrimaryScreen.Bounds
        Dim VersFontSize As Integer, FontString As String, FoodEnd As Integer
        Dim SpeelText As String, WedstrijdDatumStr As String
        Dim IncorrectFile As Boolean, RegelTeller As Integer

        Me.TopMost = False
        Me.Cursor = Spelers.cur
        ComboBox1.ContextMenu = New ContextMenu()
        Map = Spelers.WedstrijdOpslagSubMap
        ' Exported totals go to a subfolder per game type, which is created on first use.
        Excelmap = Spelers.WedstrijdOpslagMap + "Excel\Totalen\" + Spelers.SpelsoortNaam + "\"
        If Not IO.Directory.Exists(Excelmap) Then
            IO.Directory.CreateDirectory(Excelmap)
        End If
        TextBox1.BackColor = Color.FromArgb(0, 0, 40)
        TextBox1.ForeColor = Color.Yellow
        '------------------------------------------------------------------------------------------- Spelerslijst ------------------------------------------------------------------
        VersFontSize = Math.Floor((50 * Spelers.Verhh) * 0.5)
        With Spelerslijst
            .Top = 5 * Spelers.Verhh
            .Left = 10 * Spelers.Verhh
            .Width = 200 * Spelers.Verhh
            .Height = 50 * Spelers.Verhv
            .Font = New Font(Spelerslijst.Font.Name, VersFontSize, FontStyle.Regular)
            .Top *= Spelers.Verhh
            .Cursor = Spelers.cur
        End With
        '------------------------------------------------------------------------------------------- Uitslagen -----------------------------------------------------------------------
        With NaarUitslagen
            .Top = 5 * Spelers.Verhh
            .Left = Spelerslijst.Right + 10 * Spelers.Verhh
            .Width = Spelerslijst.Width
            .Height = 50 * Spelers.Verhv
            .Font = Spelerslijst.Font
            .Top = Spelerslijst.Top
            .Cursor = Spelers.cur
        End With
        '------------------------------------------------------------------------------------------- Afdrukken -----------------------------------------------------------------------
        With Afdrukken
            .Top = 5 * Spelers.Verhh
            .Left = NaarUitslagen.Right + 10 * Spelers.Verhh
            .Width = Spelerslijst.Width
            .Height = 50 * Spelers.Verhv
            .Font = Spelerslijst.Font
            .Top = Spelerslijst.Top
            .Cursor = Spelers.cur
        End With
        '------------------------------------------------------------------------------------------- Versturen -----------------------------------------------------------------------
        With Versturen
            .Top = 5 * Spelers.Verhh
            .Left = Afdrukken.Right + 10 * Spelers.Verhh
            .Width = Spelerslijst.Width
            .Height = 50 * Spelers.Verhv
            .Font = Spelerslijst.Font
            .Top = Spelerslijst.Top
            .Cursor = Spelers.cur
        End With

        '----------------------------------------------------------------------------------------- Tekstvenster -------------------------------------------------------------------
        FoodEnd = Math.Floor(35 * Spelers.Verhh)
        With TextBox1
            .Cursor = Spelers.cur
            .Top = Spelerslijst.Bottom + 5 * Spelers.Verhh
            .Font = New Font(TextBox1.Font.Name, FoodEnd, FontStyle.Regular)
            .Left = Spelerslijst.Left
            .Height = Spelers.ResV - Spelerslijst.Bottom - 15 * Spelers.Verhh
            .Width = Me.Width - 20 * Spelers.Verhh
        End With
        '-------------------------------------------------------------------------------------------- Combovak -------------------------------------------------------------
        With ComboBox1
            .Font = Spelerslijst.Font
            .Width = (185 * Spelers.Verhh) + SystemInformation.VerticalScrollBarWidth
            .Left = TextBox1.Right - ComboBox1.Width
            .Height = Spelerslijst.Height
            .Top = Spelerslijst.Top + 3 * Spelers.Verhh
            .Cursor = Spelers.cur
            '----------------------------------------------------------------------------------------- LijstKeuze ----------------------------------------------------------------------
        End With
        ' LijstKeuze takes the space left between Versturen and ComboBox1, so it must be placed
        ' after both of them.
        With LijstKeuze
            .Top = 5 * Spelers.Verhh
            .Left = Versturen.Right + 10 * Spelers.Verhh
            .Width = ComboBox1.Left - Versturen.Right - 20 * Spelers.Verhh
            .Height = 50 * Spelers.Verhv
            .Font = Spelerslijst.Font
            .Top = Spelerslijst.Top
            .Cursor = Spelers.cur
            .Text = "Totaal " + Spelers.Onderdeel

        End With

        '---------------------------------------------------------------------------------------------------------------------------------------------------------------------
        '           Combobox vullen, kijken en indien aanwezig laatste aangekocht XX________.txt inlezen, tonen in tekstvenster en excel aanmaken
        '----------------------------------------------------------------------------------------------------------------------------------------------------------------------

        For DatumIndex = Uitslagen.Dates.Length - 1 To 1 Step -1
            DateText = Uitslagen.Dates(DatumIndex)
            If InStr(DateText, "/", CompareMethod.Text) > 0 Then
                Dim SplitX() As String = DateText.Split(CChar("/"))
                DateText = SplitX(2) + "-" + SplitX(1) + "-" + SplitX(0)
            End If
            ComboBox1.Items.Add(DateText)
        Next
        WedstrijdDatumStr = "" : SpeelText = ""
        IncorrectFile = False
        ' The Totaal entry is always last. PageDown, NumPad3 and the wrap of the Right key rely on
        ' this.
        ComboBox1.Items.Add("    Totaal ")
        Me.TopMost = False
        ' Setting the index here raises SelectedIndexChanged, which returns at once because loaded
        ' is still False.
        ComboBox1.SelectedIndex = UitslagenDatumIndex ' belangrijk
        Openfile = "" : Openfile = Map & ComboBox1.SelectedItem & ".txt"
        '---------------------------------------------------------------------------------------- Bestand inlezen  ------------------------------------------------------------------------
        RegelTeller = 0
        If IO.File.Exists(Openfile) Then ' bestaat het bestand wel ?
            Using sr As StreamReader = New StreamReader(Openfile)
                Do While Not sr.EndOfStream                         'Indien bestand geopend kan worden dan verder gaan
                    WedstrijdDatumStr = sr.ReadLine()               'Lees het eerste record (misschien een puntjes-lijntje
                    RegelTeller += 1
                    ' A header has "Wedstrijd" followed by a non-breaking space in characters 1 to
                    ' 10; character 0 is not compared. A line of 10 characters or fewer leaves
                    ' SpeelText as it was.
                    If WedstrijdDatumStr.Length > 10 Then SpeelText = WedstrijdDatumStr.Substring(1, 10)
                    If SpeelText = "Wedstrijd" + ChrW(160) Then RegelTeller = 0      'Indien nodig de wedstrijdteller resetteren
                    wedstrijden += WedstrijdDatumStr + ChrW(27)
                    ' A figure row shorter than 36 characters marks the file as incomplete.
                    ' Openfile is cut to the bare date name for the message.
                    If (RegelTeller = 3 Or RegelTeller = 4) And WedstrijdDatumStr.Length < 36 Then 'Indien <36 --> geen totaal doordat wedstrijd uitgesteld is
                        IncorrectFile = True : Openfile = IO.Path.GetFileNameWithoutExtension(Openfile)
                    End If
                Loop
                ' Fewer than 4 lines after the last header means that match's figure rows are
                ' missing.
                If RegelTeller < 4 Then ' indien bestand geen totaal bevat
                    IncorrectFile = True : Openfile = IO.Path.GetFileNameWithoutExtension(Openfile)
                End If
            End Using
        End If
        ' Drops the trailing separator so that Split does not give an extra empty entry.
        If wedstrijden.Length > 0 Then wedstrijden = wedstrijden.Remove(wedstrijden.Length - 1)
        Uitslagen.TopMost = False
        ReadData() ' lijnen schrijven + wedstrijden printen in Exceltekst en enz
        Application.DoEvents()
        TextBox1.Focus()
        TBLineheight = CInt(TextBox1.Font.GetHeight)
        TextBox1.Select(0, 0) ' eerste lijn van tekstvak zichtbaar maken
        TextBox1.ScrollToCaret()
        ' TopMost is set and then cleared around DoEvents to bring the form to the front without
        ' keeping it above other windows.
        Me.TopMost = True
        Application.DoEvents()
        ' Opacity values above 1 count as fully opaque.
        Me.Opacity = 100
        ' Releases any window-update lock so the form repaints.
        LockWindowUpdate(0)
        loaded = True
        Me.TopMost = False
        DataLoaded = True
        FontString = ComboBox1.Text.Trim(" "c)
        ' The checks run from most to least severe. The first two return after their message, so
        ' only the first problem that applies is shown.
        If CorruptFile = True Then
            Dialog1.Label1.Text = FontString + " in " + Spelers.SpelsoortNaam + " is onleesbaar"
            Dialog1.ShowDialog()
            Dialog1.Dispose()
            ' Showing a dialog moves the focus, and the text box gets its caret back when it is
            ' focused again, so the caret is hidden once more.
            HideCaret(TextBox1.Handle)
            Return
        End If
        If IncorrectFile = True Then
            Dialog1.Label1.Text = "Er ontbreken gegevens voor wedstrijddatum " + Openfile
            Dialog1.ShowDialog()
            Dialog1.Dispose()
            HideCaret(TextBox1.Handle)
            Return
        End If
        ' Both flags are False when no player of any read match is in Spelers.NamenChecklist. A
        ' missing date file also leads here, because wedstrijden then stays empty.
        If NameAFound = False And NameBFound = False Then
            Dialog1.Label1.Text = "Geen enkele speler van de wedstrijden gespeeld op " + ComboBox1.Text + " staat in de spelerslijst"
            Dialog1.ShowDialog()
            Dialog1.Dispose()
        End If
        HideCaret(TextBox1.Handle)
        Me.TopMost = True
        Application.DoEvents()
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Parses wedstrijden and adds each match to the arrays of the players found in
    ''' Spelers.NamenChecklist. It then formats, exports, ranks and displays one block per player
    ''' with at least one turn. It adds onto the arrays and zeroes only GemaakteBeurten itself, so
    ''' callers must clear the others first. Any exception, such as a header without the lines that
    ''' should follow it, ends in the Catch with CorruptFile set.
    ''' </summary>
    Sub ReadData()
        '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
        '   Totaal wedstrijdveld wedstrijden lezen, zo nodig twee of meerdere namenvelden gevonden, gelijk en werkelijk ! gem = "0,000"- puntenverschil "-"
        '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
        Dim leg As Integer
        For leg = 0 To 30
            GemaakteBeurten(leg) = 0
        Next
        Dim Teller As Integer = 0, TitelLijn As String, ynLines() As String
        Dim FontString As String = ComboBox1.Text.Trim(" "c)
        ' Column headings of the ExcelString blocks, each padded to seven characters and separated
        ' by tabs.
        TitelLijn = vbTab + "TSP    " + vbTab + "PNT    " + vbTab + "BRT    " + vbTab + "HR     " + vbTab + "Gem    " + vbTab + "Gew    " + vbTab + "Verl   " + vbTab + "Gelijk " + vbTab
        ExcelString = "" : ReDim ynLines(10)
        ' The .csv is named after the selected ComboBox1 text, so each date and the Totaal view
        ' get their own file.
        ExcelBestand = Excelmap + FontString + ".csv"
        ' Parks the mouse pointer 60 scaled units from the right edge of the screen and 100 from
        ' the top.
        NameAFound = False : NameBFound = False : Dim BulkError As Boolean = False : SetCursorPos(Spelers.ResH - 60 * Spelers.Verhh, 100 * Spelers.Verhh)
        Try
            Dim Line As String = "", NameA As String = "", NameB As String = "", NameAEqual As Boolean = False, NameBEqual As Boolean = False
            TextBox1.Text = ""
            Dim wn() As String = wedstrijden.Split(ChrW(27))
            For p = 0 To wn.Length - 1
                NameAEqual = False : NameBEqual = False
                Line = wn(p)                                       ' Elk wedstrijdlijntje in Line zetten
                If Line <> "" Then                                 ' is dit geen lege lijn ? 
                    ' AndAlso skips Substring on lines shorter than 11 characters, so those lines
                    ' are simply not treated as headers.
                    If Line.Length > 10 AndAlso Line.Substring(1, 10) = "Wedstrijd" + ChrW(160) Then                 'dan enkel wedstrijdlijntjes nu
                        Naam = wn(p + 1)                       ' Naam = Line + 1  (namenlijntje)
                        ' The name line after a header is split on non-breaking spaces. Field 0 is
                        ' player A, field 1 is player B without its first two characters, and
                        ' field 2 is the score written as two numbers around a dash.
                        Dim SubFSPlit() As String = Naam.Split(ChrW(160))
                        Dim SubSplit() As String = SubFSPlit(2).Split("-"c)
                        SubSplit(0) = SubSplit(0).Replace(" ", "")
                        SubSplit(1) = SubSplit(1).Replace(" ", "")
                        ' Example: for a score of 5 - 3, Val gives 5 and 3, so NameAEqual is True
                        ' and player A counts as the winner. Equal numbers leave both flags False,
                        ' which counts as a draw for both players.
                        If (Val(SubSplit(0)) > Val(SubSplit(1))) Then NameAEqual = True
                        If (Val(SubSplit(1)) > Val(SubSplit(0))) Then NameBEqual = True

                        NameA = SubFSPlit(0)
                        NameA = NameA.Replace(vbTab, "").TrimEnd
                        NameA = NameA.TrimStart()
                        NameB = SubFSPlit(1) : NameB = NameB.Substring(2, NameB.Length - 2) : NameB = NameB.TrimEnd : NameB = NameB.TrimStart()

                        ' The third and fourth lines after the header are the tab-separated rows
                        ' of A and B. Fields 1 to 4 hold target points, points, turns and highest
                        ' run, and Val turns text it cannot read into 0.
                        Line = wn(p + 3)            ' Line = Line + 3; lijn van punten en beurten
                        Dim TBSplit() As String = Line.Split(vbTab)
                        TSPA = TBSplit(1)
                        PNTA = Val(TBSplit(2))
                        BRTA = Val(TBSplit(3))
                        HRA = Val(TBSplit(4))
                        Line = wn(p + 4)
                        Dim TBSplitB() As String = Line.Split(vbTab)
                        TSPB = TBSplitB(1)
                        PNTB = Val(TBSplitB(2))
                        BRTB = Val(TBSplitB(3))
                        HRB = Val(TBSplitB(4))
                        ' Every matching slot is updated, so a name listed twice gets the match in
                        ' both slots; the comparison ignores case. The average is recomputed from
                        ' the running sums, e.g. 45 points in 30 turns gives 1.5.
                        For u = 1 To 30             ' indien naam gevonden in namenlijst dan totalisatie van alles
                            If Spelers.NamenChecklist(u) <> "" And UCase(Spelers.NamenChecklist(u)) = UCase(NameA) Then
                                NameAFound = True
                                TeSpelenPunten(u) = TSPA
                                Matchen(u) += 1 : GemaaktePunten(u) += PNTA : GemaakteBeurten(u) += BRTA
                                If GemaakteBeurten(u) = 0 Then Gemiddelde(u) = 0 Else Gemiddelde(u) = GemaaktePunten(u) / GemaakteBeurten(u)
                                If NameAEqual = True Then Gewonnen(u) += 1
                                If NameBEqual = True Then Verloren(u) += 1
                                If NameAEqual = False And NameBEqual = False Then Gelijk(u) += 1
                                ' HoogsteReeks keeps the best single run over all matches, not a
                                ' sum.
                                If HoogsteReeks(u) < HRA Then HoogsteReeks(u) = HRA
                            End If
                        Next
                        For u = 1 To 30
                            If Spelers.NamenChecklist(u) <> "" And UCase(Spelers.NamenChecklist(u)) = UCase(NameB) Then
                                NameBFound = True : Matchen(u) += 1
                                TeSpelenPunten(u) = TSPB
                                GemaaktePunten(u) += PNTB : GemaakteBeurten(u) += BRTB
                                If GemaakteBeurten(u) = 0 Then Gemiddelde(u) = 0 Else Gemiddelde(u) = GemaaktePunten(u) / GemaakteBeurten(u)
                                If NameBEqual = True Then Gewonnen(u) += 1
                                If NameAEqual = True Then Verloren(u) += 1
                                If NameAEqual = False And NameBEqual = False Then Gelijk(u) += 1
                                If HoogsteReeks(u) < HRB Then HoogsteReeks(u) = HRB
                            End If
                        Next
                    End If 'Line.Substring = "Wedstrijd" + ChrW(160)
                End If 'If Line <> ""            Optelling klaar en kolommen opzetten
            Next
            Dim TS As String = "", TP As String = "", Gem As Decimal = 0    ' Punten "Gem" bv (12,000) en trimmen op spaties
            Dim TB As String = "", TW As String = "", TC As String = "", TR As String = ""
            Dim Winst As String = "", VerlorenStr As String = "", GelijkStr As String = ""
            Dim WD As Boolean = False, Eind As Integer = 0
            Dim m As Integer = 0, CountLines As Boolean = False
            ' Only slots with at least one turn produce a block, a .csv row and a ranking entry;
            ' Teller counts these slots.
            For m = 1 To 30
                Eind = 0 : TBLines(m) = "" : EindWins(m, 0) = 0 : EindWins(m, 1) = 0 : EindWins(m, 2) = 0
                If GemaakteBeurten(m) > 0 Then
                    TP = TeSpelenPunten(m).ToString : TP = TP.Trim(" "c) : TS = GemaaktePunten(m).ToString : TS = TS.Trim(" "c) : TB = GemaakteBeurten(m).ToString : TB = TB.Trim(" "c)
                    ' The average is cut to three decimals, not rounded, and then padded according
                    ' to the comma position ddot1. The padding assumes ToString writes a decimal
                    ' comma. Examples: 1.5 becomes "1,5" and is padded to "1,500"; 12 has no comma
                    ' and length 2 and becomes "12,000"; 12.25 becomes "12,250".
                    Gem = Decimal.Truncate(Gemiddelde(m) * 1000) : Dim G As Decimal = Gem / 1000 : Dim Geminal As String = G.ToString : Dim ddot1 As Byte = InStr(Geminal, ",")
                    If ddot1 = 0 Then 'AA
                        Select Case Geminal.Length
                            Case 1 : Geminal = Geminal + ",000"
                            Case 2 : Geminal = Geminal + ",000"
                            Case 3 : Geminal = Geminal + ",00"
                        End Select
                    ElseIf ddot1 = 2 Then 'A,AA
                        Do While Geminal.Length < 5
                            Geminal = Geminal + "0"
                        Loop
                    ElseIf ddot1 = 3 Then 'AA,AA
                        Do While Geminal.Length < 6
                            Geminal = Geminal + "0"
                        Loop
                    ElseIf ddot1 = 4 Then 'AAA,AA
                        Do While Geminal.Length < 6
                            Geminal = Geminal + "0"
                        Loop
                    End If
                    TC = Geminal : TW = Matchen(m).ToString : TW = TW.Trim(" "c)
                    ' Eind is the target points times the number of matches, e.g. 40 points over 5
                    ' matches gives 200. It divides the tie-break value below, and a zero target
                    ' ends in an exception that the Catch reports.
                    Eind = Val(TP) * TW
                    Winst = Gewonnen(m).ToString : Winst = Winst.Trim(" "c)
                    VerlorenStr = Verloren(m).ToString : VerlorenStr = VerlorenStr.Trim(" "c)
                    GelijkStr = Gelijk(m).ToString : GelijkStr = GelijkStr.Trim(" "c)
                    TR = HoogsteReeks(m).ToString : TR = TR.Trim(" "c)
                    Dim TCLen As Byte = Geminal.Length

                    ynLines(1) = TP : ynLines(2) = TS : ynLines(3) = TB : ynLines(4) = TR : ynLines(5) = Geminal : ynLines(6) = TW
                    ' Winst becomes twice the wins, so Winst plus draws gives the ranking points;
                    ' 3 wins and 1 draw give 7. The display and the .csv divide it by 2 again.
                    ynLines(7) = Winst : ynLines(8) = VerlorenStr : ynLines(9) = GelijkStr : Winst = Val(Winst) * 2
                    ' Each value is padded with spaces to the length of the formatted average and
                    ' closed with a tab, so the ExcelString columns line up.
                    For index = 1 To 9                      ' zorgen dat alle totalen over dezelfde lengte bezitten
                        Do While ynLines(index).Length < TCLen
                            ynLines(index) += " "
                        Loop
                        ynLines(index) += vbTab
                    Next
                    ' A short average gets an extra tab so the wins column of the screen text
                    ' stays aligned.
                    If TC.Length < 6 Then TC += vbTab

                    Spelers.SetAttribNormal(ExcelBestand)
                    Application.DoEvents()
                    ' The first listed player's row starts a new .csv with club, date and
                    ' game-type lines and the column headings; later rows are appended. If that
                    ' first write fails, BulkError stops all rows. If no player has turns, no file
                    ' is written and an earlier file of the same name stays as it was.
                    If CountLines = False Then
                        CountLines = True
                        Try
                            Using wr As New IO.StreamWriter(ExcelBestand)
                                wr.WriteLine("Clubnaam;" + Spelers.Club + vbCrLf + "Bestandsdatum;" + Spelers.CreatedDate + vbCrLf + "Speelwijze;" + Spelers.SpelsoortNaam + ";" + FontString + vbCrLf + vbCrLf + vbCrLf +
                                             "Speler;TSP;PNT;BRT;HR;Gem; Aantal;Gew;Verl;Gelijk;")
                            End Using
                        Catch ex As Exception
                            BulkError = True
                        End Try
                    End If
                    If BulkError = False Then
                        Spelers.SetAttribNormal(ExcelBestand)
                        Application.DoEvents()
                        Using wr As IO.StreamWriter = New IO.StreamWriter(ExcelBestand, True)
                            wr.WriteLine(Spelers.NamenChecklist(m) + ";" + TP + ";" + TS + ";" + TB + ";" + TR + ";" + Geminal + ";" + TW + ";" + CStr(Val(Winst) / 2) + ";" + VerlorenStr + ";" + GelijkStr + ";;")
                        End Using
                    End If
                    ' ExcelString leaves out ynLines(6), the match count, because it already
                    ' appears in the block's heading.
                    ExcelString = ExcelString + vbTab + Spelers.NamenChecklist(m) + "     Aantal matchen : " + TW + vbCrLf + vbCrLf + TitelLijn + vbCrLf + vbTab +
                                                                  ynLines(1) + ynLines(2) + ynLines(3) + ynLines(4) + ynLines(5) + ynLines(7) + ynLines(8) + ynLines(9) + vbCrLf + vbCrLf

                    If WD Then
                        Teller += 1
                        If TW = 1 Then TBLines(Teller) = "     " + Spelers.NamenChecklist(m) + "     1 wedstrijd gespeeld" Else TBLines(Teller) = "     " + Spelers.NamenChecklist(m) + "     " + TW + " wedstrijden gespeeld"
                        Dim VROF As Decimal = 0
                        ' Shrinks the whole text box font in 0.1-point steps until the heading
                        ' line fits inside the box less 20 pixels. The smaller font stays in place
                        ' for later reloads.
                        Do While MeasureString(TBLines(Teller), TextBox1.Font).width > TextBox1.Width - 20
                            VROF = TextBox1.Font.Size - 0.1
                            TextBox1.Font = New Font(TextBox1.Font.Name, VROF)
                        Loop

                        EindWins(Teller, 0) = Val(Winst) + Val(GelijkStr)
                        ' With Spelers.RelatiefGem the tie-break value is Gem (the average times
                        ' 1000, truncated) divided by Eind; otherwise it is the points divided by
                        ' Eind. E.g. 120 points over 5 matches at 40 gives 120 / 200 = 0.6.
                        If Spelers.RelatiefGem = True Then EindWins(Teller, 1) = Gem / Eind Else EindWins(Teller, 1) = Val(TS) / Eind
                        EindWins(Teller, 2) = Teller
                        ' Each block has three lines: the name with the number of matches played,
                        ' the column headings, and the values.
                        TBLines(Teller) = TBLines(Teller) + vbCrLf + "     TSP" + vbTab + "     PNT" + vbTab + "     BRT" + vbTab + "     HR" + vbTab + "     Gem" + vbTab + "     Gew" + vbTab + "     Ver" + vbTab + "     Gel"
                        TBLines(Teller) = TBLines(Teller) + vbCrLf + "     " + TP + vbTab + "     " + TS + vbTab + "     " + TB + vbTab + "     " + TR + vbTab + "     " + TC + "     " + CStr(Val(Winst) / 2) + vbTab + "     " + VerlorenStr + vbTab + "     " + GelijkStr
                    Else
                        Teller = Teller + 1
                        If TW = 1 Then TBLines(Teller) = "     " + Spelers.NamenChecklist(m) + "     1 wedstrijd gespeeld" Else TBLines(Teller) = "     " + Spelers.NamenChecklist(m) + "     " + TW + " wedstrijden gespeeld"
                        Dim VROF As Decimal = 0
                        Do While MeasureString(TBLines(Teller), TextBox1.Font).width > TextBox1.Width - 20
                            VROF = TextBox1.Font.Size - 0.1
                            TextBox1.Font = New Font(TextBox1.Font.Name, VROF)
                        Loop

                        EindWins(Teller, 0) = Val(Winst) + Val(GelijkStr)
                        If Spelers.RelatiefGem = True Then EindWins(Teller, 1) = Gem / Eind Else EindWins(Teller, 1) = Val(TS) / Eind
                        EindWins(Teller, 2) = Teller
                        TBLines(Teller) = TBLines(Teller) + vbCrLf + "     TSP" + vbTab + "     PNT" + vbTab + "     BRT" + vbTab + "     HR" + vbTab + "     Gem" + vbTab + "     Gew" + vbTab + "     Ver" + vbTab + "     Gel"
                        TBLines(Teller) = TBLines(Teller) + vbCrLf + "     " + TP + vbTab + "     " + TS + vbTab + "     " + TB + vbTab + "     " + TR + vbTab + "     " + TC + "     " + CStr(Val(Winst) / 2) + vbTab + "     " + VerlorenStr + vbTab + "     " + GelijkStr
                    End If
                    WD = True
                End If ' If GemaakteBeurten(m) > 0
            Next
            '=================================================================== AA ===================================================================================================================================================
            Dim Points(Teller - 1) As Integer, Gems(Teller - 1) As Decimal, NullArray(0) As Integer, GemsNull(0) As Decimal
            Dim TeamPoints(Teller - 1) As Integer, TeamGems(Teller - 1) As Decimal
            For p = 0 To Teller - 1
                Points(p) = EindWins(p + 1, 0) : Gems(p) = EindWins(p + 1, 1)
            Next
            Array.Sort(Points, Gems) : Array.Reverse(Points) : Array.Reverse(Gems)
            Dim ms As Integer = 0, StartXX As Boolean = False, Tel1XX As Integer = 0, Found As Boolean = False
            Dim HigherXX As Boolean = False, LowerXX As Boolean = False, AreEquals As Boolean = False, FirstUpToMeXX As Boolean = False
            ' AreEquals marks a run of equal points in progress, StartXX marks its end, and ms is
            ' the first index the gathered run is written back to. Entries outside a run go
            ' straight to TeamPoints and TeamGems at their own index. Entries inside a run are
            ' gathered in NullArray and GemsNull.
            For p = 0 To Teller - 1
                If Found = True Then ms = p : Found = False
                If p < Teller - 1 Then
                    If p = 0 Then
                        If Points(p) = Points(p + 1) Then AreEquals = True
                    Else
                        If Points(p) > Points(p + 1) Then
                            HigherXX = True
                        Else
                            HigherXX = False
                        End If
                        If Points(p) < Points(p - 1) Then
                            LowerXX = True
                        Else
                            LowerXX = False
                        End If
                    End If
                End If
                If p > 0 Then
                    If AreEquals = False Then
                        If LowerXX = True And HigherXX = False Then AreEquals = True
                    Else
                        If LowerXX = False And HigherXX = True Then StartXX = True
                        If LowerXX = True And HigherXX = True Then AreEquals = False
                    End If
                End If
                If AreEquals = True Then
                    If StartXX = False Then
                        If LowerXX = True And HigherXX = False Then
                            If p > 2 And p - ms < 2 Then
                                If p < Teller - 1 Then ms = p
                            Else
                                If FirstUpToMeXX = False Then
                                    ms = p
                                End If
                                FirstUpToMeXX = True
                            End If
                        End If
                    Else
                        If LowerXX = False And HigherXX = True Then Found = True
                    End If
                Else
                    If p <> ms Then ms = p
                End If
                ' The last entry always closes whatever has been gathered, so a run at the end of
                ' the list is written back too.
                If p > 0 And p = Teller - 1 Then StartXX = True
                If StartXX = False And AreEquals = False Then ReDim NullArray(0) : ReDim GemsNull(0) : TeamPoints(p) = Points(p) : TeamGems(p) = Gems(p)
                If StartXX = True Or AreEquals = True Then
                    ' NullArray grows by one slot per entry; its slot 0 holds the 0 left by ReDim.
                    Tel1XX = NullArray.Count : ReDim Preserve NullArray(Tel1XX) : ReDim Preserve GemsNull(Tel1XX)
                    NullArray(Tel1XX) = Points(p) : GemsNull(Tel1XX) = Gems(p)
                End If
                If StartXX = True Then
                    ' The gathered entries are sorted by Gems, highest first, and copied from
                    ' index ms on. The zero in slot 0 sorts to the end when the run's Gems are
                    ' above zero, so copying Count - 1 entries leaves it out. Example: a run with
                    ' Gems 0.5 and 0.7 gathers {0, 0.5, 0.7}, sorts to {0.7, 0.5, 0} and writes
                    ' 0.7 then 0.5.
                    StartXX = False : Tel1XX = 0 : Dim k As Integer = ms
                    Array.Sort(GemsNull, NullArray) : Array.Reverse(GemsNull) : Array.Reverse(NullArray)
                    For m = 1 To NullArray.Count - 1
                        TeamPoints(k) = NullArray(Tel1XX) : TeamGems(k) = GemsNull(Tel1XX) : k += 1 : Tel1XX += 1
                    Next
                    ReDim NullArray(0) : ReDim GemsNull(0)
                End If
            Next
            '====================================================================== EE ===================================================================================================================================================
            For p = 0 To Teller - 1
                EindWins(p, 0) = EindWins(p + 1, 0) : EindWins(p, 1) = EindWins(p + 1, 1) : EindWins(p, 2) = EindWins(p + 1, 2)
            Next
            Dim FoundSeq(Teller) As Boolean
            Dim FinArray(Teller - 1, 1) As Integer
            Dim FoundHere As Boolean = False

            ' Each ranked pair of points and tie-break value is matched to the first unused
            ' EindWins row with the same values. FoundSeq marks used rows, so two players with
            ' identical values get different blocks. FinArray then holds the TBLines index for
            ' each rank.
            For p = 0 To Teller - 1
                FoundHere = False
                For f = 0 To Teller - 1
                    If FoundSeq(f) = False And TeamPoints(p) = EindWins(f, 0) Then
                        If TeamGems(p) = EindWins(f, 1) Then
                            If FoundHere = False Then
                                FinArray(p, 0) = EindWins(f, 2) : FinArray(p, 1) = EindWins(f, 2)
                                FoundSeq(f) = True : FoundHere = True
                            End If
                        End If
                    End If
                Next
            Next
            Dim TBLinesArray(Teller - 1) As String

            For X = 0 To Teller - 1
                TBLinesArray(X) = TBLines(FinArray(X, 0))  'wedstrijden naar gesorteerde plaats zetten voor tekst te tonen
            Next
            Dim Seiz As String = ""
            ' AfdrukTekst gets one block per rank from index 0, and its last slot stays Nothing. A
            ' blank line separates the blocks on screen.
            ReDim AfdrukTekst(Teller)
            For X = 0 To Teller - 1                      ' deze zet ook uitslagen uit in de array zodat ze kunnen afgedrukt worden
                If X < Teller Then TBLinesArray(X) += vbCrLf + vbCrLf
                Seiz += TBLinesArray(X)
                AfdrukTekst(X) = TBLinesArray(X)
            Next
            TextBox1.Text = Seiz
            TextBox1.Focus()
            TextBox1.Select(0, 0) ' eerste lijn van tekstvak zichtbaar maken
            TextBox1.ScrollToCaret()
            TextBox1.Focus()
            HideCaret(TextBox1.Handle)
            ' Printing is offered only when there is text to print.
            If TextBox1.Text = "" Then
                Afdrukken.Enabled = False
            Else
                Afdrukken.Enabled = True
            End If
            Application.DoEvents()
        Catch ex As Exception
            ' Any parse, format or file error lands here. The text built so far decides the print
            ' button, and CorruptFile tells the caller to report an unreadable file.
            If TextBox1.Text = "" Then
                Afdrukken.Enabled = False
            Else
                Afdrukken.Enabled = True
            End If
            CorruptFile = True
            Application.DoEvents()
            TextBox1.Focus()
            HideCaret(TextBox1.Handle)
        End Try
    End Sub

    ''' <summary>
    ''' A click opens the list, because typing in it is suppressed by the key handlers below.
    ''' </summary>
    Private Sub ComboBox1_Click(sender As Object, e As EventArgs) Handles ComboBox1.Click
        ComboBox1.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Goes back to the player list: Uitslagen gets a Cancel result, Spelers' BoardActionTimer is
    ''' started and this form closes.
    ''' </summary>
    Private Sub Spelerslijst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Spelerslijst.Click
        If DataLoaded = True Then
            Spelers.TopMost = True : Application.DoEvents() : Spelers.TopMost = False : Spelers.NoHideCarret = True : Uitslagen.DialogResult = Windows.Forms.DialogResult.Cancel : Application.DoEvents()
            Spelers.NoClikOnList = True : Spelers.BoardActionTimer.Start() : Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns to the results form. Unless Totaal is selected, Uitslagen.ComboBox1 gets this box's
    ''' index copied as is.
    ''' </summary>
    Private Sub NaarUitslagen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NaarUitslagen.Click
        If DataLoaded = True Then
            If ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then Uitslagen.ComboBox1.SelectedIndex = ComboBox1.SelectedIndex
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Ignored before Load has finished and while a key holds BlockComBox, so a held key does not
    ''' reload on every step.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If loaded = False Or BlockComBox = True Then Return
        DochangeComBoBox()
    End Sub

    ''' <summary>
    ''' Reloads for the current ComboBox1 entry. It clears the totals and reads either one date file
    ''' or, for Totaal, every .txt in Map, collecting the names of faulty files. It then runs
    ''' ReadData and shows only one kind of message. LockWindowUpdate keeps the form from repainting
    ''' until the new text is in place.
    ''' </summary>
    Sub DochangeComBoBox()
        Dim CFile As String = "", NFiles As Integer = 0 : CorruptFile = False : DataLoaded = False : Application.DoEvents()
        TextBox1.Cursor = Cursors.WaitCursor : LockWindowUpdate(Me.Handle)
        Dim IncorrectFile As Boolean = False, ReadCount As Integer = 0
        ' ReadData adds onto these arrays, so they must be cleared for each reload; ReDim sets
        ' every element back to 0.
        ReDim GemaakteBeurten(30) : ReDim GemaaktePunten(30) : ReDim Gemiddelde(30) : ReDim Matchen(30) : ReDim HoogsteReeks(30)
        ReDim Gewonnen(30) : ReDim Verloren(30) : ReDim Gelijk(30)
        wedstrijden = ""
        Dim line As String = "", Speeltext As String = "", CorruptFiles(1) As String
        Dim lineend As String = ""
        ' Option Compare Text makes this comparison, and the "totaal" test further down, ignore
        ' case.
        If ComboBox1.SelectedItem.trim(" ") = "Totaal" Then
            Dim diRoot As IO.DirectoryInfo = New IO.DirectoryInfo(Map)
            Dim files As IO.FileInfo() = diRoot.GetFiles("*.txt")
            Dim fiTarget As IO.FileInfo
            Dim Found As Boolean = False
            ' Every .txt file is read into the same wedstrijden string, so the totals cover all
            ' dates. A file's name is added to CorruptFiles when a header fails the test below, a
            ' figure row is too short, its last match has fewer than 4 lines, or reading it
            ' throws. Found stops further checks on a file once the header test has flagged it.
            For Each fiTarget In files
                If fiTarget.Name.EndsWith(".txt") Then
                    ReadCount = 0 : Found = False
                    Try
                        Using sr As StreamReader = New StreamReader(fiTarget.FullName)
                            CFile = IO.Path.GetFileNameWithoutExtension(fiTarget.Name)
                            Do While Not sr.EndOfStream
                                line = sr.ReadLine()
                                ReadCount += 1
                                If line.Length > 10 Then Speeltext = line.Substring(1, 10)
                                If Speeltext = "Wedstrijd" + ChrW(160) Then
                                    If Speeltext = "Wedstrijd" + ChrW(160) Then ReadCount = 0
                                    If Found = False Then
                                        ' A header fails when it is shorter than 14 characters,
                                        ' has no non-breaking space followed by "- ", or has that
                                        ' sequence followed by another non-breaking space or a
                                        ' second space.
                                        If (line.Length < 14) Or
                                        (line.Length > 13 And (InStr(line, ChrW(160) + "- ", CompareMethod.Text) = 0 Or
                                        InStr(line, ChrW(160) + "- " + ChrW(160), CompareMethod.Text) > 0 Or InStr(line, ChrW(160) + "-  ", CompareMethod.Text) > 0)) Then
                                            Found = True : NFiles += 1 : ReDim Preserve CorruptFiles(NFiles) : CorruptFiles(NFiles) = CFile
                                        End If
                                    End If
                                    ReadCount = 1
                                End If
                                wedstrijden += line + ChrW(27)
                                If Found = False Then
                                    If (ReadCount = 3 Or ReadCount = 4) And line.Length < 36 Then 'Indien <36 --> geen totaal doordat wedstrijd uitgesteld is
                                        IncorrectFile = True : Openfile = IO.Path.GetFileNameWithoutExtension(fiTarget.Name) : NFiles += 1
                                        ReDim Preserve CorruptFiles(NFiles) : CorruptFiles(NFiles) = CFile : lineend = CFile
                                    End If
                                End If
                            Loop
                            If Found = False Then
                                If ReadCount < 4 Then
                                    NFiles += 1 : ReDim Preserve CorruptFiles(NFiles) : CorruptFiles(NFiles) = CFile : IncorrectFile = True
                                    Openfile = IO.Path.GetFileNameWithoutExtension(fiTarget.Name) : lineend = CFile
                                End If
                            End If
                        End Using
                    Catch op As Exception
                        IncorrectFile = True : NFiles += 1 : ReDim Preserve CorruptFiles(NFiles) : CorruptFiles(NFiles) = CFile : lineend = CFile
                    End Try
                End If
            Next
        Else
            ' A single date reads only Map + date + ".txt". A missing file leaves wedstrijden
            ' empty, so ReadData finds no players.
            Openfile = "" : Openfile = Map & ComboBox1.SelectedItem & ".txt" : ReadCount = 0
            If IO.File.Exists(Openfile) Then ' bestaat het bestand wel ?
                CFile = ComboBox1.SelectedItem : lineend = CFile : CorruptFiles(1) = CFile
                Try
                    Using sr As StreamReader = New StreamReader(Openfile)
                        Do While Not sr.EndOfStream
                            line = sr.ReadLine()
                            ReadCount += 1
                            If line.Length > 10 Then Speeltext = line.Substring(1, 10)
                            If Speeltext = "Wedstrijd" + ChrW(160) Then
                                ReadCount = 0
                            End If
                            wedstrijden += line + ChrW(27)
                            ' Here the same dash test as in the Totaal branch is applied to the
                            ' first line after the header.
                            If ReadCount = 1 Then
                                If (line.Length < 14) Or (line.Length > 13 And (InStr(line, ChrW(160) + "- ", CompareMethod.Text) = 0 Or
                            InStr(line, ChrW(160) + "- " + ChrW(160), CompareMethod.Text) > 0 Or InStr(line, ChrW(160) + "-  ", CompareMethod.Text) > 0)) Then
                                    IncorrectFile = True
                                End If
                            End If
                            If (ReadCount = 3 Or ReadCount = 4) And line.Length < 36 Then 'Indien <36 --> geen totaal doordat wedstrijd uitgesteld is
                                IncorrectFile = True
                                Openfile = IO.Path.GetFileNameWithoutExtension(Openfile)
                            End If
                        Loop
                        If ReadCount < 4 Then
                            IncorrectFile = True : NFiles += 1
                            Openfile = IO.Path.GetFileNameWithoutExtension(Openfile)
                        End If
                    End Using
                Catch op As Exception
                    NFiles += 1 : IncorrectFile = True
                End Try
            End If
        End If 'If Me.ComboBox1.SelectedItem.trim(" ") = "Totaal" Then
        If wedstrijden.Length > 0 Then wedstrijden.Remove(wedstrijden.Length - 1)

        ReadData()
        TextBox1.Cursor = Spelers.cur : DataLoaded = True : LockWindowUpdate(0)
        Dim FontString As String = ComboBox1.Text.Trim(" "c)
        ' CorruptFile comes from ReadData. With no faulty file names collected, the general
        ' unreadable message is shown; otherwise one dialog is shown per name in CorruptFiles,
        ' starting at index 1.
        If CorruptFile = True Then
            If NFiles = 0 Then
                Dialog1.Label1.Text = FontString + " in " + Spelers.SpelsoortNaam + " is onleesbaar"
                Dialog1.ShowDialog()
                Dialog1.Dispose()
            End If
            For x = 1 To NFiles
                Dialog1.Label1.Text = CorruptFiles(x) + "   in de map " + Spelers.SpelsoortNaam + " bevat fouten"
                Dialog1.ShowDialog()
                Dialog1.Dispose()
            Next
            HideCaret(TextBox1.Handle)
            Return
        End If
        ' Clears the text so the totals of an incomplete selection are not shown. lineend holds
        ' the name of the last file found incomplete.
        If IncorrectFile = True Then
            TextBox1.Text = ""
            Dialog1.Label1.Text = "Er ontbreken gegevens voor wedstrijddatum " + lineend
            Dialog1.ShowDialog()
            Dialog1.Dispose()
            HideCaret(TextBox1.Handle)
            Return
        End If
        If NameAFound = False And NameBFound = False Then
            If FontString = "totaal" Then
                Dialog1.Label1.Text = "Geen enkele speler van de gevonden matchen staat in de spelerslijst"
            Else
                Dialog1.Label1.Text = "Geen enkele speler van de wedstrijden gespeeld op " + FontString + " staat in de spelerslijst"
            End If
            Dialog1.ShowDialog()
            Dialog1.Dispose()
            HideCaret(TextBox1.Handle)
            Return
        End If
        HideCaret(TextBox1.Handle)
    End Sub

    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        ' Removes any selection after each key, so no text stays highlighted.
        TextBox1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Handles navigation keys before the controls see them; returning True consumes the key.
    ''' PageDown and PageUp jump to Totaal and to index 0 and reload at once. Right and Left step
    ''' one entry and start ComboboxTimer for key repeat, and the reload for such a step waits for
    ''' Me_KeyUp. Up and Down scroll the text one line, and Home, End and F5 are swallowed.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        HideCaret(TextBox1.Handle)
        Select Case keyData
            Case Keys.Next    ' PageDown
                If BlockComBox = False And ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then
                    BlockComBox = True
                    ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1 : DochangeComBoBox()
                End If
                Return True
            Case Keys.Prior    ' PageUp
                If BlockComBox = False And ComboBox1.SelectedIndex > 0 Then
                    BlockComBox = True
                    ComboBox1.SelectedIndex = 0 : DochangeComBoBox()
                End If
                Return True
            ' Right moves toward index 0 and wraps from index 0 to Totaal with an immediate
            ' reload. While BlockComBox is set, the key falls through to Return False.
            Case Keys.Right
                If BlockComBox = False Then
                    CountDown = True
                    BlockComBox = True
                    If ComboBox1.SelectedIndex = 0 Then
                        ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
                        DochangeComBoBox()
                        Application.DoEvents()
                        Return True
                    ElseIf ComboBox1.SelectedIndex > 0 Then
                        ComboBox1.SelectedIndex = ComboBox1.SelectedIndex - 1
                        ComboboxTimer.Start()
                        Application.DoEvents()
                        Return True
                    End If
                End If
            ' Left mirrors Right: it moves toward the end of the list and wraps from Totaal to
            ' index 0.
            Case Keys.Left
                If BlockComBox = False Then
                    BlockComBox = True : CountDown = False
                    If ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1 Then
                        ComboBox1.SelectedIndex = 0
                        DochangeComBoBox()
                        Application.DoEvents()
                        Return True
                    ElseIf ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then
                        ComboBox1.SelectedIndex = ComboBox1.SelectedIndex + 1
                        ComboboxTimer.Start()
                        Application.DoEvents()
                        Return True
                    End If
                End If
            Case Keys.Up
                GoUp()
                Return True
            Case Keys.Down
                GoDown()
                Return True
            Case Keys.Home
                Return True
            Case Keys.End
                Return True
            Case Keys.F5
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Other shortcuts, active only after data is loaded and never for F5. F1 or Ctrl+1 opens help,
    ''' A or Enter prints, and NumPad 3, 9, 4 and 6 act like PageDown, PageUp, Left and Right but
    ''' without wrapping. Minus or ] closes with Uitslagen's result set to Cancel, Backspace, F6 or
    ''' 6 return to Uitslagen, and NumPad 2 and 8, Escape, Shift and B scroll.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode <> Keys.F5 And DataLoaded = True Then
            If e.KeyCode = Keys.ControlKey Then ContKey = True
            '--------------------------------------------------------------------------------------- Naar Help ---------------------------------------------------------------------------------
            If e.KeyCode = Keys.F1 Or (ContKey = True And e.KeyCode = Keys.D1) Then
                Help.DoNot = True
                ' After help closes, the mouse pointer is put in the horizontal middle of the text
                ' box, 56 scaled units below its top.
                Help.ShowDialog() : SetCursorPos(TextBox1.Left + (TextBox1.Width / 2), TextBox1.Top + (56 * Spelers.Verhv))
                Help.Dispose() : Me.TopMost = True : Application.DoEvents() : Me.TopMost = False : Exit Sub
            End If
            If e.KeyCode = Keys.A Or e.KeyCode = Keys.Enter Then
                Afdrukdatum = ComboBox1.Text
                Afdrukkentotalen.ShowDialog() : Afdrukkentotalen.Dispose()
            End If
            If e.KeyCode = Keys.NumPad3 Then
                If BlockComBox = False And ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then
                    BlockComBox = True
                    ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1 : DochangeComBoBox() : Exit Sub
                End If
            ElseIf e.KeyCode = Keys.NumPad9 Then
                If BlockComBox = False And ComboBox1.SelectedIndex > 0 Then
                    BlockComBox = True
                    ComboBox1.SelectedIndex = 0 : DochangeComBoBox() : Exit Sub
                End If
            ElseIf e.KeyCode = Keys.NumPad4 And BlockComBox = False Then
                BlockComBox = True : CountDown = False
                If ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then
                    ComboBox1.SelectedIndex = ComboBox1.SelectedIndex + 1 : ComboboxTimer.Start()
                    Application.DoEvents() : Exit Sub
                End If
            ElseIf e.KeyCode = Keys.NumPad6 And BlockComBox = False Then
                CountDown = True : BlockComBox = True
                If ComboBox1.SelectedIndex > 0 Then
                    ComboBox1.SelectedIndex = ComboBox1.SelectedIndex - 1
                    ComboboxTimer.Start()
                    Application.DoEvents() : Exit Sub
                End If
            ElseIf (e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus Or e.KeyCode = Keys.OemCloseBrackets) Then
                Uitslagen.DialogResult = Windows.Forms.DialogResult.Cancel : Me.Close() : Application.DoEvents() : Exit Sub
            ElseIf e.KeyCode = Keys.Back Or e.KeyCode = Keys.F6 Or e.KeyCode = Keys.D6 Then
                ' As for the NaarUitslagen button, the index of the Totaal entry is not copied.
                If ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then
                    Uitslagen.ComboBox1.SelectedIndex = ComboBox1.SelectedIndex
                End If
                Me.Close()
            End If
            If e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.Escape Or e.KeyCode = Keys.ShiftKey Then GoDown()
            If e.KeyCode = Keys.B Or e.KeyCode = Keys.NumPad8 Then GoUp()
        End If
    End Sub
    ''' <summary>
    ''' Releasing a key ends a held step. BlockComBox and ContKey are cleared, and if ComboboxTimer
    ''' was running it is stopped and the entry reached is loaded once.
    ''' </summary>
    Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F5 Then Exit Sub
        ContKey = False
        BlockComBox = False
        If ComboboxTimer.Enabled = True Then
            ComboboxTimer.Stop()
            DochangeComBoBox()
        End If
    End Sub

    Private Sub TextBox1_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox1.MouseWheel
        ' Windows' text box itself scrolls the lines of the mouse setting toward the wheel, Mono's 15 pixels.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then SendMessage(TextBox1.Handle, &HB6, 0, Math.Sign(-e.Delta) * SystemInformation.MouseWheelScrollLines)
        ' Scrolls one more line with EM_LINESCROLL (&HB6): in GoDown's direction for a positive
        ' Delta, and in GoUp's direction otherwise.
        If e.Delta > 0 Then
            SendMessage(TextBox1.Handle, &HB6, 0, 1)
        Else
            SendMessage(TextBox1.Handle, &HB6, 0, -1)
        End If
    End Sub

    ''' <summary>
    ''' EM_LINESCROLL with lParam -1 scrolls the text box by one line; GoDown sends +1 for the other
    ''' direction.
    ''' </summary>
    Sub GoUp()
        SendMessage(TextBox1.Handle, &HB6, 0, -1)
    End Sub

    Sub GoDown()
        SendMessage(TextBox1.Handle, &HB6, 0, 1)
    End Sub

    ''' <summary>
    ''' Repeats the step of a held Right or Left key while it stays down. These changes do not
    ''' reload, since BlockComBox is set, and at either end of the list a tick does nothing.
    ''' </summary>
    Private Sub comboboxTimer_Tick(sender As Object, e As EventArgs) Handles ComboboxTimer.Tick
        If CountDown = False Then
            If ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then
                ComboBox1.SelectedIndex = ComboBox1.SelectedIndex + 1 : Return
            End If
        Else
            If ComboBox1.SelectedIndex > 0 Then
                ComboBox1.SelectedIndex = ComboBox1.SelectedIndex - 1 : Return
            End If
        End If
    End Sub

    Private Sub Versturen_Click(sender As Object, e As EventArgs) Handles Versturen.Click
        ' ExcelSendFile holds the path of the current .csv only while VerstuurEmail is open.
        If DataLoaded = True Then
            VerstuurEmail.SendTotal = True
            ExcelSendFile = ExcelBestand
            VerstuurEmail.ShowDialog()
            HideCaret(TextBox1.Handle)
            VerstuurEmail.Dispose()
            ExcelSendFile = ""
        End If
    End Sub

    Private Sub TotalenScherm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Hides the caret again each time the form is activated.
        HideCaret(TextBox1.Handle)
    End Sub

    Private Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyDown
        ' Typing in the date list is suppressed, so only clicks and the form's own keys change the
        ' selection.
        e.SuppressKeyPress = True
        e.Handled = True
    End Sub

    Private Sub ComboBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBox1.KeyPress
        e.Handled = True
    End Sub

    Private Sub Afdrukken_Click(sender As Object, e As EventArgs) Handles Afdrukken.Click
        ' Afdrukdatum passes the selected date text to Afdrukkentotalen, as the A and Enter keys
        ' do.
        Afdrukdatum = ComboBox1.Text
        Afdrukkentotalen.ShowDialog() : Afdrukkentotalen.Dispose()
    End Sub

    Private Sub ComboBox1_ComboBox1(sender As Object, e As EventArgs) Handles ComboBox1.DropDownClosed
        ' After the list closes, focus returns to the text box with its caret hidden.
        TextBox1.Focus()
        HideCaret(TextBox1.Handle)
    End Sub

    ''' <summary>
    ''' Under Mono a dialog of the totals disables it while it is open and leaves the keyboard with no control when it
    ''' closes: the control that had the keys takes them back (posted: Mono enables the controls after this event).
    ''' </summary>
    Private Sub TotalenScherm_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        If Enabled And Visible Then BeginInvoke(New MethodInvoker(Sub() If ActiveControl IsNot Nothing Then ActiveControl.Focus() Else Focus()))
    End Sub
    End Class
