' Shows the results of one match date: Load lists the date-named .txt files of a data folder in
' ComboBox1, newest first, and each selected file is shown line by line in TextBox1, checked for
' its expected layout and turned into a semicolon-separated CSV written under an Excel results
' folder. Load parses the first date itself and only then sets Loaded; after that DochangeComBoBox
' reloads on selection changes, while a held arrow or numpad key steps through dates with
' ComboboxTimer under BlockComBox and CountDown and loads on release. DataLoaded is False during a
' load and keeps the buttons and form keys from acting. Right-clicking the date deletes its files;
' right-clicking a match header shows its score sheet, deletes the match by rewriting the data
' file through a temp copy, or writes marker files and starts Spelers.HerstartTimer. Win32 calls
' freeze drawing during reloads, hide the text box caret and scroll the box.
Option Compare Text
Option Explicit On
Imports System.Globalization
Imports r = System.Windows.Forms
Imports System.IO
''' <summary>
''' Form state lives in fields shared by Load, DochangeComBoBox and the event handlers; the parse
''' fields NaamA to Secondname are rewritten at each match header and only mean something while a
''' file is being read.
''' </summary>
Public Class Uitslagen
    Dim culture As New CultureInfo("nl-BE")
    Private Contrk As Boolean = False
    Private OphaalMap As String = ""
    Private OpenWedstrijdVerloop As Boolean = False
    Private Textboxwedstrijden As String()
    Private SingleClick As Boolean = False
    ''' <summary>
    ''' NaamA, Naamb, PuntenA and PuntenB come from a tab part holding NBSP characters: the text
    ''' before the first NBSP, the text after it less two characters, and the third NBSP part split
    ''' on "-". They are cleared at each match header.
    ''' </summary>
    Private NaamA As String = ""
    Private Naamb As String = ""
    Private PuntenA As String = ""
    Private PuntenB As String = ""
    Private IsName As Boolean = False
    Private Firstname As Boolean = False
    Private Secondname As Boolean = False
    ''' <summary>
    ''' Path of the CSV last written for the selected date; the date delete in ComboBox1_MouseDown
    ''' removes this file, so it has to belong to the date shown.
    ''' </summary>
    Friend ExcelUitslagbestand As String = ""
    ''' <summary>
    ''' Folder for the CSV files, set in Load and created there when missing; it ends with a
    ''' backslash so the date text and ".csv" can be appended directly.
    ''' </summary>
    Private ExcelOpslag As String = ""
    ''' <summary>
    ''' CSV text built up while a file is read; it is reset at the start of each load and written as
    ''' a whole afterwards.
    ''' </summary>
    Private ExcelUitslag As String = ""
    ''' <summary>
    ''' Set while a navigation key is down so that the index changes it causes do not each start a
    ''' reload through SelectedIndexChanged; Me_KeyUp clears it.
    ''' </summary>
    Private BlockComBox As Boolean = False
    ''' <summary>
    ''' Direction for ComboboxTimer: True steps toward index 0, the newest date, False toward the
    ''' end of the list, the oldest.
    ''' </summary>
    Private CountDown As Boolean = False
    ''' <summary>
    ''' False while a load runs. Sluiten, Afdrukken, UitslagVersturen and the form's KeyDown do
    ''' nothing and Totalen only shows a message until it is True again, because the DoEvents calls
    ''' inside a load can run their events.
    ''' </summary>
    Private DataLoaded As Boolean = False
    ''' <summary>
    ''' Set after each load: True when TextBox1 holds fewer than 5 characters.
    ''' </summary>
    Friend Noresult As Boolean = False

    ''' <summary>
    ''' Folder of the date files, taken from Spelers.WedstrijdOpslagSubMap in Load; a file path is
    ''' this folder plus the date text plus ".txt".
    ''' </summary>
    Private DataMap As String = ""
    ''' <summary>
    ''' False until Load has finished its own first load, so the SelectedIndex it sets does not also
    ''' start DochangeComBoBox.
    ''' </summary>
    Private Loaded As Boolean = False
    Private Key As Byte = 0
    Private BottomLinePos As Integer = 0
    Private TBLineheight As Integer = 0
    ''' <summary>
    ''' Full path of the date file last loaded; the delete paths remove or rewrite this file, so it
    ''' has to match the date selected.
    ''' </summary>
    Friend Openfile As String = ""
    ''' <summary>
    ''' Date text of the loaded file, shown in the "bevat fouten" message.
    ''' </summary>
    Private CurrentFile As String = ""
    Friend ComboBoxText As String
    Friend Competitie As String = ""
    ''' <summary>
    ''' Dates as yyyy/MM/dd strings with index 0 left as Nothing and the dates ascending from index
    ''' 1; Load and the date delete both leave it in this layout.
    ''' </summary>
    Friend Dates As String()
    ''' <summary>
    ''' The caret comes back when the text box gets focus again, so HideCaret is repeated after
    ''' dialogs, on activation and when the drop-down closes.
    ''' </summary>
    Private Declare Function HideCaret Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    ''' <summary>
    ''' The locked window is not redrawn until LockWindowUpdate(Nothing) is called, so each lock
    ''' here has to be followed by an unlock or the form stays frozen.
    ''' </summary>
    Declare Function LockWindowUpdate Lib "user32" _
             (ByVal hWnd As IntPtr) As Boolean
    ''' <summary>
    ''' Called with message 182 on TextBox1 only: GoUp passes lParam -1, GoDown passes 1, and the
    ''' mouse wheel handler passes either sign and, under Mono, a multiple of the wheel scroll
    ''' setting.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias _
           "SendMessageA" (ByVal handle As IntPtr, ByVal wMsg As Integer,
           ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Measures with a Graphics for the screen (window handle zero), so it does not depend on the
    ''' text box being shown; the SizeF comes back as Object and the loads read its width
    ''' late-bound.
    ''' </summary>
    Public Function MeasureString(input As String, Fontn As Font)
        Using gr As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            Return gr.MeasureString(input, Fontn)
        End Using
    End Function
    ''' <summary>
    ''' Reloads only after Load has finished and while no navigation key holds BlockComBox; key
    ''' navigation loads the date it reaches on key release instead.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Loaded = True And BlockComBox = False Then
            DochangeComBoBox()
        End If
    End Sub
    Public Sub DochangeComBoBox()
        TextBox1.Cursor = Cursors.WaitCursor
        DataLoaded = False
        Application.DoEvents()
        SetCursorPos(Spelers.ResH - (60 * Spelers.Verhh), 100 * Spelers.Verhh)
        ' Drawing of the form stays frozen until the text has been scrolled back to the top, so
        ' the box is not repainted for each appended line.
        LockWindowUpdate(Me.Handle)
        Dim lijn As String = ""
        Dim datakolom As String = ""
        Dim lijncount As Integer = 0
        Dim Datafout As Boolean = False
        ExcelUitslag = ""
        Openfile = ""
        ' The combo box text is the date in the file name's own form, so this rebuilds the path
        ' Load found; when the file is missing, TextBox1 keeps the previous date's text and
        ' nothing inside the If runs.
        Openfile = DataMap & ComboBox1.SelectedItem & ".txt"
        Dim gevonden As Boolean = False
        If File.Exists(Openfile) Then
            CurrentFile = Me.ComboBox1.SelectedItem
            ComboBoxText = Me.ComboBox1.SelectedItem
            TextBox1.Text = ""
            Try
                Firstname = False
                Secondname = False
                ' An exception while reading or splitting, such as a part with NBSPs but no third
                ' NBSP part, or a score without "-", sets Datafout in the Catch below and stops
                ' reading.
                Using Reader As New StreamReader(Openfile)
                    While Reader.Peek > -1
                        lijn = Reader.ReadLine
                        lijncount += 1
                        If lijn.Length > 10 Then datakolom = lijn.Substring(1, 10)
                        ' Characters 1 to 10 must be "Wedstrijd" followed by NBSP. Option Compare
                        ' Text makes this = case-insensitive. datakolom keeps its last value when
                        ' a line has 10 characters or fewer.
                        If datakolom = "Wedstrijd" & ChrW(160) Then
                            'hier wordt voor elke nieuwe wedstrijd informatie ingevuld waarvan nog geen deel van in de lijst staat
                            NaamA = ""
                            Naamb = ""
                            PuntenA = ""
                            PuntenB = ""
                            IsName = False
                            ' gevonden is set after each line read, so the club, game type and
                            ' date rows head the CSV only when the file's very first line is a
                            ' match header.
                            If Not gevonden Then
                                ExcelUitslag &= "Clubnaam;" & Spelers.Club & vbNewLine &
                                "Speelwijze;" & Spelers.SpelsoortNaam & vbNewLine &
                                "Wedstrijddatum;" & ComboBox1.Text & vbNewLine & vbNewLine
                            End If
                            Dim woorden = lijn.Split(ChrW(160))
                            woorden(1) = woorden(1).Trim({" "c})
                            ExcelUitslag &= "Wedstrijd;" & woorden(1) & vbNewLine
                            lijncount = 0
                            Firstname = True
                            Secondname = True
                            PuntenA = ""
                            PuntenB = ""
                        End If
                        gevonden = True
                        If lijncount = 1 Then
                            Dim size As Decimal = 0
                            Do While MeasureString(lijn, Me.TextBox1.Font).width > TextBox1.Width - 20
                                size = Me.TextBox1.Font.Size - 0.1
                                Me.TextBox1.Font = New Font(TextBox1.Font.Name, Convert.ToSingle(size))
                            Loop
                            If lijn.Length < 14 Or (lijn.Length > 13 And (InStr(lijn, ChrW(160) & "- ", vbTextCompare) = 0 Or InStr(lijn, ChrW(160) & "- " & ChrW(160), vbTextCompare) > 0 Or InStr(lijn, ChrW(160) & "-  ", vbTextCompare) > 0)) Then
                                Datafout = True
                            End If
                        End If
                        ' Each line read is shown as it is, header included, whatever the checks
                        ' decide; a file with Datafout is cleared from the box only after reading
                        ' ends.
                        Me.TextBox1.AppendText(lijn & vbCrLf)
                        If (lijncount = 3 Or lijncount = 4) And lijn.Length < 36 Then
                            Datafout = True
                        End If
                        ' Once Datafout is set no more CSV cells are added, but lines are still
                        ' read and shown.
                        If lijncount > 0 And Datafout = False Then
                            If lijncount = 2 Then
                                lijn &= vbTab & "Mpnt"
                            End If
                            Dim woorden = lijn.Split(vbTab)
                            For Each woord As String In woorden
                                Dim namen = woord.Split(ChrW(160))
                                ' Any part holding an NBSP, on any line after the header, refills
                                ' the name and score fields.
                                If namen.Length > 1 Then
                                    IsName = True
                                    NaamA = namen(0)
                                    Naamb = namen(1)
                                    ' For a part "X<NBSP>- Y<NBSP>5 - 3" this gives NaamA "X" and
                                    ' Naamb "Y", and the third part "5 - 3" gives PuntenA "5" and
                                    ' PuntenB "3" after trimming.
                                    Naamb = Naamb.Remove(0, 2)
                                    Dim punten = namen(2).Split("-")
                                    punten(0) = punten(0).Trim({" "c})
                                    punten(1) = punten(1).Trim({" "c})
                                    PuntenA = punten(0)
                                    PuntenB = punten(1)
                                End If
                                ' In the CSV, NBSPs become spaces and trailing spaces are dropped.
                                woord = woord.Replace(ChrW(160), " ")
                                woord = woord.TrimEnd({" "c})
                                'In resultaatblad regel 3 naam A
                                If lijncount = 3 Then
                                    If Firstname = True Then
                                        Firstname = False
                                        'Clubnaam eerste       Excel                     'In Resultaatblad regel 2
                                        ExcelUitslag &= NaamA & ";"
                                    Else
                                        ExcelUitslag &= woord & ";"
                                    End If
                                End If
                                'In resultaatblad regel 4 naam B
                                If lijncount = 4 Then
                                    If Secondname = True Then
                                        Secondname = False
                                        'Clubnaam eerste       Excel                     'In Resultaatblad regel 2
                                        ExcelUitslag &= Naamb & ";"
                                    Else
                                        ExcelUitslag &= woord & ";"
                                    End If
                                End If
                                'Schrijf alle seriedata van het wedstrijdblad
                                If lijncount < 3 Then
                                    ExcelUitslag &= woord & ";"
                                End If
                            Next
                            If lijncount = 3 Then
                                ExcelUitslag &= PuntenA & ";"
                            End If
                            If lijncount = 4 Then
                                ExcelUitslag &= PuntenB & ";"
                            End If
                            '→ Naam A → Naam B → punten A → punten B → punten A → punten B →
                            '→ Naam A → Naam B → punten A → punten B → punten A → punten B →
                            'Regel2        Regel3        Regel 4        Regel 5        Regel 6        Regel 7        Regel 8
                            'Een enter op het eind van alle seriedata: moet op regel 9 staan

                            ExcelUitslag &= vbNewLine
                        End If

                    End While
                    ' lijncount still counts from the last header, so the last match in the file
                    ' must be followed by at least 4 lines.
                    If lijncount < 4 Then
                        Datafout = True
                    End If
                End Using
            Catch ex As Exception
                Datafout = True
            End Try
        End If
        TextBox1.Focus()
        ' With fewer than 5 lines in the box, Afdrukken and Totalen are disabled and no CSV is
        ' written.
        If TextBox1.Lines.Length < 5 Then
            Afdrukken.Enabled = False
            Totalen.enabled = False
        Else
            Afdrukken.Enabled = True
            Totalen.enabled = True
            ExcelUitslagbestand = ExcelOpslag & ComboBox1.Text & ".csv"
            Spelers.SetAttribNormal(ExcelOpslag & ComboBox1.Text & ".csv")
            Application.DoEvents()
            ' The whole CSV is rewritten as UTF-8 without a byte order mark. This happens before
            ' Datafout is checked below. Write errors are ignored, as in Load.
            Try
                Using writer As New StreamWriter(ExcelOpslag & ComboBox1.Text & ".csv")
                    writer.Write(ExcelUitslag)
                End Using
            Catch
            End Try
        End If
        ' Scrolls back to the first line before drawing is unfrozen, so the box opens at the top.
        TextBox1.Select(0, 0)
        TextBox1.ScrollToCaret()
        Application.DoEvents()
        LockWindowUpdate(Nothing)
        If TextBox1.TextLength < 5 Then
            Noresult = True
        Else
            Noresult = False
        End If
        TextBox1.Cursor = Spelers.cur
        ' Noresult was set from the text before it is cleared here, so a file with Datafout leaves
        ' an empty box while Noresult can stay False.
        If Datafout = True Then
            TextBox1.Text = ""
            Dialog1.Label1.Text = "Bestand voor wedstrijddatum " & CurrentFile & " bevat fouten"
            Dialog1.ShowDialog()
            Dialog1.Dispose()
        End If
        ' Set only at the very end, after the error dialog has closed.
        DataLoaded = True
        HideCaret(TextBox1.Handle)
    End Sub
    Private Sub Uitslagen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mono has no window manager here to maximize the form: it gets the screen's size before it is laid out.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Bounds = Screen.PrimaryScreen.Bounds

        'Load everything on screen

        ComboBox1.ContextMenu = New ContextMenu
        DataMap = Spelers.WedstrijdOpslagSubMap
        ' List 10 keeps its CSV files in a "Sets" folder; other lists use a folder named after
        ' Spelers.SpelsoortNaam.
        If Spelers.LijstNummer = 10 Then
            ExcelOpslag = Spelers.WedstrijdOpslagMap & "Excel\Uitslagen\" & "Sets\"
        Else
            ExcelOpslag = Spelers.WedstrijdOpslagMap & "Excel\Uitslagen\" & Spelers.SpelsoortNaam & "\"
        End If
        If Not Directory.Exists(ExcelOpslag) Then
            Directory.CreateDirectory(ExcelOpslag)
        End If
        Me.TextBox1.BackColor = Color.FromArgb(0, 0, 40)
        Me.TextBox1.ForeColor = Color.Yellow
        '   Fontsize knoppen bepalen
        Dim Text As String = ""
        ' Button font size is half of 50 times Spelers.Verhh, rounded down: Verhh 1.5 gives
        ' Floor(37.5) = 37 points.
        Dim Fontsiz As Integer = Math.Floor(50 * Spelers.Verhh * 0.5)
        'Position and size TextBox Results
        With Sluiten
            ' Top is scaled twice, here and by the Top *= Verhh below: with Verhh 2 it becomes 10
            ' and then 20.
            .Top = 5 * Spelers.Verhh
            .Left = 10 * Spelers.Verhh
            .Width = 200 * Spelers.Verhh
            .Height = 50 * Spelers.Verhv
            .Font = New Font(Me.Sluiten.Font.Name, Fontsiz, FontStyle.Regular)
            .Top *= Spelers.Verhh
        End With
        ' Totalen, Afdrukken and UitslagVersturen copy Sluiten's width and font and are placed
        ' left to right after it with gaps of 10 * Verhh.
        With Totalen
            .Top = 5 * Spelers.Verhh
            .Left = Sluiten.Right + 10 * Spelers.Verhh
            .Width = Sluiten.Width
            .Height = 50 * Spelers.Verhv
            .Font = Sluiten.Font
            .Top *= Spelers.Verhh
            .Cursor = Spelers.cur
        End With

        With Afdrukken
            .Top = 5 * Spelers.Verhh
            .Left = Totalen.Right + 10 * Spelers.Verhh
            .Width = Sluiten.Width
            .Height = 50 * Spelers.Verhv
            .Font = Sluiten.Font
            .Top *= Spelers.Verhh
        End With

        With UitslagVersturen
            .Top = 5 * Spelers.Verhh
            .Left = Afdrukken.Right + 10 * Spelers.Verhh
            .Width = Sluiten.Width
            .Height = 50 * Spelers.Verhv
            .Font = Sluiten.Font
            .Top *= Spelers.Verhh
        End With
        Dim hoogte As Integer = Math.Floor(35 * Spelers.Verhh)
        With TextBox1
            .Text = ""
            .Top = Sluiten.Bottom + 5 * Spelers.Verhh
            .Font = New Font(TextBox1.Font.Name, hoogte, FontStyle.Regular)
            .Left = Sluiten.Left
            ' The text box reaches from just under the buttons to 15 * Verhh above Spelers.ResV
            ' and is the form's width less 20 * Verhh.
            .Height = Spelers.ResV - (Sluiten.Bottom) - (15 * Spelers.Verhh)
            .Width = Me.Width - (20 * Spelers.Verhh)
        End With
        With ComboBox1
            .Font = Sluiten.Font
            ' The combo box is 185 * Verhh plus a scroll bar width wide and right-aligned with the
            ' text box; LijstKeuze then fills the space between UitslagVersturen and it, less 20 *
            ' Verhh.
            .Width = 185 * Spelers.Verhh + SystemInformation.VerticalScrollBarWidth
            .Left = TextBox1.Right - ComboBox1.Width
            .Height = Sluiten.Height
            .Top = Sluiten.Top + 3 * Spelers.Verhh
        End With

        With LijstKeuze
            .Top = 5 * Spelers.Verhh
            .Left = UitslagVersturen.Right + 10 * Spelers.Verhh
            .Width = ComboBox1.Left - UitslagVersturen.Right - 20 * Spelers.Verhh
            .Height = 50 * Spelers.Verhv
            .Font = Sluiten.Font
            .Top = Sluiten.Top
            .Cursor = Spelers.cur
            .Text = "Uitslagen " & Spelers.Onderdeel
        End With
        Application.DoEvents()
        ' The form and its top-level controls show the wait cursor while the list is built; the
        ' end of Load sets Spelers.cur back on them.
        Me.Cursor = Cursors.WaitCursor
        For Each ctl As Control In Me.Controls
            ctl.Cursor = Cursors.WaitCursor
        Next
        LockWindowUpdate(Me.Handle)
        Opacity = 100
        Application.DoEvents()
        Dim a As SizeF
        Dim line_height As Integer
        Using gr = TextBox1.CreateGraphics()
            a = gr.MeasureString("A", TextBox1.Font)
            line_height = CInt(a.Height)
        End Using
        Dim num_lines As Integer =
            CInt(Math.Floor(
                CDbl(TextBox1.Height) /
                CDbl(line_height)))

        'Laden van de lijst met wedstrijden
        '============================================================================================================
        'Op combobox werd als eerste tekst toegekend
        'Deze routine initaliliseerd de lijst in het scherm
        '============================================================================================================
        Dim gevonden As Boolean = False
        Dim Rindex As Integer = 1
        Dim Datakolommen(0)
        Dim Datafout As Boolean = False
        ' When the folder is missing or has no usable date file, the combo box shows " Geen data",
        ' a message names the list and Totalen is disabled.
        If Directory.Exists(DataMap) Then
            Try
                'Vul de lijst met wedstrijdbestanden in een lijst 
                Dim files() As String = Directory.GetFiles(DataMap, "*.txt")
                For Each Text In files
                    If Text.EndsWith(".txt") Then
                        'Haal de datum uit de lijst
                        Text = Path.GetFileNameWithoutExtension(Text)
                        ' A name counts when the current culture parses it as a date and it splits
                        ' into exactly three parts on "-"; the parts are stored reversed with "/",
                        ' so day-month-year names with two-digit day and month sort by date.
                        If IsDate(Text) Then

                            Dim woord = Text.Split("-")
                            If woord.Length = 3 Then
                                ' Rindex starts at 1 and Dates is resized to Rindex, so dates fill
                                ' index 1 upward and index 0 stays Nothing: three files give
                                ' Rindex 4 and a four-element array.
                                Rindex += 1
                                gevonden = True
                                Array.Resize(Dates, Rindex)
                                Dates(Rindex - 1) = woord(2) & "/" & woord(1) & "/" & woord(0)
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception
                gevonden = False
            End Try
            ' Array.Sort keeps the Nothing at index 0, since it sorts before any string, so the
            ' loop from Rindex - 1 down to 1 adds the newest date first.
            If gevonden Then
                'sort array
                'Voeg de datums uit de array toe in de combobox
                Array.Sort(Dates)
                'Start met de meest recent datum
                For i = Rindex - 1 To 1 Step -1
                    Dim datum As String = ""
                    Dim D As String() = Dates(i).Split("/")
                    ' The parts are reversed back, so the item text has the file name's own order
                    ' and DataMap & item & ".txt" finds the file again.
                    datum = D(2) & "-" & D(1) & "-" & D(0)
                    ComboBox1.Items.Add(datum)
                Next

                'Open het eerste file
                ComboBox1.SelectedIndex = 0
                Application.DoEvents()
                Text = DataMap & ComboBox1.SelectedItem & ".txt"
                ComboBoxText = Me.ComboBox1.SelectedItem
                Openfile = Text


                Dim lijn As String = ""
                Dim datakolom As String = ""
                Dim lijncount As Integer = 0
                ' KopGeschreven does the job gevonden does in DochangeComBoBox, since gevonden
                ' here already records that dates were found.
                Dim KopGeschreven As Boolean = False
                ExcelUitslag = ""

                IsName = False

                If File.Exists(Openfile) Then
                    CurrentFile = Me.ComboBox1.SelectedItem
                    ComboBoxText = Me.ComboBox1.SelectedItem
                    TextBox1.Text = ""
                    Try
                        Firstname = False
                        Secondname = False
                        Using Reader As New StreamReader(Openfile)
                            While Reader.Peek > -1
                                lijn = Reader.ReadLine
                                lijncount += 1
                                If lijn.Length > 10 Then datakolom = lijn.Substring(1, 10)
                                If datakolom = "Wedstrijd" & ChrW(160) Then
                                    'hier wordt voor elke nieuwe wedstrijd informatie ingevuld waarvan nog geen deel van in de lijst staat
                                    NaamA = ""
                                    Naamb = ""
                                    PuntenA = ""
                                    PuntenB = ""
                                    IsName = False
                                    If Not KopGeschreven Then
                                        ExcelUitslag &= "Clubnaam;" & Spelers.Club & vbNewLine &
                             "Speelwijze;" & Spelers.SpelsoortNaam & vbNewLine &
                             "Wedstrijddatum;" & ComboBox1.Text & vbNewLine & vbNewLine
                                    End If
                                    Dim woorden = lijn.Split(ChrW(160))
                                    woorden(1) = woorden(1).Trim({" "c})
                                    ExcelUitslag &= "Wedstrijd;" & woorden(1) & vbNewLine
                                    lijncount = 0
                                    Firstname = True
                                    Secondname = True
                                    PuntenA = ""
                                    PuntenB = ""
                                End If
                                KopGeschreven = True
                                If lijncount = 1 Then
                                    Dim size As Decimal = 0
                                    Do While MeasureString(lijn, Me.TextBox1.Font).width > TextBox1.Width - 20
                                        size = Me.TextBox1.Font.Size - 0.1
                                        Me.TextBox1.Font = New Font(TextBox1.Font.Name, Convert.ToSingle(size))
                                    Loop
                                    If lijn.Length < 14 Or (lijn.Length > 13 And (InStr(lijn, ChrW(160) & "- ", vbTextCompare) = 0 Or InStr(lijn, ChrW(160) & "- " & ChrW(160), vbTextCompare) > 0 Or InStr(lijn, ChrW(160) & "-  ", vbTextCompare) > 0)) Then
                                        Datafout = True
                                    End If
                                End If
                                Me.TextBox1.AppendText(lijn & vbCrLf)
                                If (lijncount = 3 Or lijncount = 4) And lijn.Length < 36 Then
                                    Datafout = True
                                End If
                                If lijncount > 0 And Datafout = False Then
                                    If lijncount = 2 Then
                                        lijn &= vbTab & "Mpnt"
                                    End If
                                    Dim woorden = lijn.Split(vbTab)
                                    For Each woord As String In woorden
                                        Dim namen = woord.Split(ChrW(160))
                                        If namen.Length > 1 Then
                                            IsName = True
                                            NaamA = namen(0)
                                            Naamb = namen(1)
                                            Naamb = Naamb.Remove(0, 2)
                                            Dim punten = namen(2).Split("-")
                                            punten(0) = punten(0).Trim({" "c})
                                            punten(1) = punten(1).Trim({" "c})
                                            PuntenA = punten(0)
                                            PuntenB = punten(1)
                                        End If
                                        woord = woord.Replace(ChrW(160), " ")
                                        woord = woord.TrimEnd({" "c})
                                        'In resultaatblad regel 3 naam A
                                        If lijncount = 3 Then
                                            If Firstname = True Then
                                                Firstname = False
                                                'Clubnaam eerste       Excel                     'In Resultaatblad regel 2
                                                ExcelUitslag &= NaamA & ";"
                                            Else
                                                ExcelUitslag &= woord & ";"
                                            End If
                                        End If
                                        'In resultaatblad regel 4 naam B
                                        If lijncount = 4 Then
                                            If Secondname = True Then
                                                Secondname = False
                                                'Clubnaam eerste       Excel                     'In Resultaatblad regel 2
                                                ExcelUitslag &= Naamb & ";"
                                            Else
                                                ExcelUitslag &= woord & ";"
                                            End If
                                        End If
                                        'Schrijf alle seriedata van het wedstrijdblad
                                        If lijncount < 3 And Not lijncount = 1 Then
                                            ExcelUitslag &= woord & ";"
                                        End If
                                    Next
                                    If lijncount = 3 Then
                                        ExcelUitslag &= PuntenA & ";"
                                    End If
                                    If lijncount = 4 Then
                                        ExcelUitslag &= PuntenB & ";"
                                    End If
                                    'Geen enter voor eerste regel
                                    '→ Naam A → Naam B → punten A → punten B → punten A → punten B →
                                    '→ Naam A → Naam B → punten A → punten B → punten A → punten B →
                                    'Regel2        Regel3        Regel 4        Regel 5        Regel 6        Regel 7        Regel 8
                                    'Een enter op het eind van alle seriedata: moet op regel 9 staan

                                    If lijncount <> 1 Then
                                        ExcelUitslag &= vbNewLine
                                    End If
                                End If

                            End While
                            If lijncount < 4 Then
                                Datafout = True
                            End If
                        End Using
                    Catch ex As Exception
                        Datafout = True
                    End Try
                End If
            Else
                ' Drawing is unfrozen before the message so the dialog and the form can be
                ' painted.
                LockWindowUpdate(Nothing)
                ComboBox1.Text = " Geen data"
                Dialog1.Label1.Text = "Nog geen wedstrijden uit de lijst " & Spelers.Onderdeel & " gespeeld"
                Dialog1.ShowDialog()
                Dialog1.Dispose()
                Totalen.Enabled = False

            End If
        Else
            LockWindowUpdate(Nothing)
            ComboBox1.Text = " Geen data"
            Dialog1.Label1.Text = "Nog geen wedstrijden uit de lijst " & Spelers.Onderdeel & " gespeeld"
            Dialog1.ShowDialog()
            Dialog1.Dispose()

            Totalen.Enabled = False

        End If
        BottomLinePos = Math.Floor(TextBox1.Height / TextBox1.Font.GetHeight)
        TBLineheight = TextBox1.Font.GetHeight
        ' Afdrukken follows the line count as in DochangeComBoBox; Totalen is changed here only on
        ' the no-data paths above.
        If TextBox1.Lines.Length < 5 Then
            Afdrukken.Enabled = False
        Else
            Afdrukken.Enabled = True
        End If
        TextBox1.Focus()
        TextBox1.Select(0, 0)
        TextBox1.ScrollToCaret()
        ' From here on, selection changes in the combo box reload through DochangeComBoBox.
        Loaded = True
        Me.UseWaitCursor = False
        Me.Cursor = Spelers.cur
        For Each ctl As Control In Me.Controls
            ctl.Cursor = Spelers.cur
        Next
        ' Setting TopMost and clearing it after DoEvents brings the form to the front without
        ' leaving it on top of other windows.
        Me.TopMost = True
        Application.DoEvents()
        LockWindowUpdate(Nothing)
        Me.TopMost = False
        If TextBox1.TextLength < 5 Then
            Noresult = True
        Else
            Noresult = False
        End If
        If Datafout = True Then
            TextBox1.Text = ""
            Dialog1.Label1.Text = "Bestand voor wedstrijddatum " & CurrentFile & " bevat fouten"
            Dialog1.ShowDialog()
            Dialog1.Dispose()

        End If
        ' Load writes the CSV only when there is no Datafout and more than 5 characters are shown,
        ' whereas DochangeComBoBox writes before its Datafout check.
        If Datafout = False And TextBox1.TextLength > 5 Then
            ExcelUitslagbestand = ExcelOpslag & ComboBox1.Text & ".csv"
            Spelers.SetAttribNormal(ExcelOpslag & ComboBox1.Text & ".csv")
            Application.DoEvents()
            Try
                Using writer As New StreamWriter(ExcelOpslag & ComboBox1.Text & ".csv")
                    writer.Write(ExcelUitslag)
                End Using
            Catch
            End Try
        End If
        HideCaret(TextBox1.Handle)
        DataLoaded = True
    End Sub

    ''' <summary>
    ''' Calls to IsDate in this class reach this method; DateTime.TryParse follows the current
    ''' culture, so which file names count as dates depends on the system's regional settings.
    ''' </summary>
    Function IsDate(ByVal input As String) As Boolean
        Dim dt As DateTime
        IsDate = DateTime.TryParse(input, dt)
    End Function

    ''' <summary>
    ''' Ignored while a load runs. Closing sets Spelers.NoClikOnList, starts
    ''' Spelers.BoardActionTimer and brings Spelers to the front with the TopMost toggle.
    ''' </summary>
    Private Sub Sluiten_Click(sender As Object, e As EventArgs) Handles Sluiten.Click
        If DataLoaded Then
            Spelers.NoClikOnList = True
            Spelers.BoardActionTimer.Start()
            Me.Close()
            Spelers.TopMost = True
            Application.DoEvents()
            Spelers.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' A right press deletes the files of the selected date after two confirmations; a left press
    ''' opens the list. Nothing happens while the box shows " Geen data".
    ''' </summary>
    Private Sub ComboBox1_MouseDown(sender As Object, e As Windows.Forms.MouseEventArgs) Handles ComboBox1.MouseDown
        If Not ComboBox1.Text = " Geen data" Then

            If e.Button = Windows.Forms.MouseButtons.Right Then

                ' For lists below 9, when Spelers.UserPW is set, the user code is asked first and
                ' a wrong code ends the handler.
                If Spelers.UserPW = True And Spelers.LijstNummer < 9 Then
                    UserPasw.ShowDialog()
                    If UserPasw.PWText.Text <> Spelers.UserCode Then
                        UserPasw.Dispose()
                        Popup.Label1.Text = "Fout wachtwoord"
                        Popup.ShowDialog()
                        Popup.Dispose()
                        Exit Sub
                    End If
                    UserPasw.Dispose()

                End If
                Dim keepvar As Integer = ComboBox1.SelectedIndex
                Dim geskrapt As Boolean = False
                ' WisAll is reached through its default instance, so the access after Dispose
                ' makes a new form, and the second question gets its own colour, width and text.
                WisAll.Label1.Text = "Alle wedstrijden gespeeld op deze datum verwijderen?"
                WisAll.ShowDialog()
                ' Cancel on the first question stops the delete; only OK on the second question
                ' goes on.
                If WisAll.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                    geskrapt = True
                End If
                WisAll.Dispose()
                If geskrapt = False Then
                    WisAll.Label1.BackColor = Color.Chartreuse
                    WisAll.Dwidth = 1200
                    WisAll.Label1.Text = "Zeker om alle wedstrijden gespeeld op deze datum te verwijderen?"
                    WisAll.ShowDialog()
                    If WisAll.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        ' The date's score sheet folder, its data file and its CSV are each
                        ' deleted when present, with errors ignored so one failure does not stop
                        ' the others.
                        If Directory.Exists(Spelers.Wedstrijdbladenmap & Spelers.SpelsoortNaam & "\" & ComboBox1.Text) Then

                            Try
                                Directory.Delete(Spelers.Wedstrijdbladenmap & Spelers.SpelsoortNaam & "\" & ComboBox1.Text, True)
                            Catch
                            End Try
                        End If
                        If File.Exists(Openfile) Then
                            Try
                                File.Delete(Openfile)
                            Catch
                            End Try
                        End If
                        If File.Exists(ExcelUitslagbestand) Then
                            Try
                                File.Delete(ExcelUitslagbestand)
                            Catch
                            End Try
                        End If
                        Application.DoEvents()
                        ' The list and Dates are rebuilt without the removed date; Dates gets one
                        ' slot more than the items, and sorting moves that empty slot to index 0,
                        ' the layout Load makes.
                        Dim Tmpcount As Integer = ComboBox1.SelectedIndex
                        Dim IndexCount As Integer = ComboBox1.SelectedIndex
                        ComboBox1.Items.RemoveAt(IndexCount)
                        ReDim Dates(ComboBox1.Items.Count)
                        Dim max As Integer = ComboBox1.Items.Count - 1
                        ' Stored as yyyy/MM/dd, as Load stores them, so the sort is by date.
                        For i = 0 To max
                            Dim D As String() = ComboBox1.Items(i).ToString.Split("-")
                            Dates(i) = D(2) & "/" & D(1) & "/" & D(0)
                        Next
                        Array.Sort(Dates)
                        If ComboBox1.Items.Count = 0 Then
                            ComboBox1.Text = " Geen data"
                            TextBox1.Text = ""
                            Tmpcount = -1
                        Else
                            ' Count - ((Count - Tmpcount) + 1) equals Tmpcount - 1: removing index
                            ' 3 of 5 leaves 4 items and selects 4 - ((4 - 3) + 1) = 2, one date
                            ' newer. Removing index 0 keeps 0.
                            If Tmpcount > 0 Then
                                Tmpcount = ComboBox1.Items.Count - ((ComboBox1.Items.Count - Tmpcount) + 1)
                            End If
                        End If
                        ' Setting SelectedIndex starts the reload through SelectedIndexChanged; an
                        ' exception from it or from that reload is ignored.
                        Try
                            ComboBox1.SelectedIndex = Tmpcount

                        Catch
                        End Try
                        WisAll.Dispose()
                    End If
                    HideCaret(TextBox1.Handle)
                    Exit Sub
                End If
            Else
                ' Opens the drop-down list; typing cannot change the selection, since the combo
                ' box's KeyDown and KeyPress are swallowed.
                ComboBox1.DroppedDown = True
                HideCaret(TextBox1.Handle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops any selection the keys made, so no highlighted text is left after a key is released.
    ''' </summary>
    Private Sub TextBox1_KeyUp(sender As Object, e As Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        TextBox1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Handles keys before the focused control gets them. Right and Left move one date (Right
    ''' toward index 0, the newest) and start ComboboxTimer so a held key keeps moving; Me_KeyUp
    ''' loads the date reached. Up and Down scroll the text, Home and End are swallowed, and
    ''' returning True keeps a key from the focused control.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        'Met deze functie kunnen innen het Form de browser bewegingne worden
        'Buiten het Form zijn alle bewegingen toegelaten
        HideCaret(TextBox1.Handle)
        Select Case keyData
            Case System.Windows.Forms.Keys.Right
                ' Key repeat while held finds BlockComBox set and returns False; a press at the
                ' end of the list also returns False, with BlockComBox left set until the key is
                ' released.
                If BlockComBox = False Then
                    CountDown = True
                    BlockComBox = True
                    If ComboBox1.SelectedIndex > 0 Then
                        ComboBox1.SelectedIndex = ComboBox1.SelectedIndex - 1
                        ComboboxTimer.Start()
                        Application.DoEvents()
                        Return True
                    End If
                End If
            Case System.Windows.Forms.Keys.Left
                If BlockComBox = False Then
                    BlockComBox = True
                    CountDown = False
                    If ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then
                        ComboBox1.SelectedIndex = ComboBox1.SelectedIndex + 1
                        ComboboxTimer.Start()
                        Application.DoEvents()
                        Return True
                    End If
                End If
            Case System.Windows.Forms.Keys.Up
                GoUp()
                Return True

            Case System.Windows.Forms.Keys.Down
                GoDown()
                Return True

            Case System.Windows.Forms.Keys.Home
                Return True

            Case Keys.End
                Return True

        End Select
        Return False
    End Function

    Private Sub Wedstrijdlabel_Click(sender As Object, e As EventArgs)
        ComboBox1.DroppedDown = True
        ComboBox1.SelectionLength = 0
    End Sub

    Private Sub EmailButton_Click(sender As Object, e As EventArgs)
        Emailsettings.ShowDialog()
        HideCaret(TextBox1.Handle)
        Emailsettings.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the send dialog only when no load is running, then hides the caret that focus brings
    ''' back.
    ''' </summary>
    Private Sub UitslagVersturen_Click(sender As Object, e As EventArgs) Handles UitslagVersturen.Click
        If DataLoaded Then
            VerstuurEmail.ShowDialog()
            HideCaret(TextBox1.Handle)
            VerstuurEmail.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Opens the print dialog only when no load is running; the caret is hidden again after it
    ''' closes.
    ''' </summary>
    Private Sub Afdrukken_Click(sender As Object, e As EventArgs) Handles Afdrukken.Click
        If DataLoaded Then
            AfdrukkenDialog.ShowDialog()
            HideCaret(TextBox1.Handle)
            AfdrukkenDialog.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Needs more than 5 characters of results and a finished load, otherwise asks for another
    ''' date. TotalenScherm gets the selected index as UitslagenDatumIndex and is shown with opacity
    ''' 0. When Spelers.NoHideCarret was set, the caret is left visible once and the flag is
    ''' cleared.
    ''' </summary>
    Private Sub Totalen_Click(sender As Object, e As EventArgs) Handles Totalen.Click
        If TextBox1.Text.Length > 5 And DataLoaded Then
            LockWindowUpdate(Me.Handle)
            TotalenScherm.Opacity = 0
            TotalenScherm.UitslagenDatumIndex = Me.ComboBox1.SelectedIndex
            Me.TopMost = True
            TotalenScherm.ShowDialog()
            TotalenScherm.Dispose()
            Me.TopMost = True
            Application.DoEvents()
            Me.TopMost = False
            Try
                If Not Spelers.NoHideCarret Then
                    HideCaret(TextBox1.Handle)
                End If
                Spelers.NoHideCarret = False
            Catch
            End Try
            Application.DoEvents()
        Else
            Dialog1.Label1.Text = "Kies andere datum"
            Dialog1.ShowDialog()
            Dialog1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Keys pressed in the combo box are dropped so it does not change the date by typing;
    ''' navigation goes through ProcessCmdKey and the form's key handlers.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(sender As Object, e As Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        e.SuppressKeyPress = True
        e.Handled = True
    End Sub

    Private Sub ComboBox1_KeyPress(sender As Object, e As Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Ignored for key code 116, which Me_KeyUp names as F5, and while a load runs. F1 or Ctrl+1
    ''' opens help; PageDown/NumPad3 and PageUp/NumPad9 jump to the oldest and newest date;
    ''' NumPad4/NumPad6 move like Left/Right; minus, Back, F6, ] and 6 close the form; plus keys
    ''' open the totals; NumPad2, Escape and Shift scroll down, B and NumPad8 up.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Not (e.KeyCode = 116 Or DataLoaded = False) Then

            If e.KeyCode = Keys.ControlKey Then Contrk = True

            If e.KeyCode = Keys.F1 Or (Contrk = True And e.KeyCode = Keys.D1) Then
                Help.DoNot = True
                Help.ShowDialog()
                ' After help closes, the pointer goes to the middle of the text box width and 56 *
                ' Verhv below its top, taken from the text box's position in the form.
                SetCursorPos(TextBox1.Left + (TextBox1.Width / 2), TextBox1.Top + (56 * Spelers.Verhv))
                Help.Dispose()
                Me.TopMost = True
                Application.DoEvents()
                Me.TopMost = False
            Else

                ' BlockComBox is set before the jump so SelectedIndexChanged does not load as
                ' well; the load runs here directly and Me_KeyUp clears the block.
                If e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.NumPad3 Then
                    If BlockComBox = False And ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then
                        BlockComBox = True
                        ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
                        DochangeComBoBox()
                    End If
                Else
                    If e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.NumPad9 Then
                        If BlockComBox = False And ComboBox1.SelectedIndex > 0 Then
                            BlockComBox = True

                            ComboBox1.SelectedIndex = 0
                            DochangeComBoBox()
                        End If
                    Else
                        If e.KeyCode = Keys.NumPad4 And BlockComBox = False Then
                            BlockComBox = True
                            CountDown = False
                            If ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then
                                ComboBox1.SelectedIndex = ComboBox1.SelectedIndex + 1
                                ComboboxTimer.Start()
                                Application.DoEvents()
                                Exit Sub
                            End If
                        Else
                            If e.KeyCode = Keys.NumPad6 And BlockComBox = False Then
                                CountDown = True
                                BlockComBox = True
                                If ComboBox1.SelectedIndex > 0 Then
                                    ComboBox1.SelectedIndex = ComboBox1.SelectedIndex - 1
                                    ComboboxTimer.Start()
                                    Application.DoEvents()
                                    Exit Sub
                                End If
                            Else

                                ' Dispose closes the form at once; Spelers is then brought to the
                                ' front with the TopMost toggle.
                                If e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus Or e.KeyCode = Keys.Back Or e.KeyCode = Keys.F6 Or e.KeyCode = Keys.OemCloseBrackets Or e.KeyCode = Keys.D6 Then
                                    Spelers.TopMost = True
                                    Application.DoEvents()
                                    Me.Dispose()
                                    Spelers.TopMost = False
                                Else
                                    ' Opens TotalenScherm with opacity 0 while drawing of this
                                    ' form is frozen, handling Spelers.NoHideCarret as
                                    ' Totalen_Click does.
                                    If Totalen.Enabled = True Then
                                        If e.KeyCode = Keys.Add Or e.KeyCode = Keys.Oemplus Or e.KeyCode = Keys.OemQuestion Then
                                            LockWindowUpdate(Me.Handle)
                                            TotalenScherm.Opacity = 0
                                            Me.TopMost = True
                                            TotalenScherm.ShowDialog()
                                            TotalenScherm.Dispose()
                                            Try
                                                If Not Spelers.NoHideCarret Then
                                                    HideCaret(TextBox1.Handle)
                                                End If
                                                Spelers.NoHideCarret = False
                                            Catch
                                            End Try
                                            Application.DoEvents()
                                        End If
                                    End If
                                    If e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.Escape Or e.KeyCode = Keys.ShiftKey Then
                                        GoDown()

                                    End If
                                    If e.KeyCode = Keys.B Or e.KeyCode = Keys.NumPad8 Then
                                        GoUp()

                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releasing any key but 116 clears Contrk and BlockComBox; if ComboboxTimer is running, a held
    ''' Left/Right or NumPad4/NumPad6 has ended and the date it reached is loaded now.
    ''' </summary>
    Private Sub Me_KeyUp(sender As Object, e As Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If Not e.KeyCode = 116 Then  'F5 is de knop om het scherm te verversen
            Contrk = False
            BlockComBox = False
            If ComboboxTimer.Enabled Then
                ComboboxTimer.Stop()
                DochangeComBoBox()
            End If
        End If
    End Sub

    ''' <summary>
    ''' GoUp and GoDown send message 182 to the text box with lParam -1 and 1; they serve Up/Down,
    ''' NumPad8/B and NumPad2/Escape/Shift.
    ''' </summary>
    Public Sub GoUp()
        SendMessage(TextBox1.Handle, 182, 0, -1)
    End Sub
    Public Sub GoDown()
        SendMessage(TextBox1.Handle, 182, 0, 1)

    End Sub

    Private Sub TextBox1_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox1.MouseWheel
        ' Windows' text box itself scrolls the lines of the mouse setting toward the wheel, Mono's 15 pixels.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then SendMessage(TextBox1.Handle, 182, 0, Math.Sign(-e.Delta) * SystemInformation.MouseWheelScrollLines)
        ' One more message follows on both platforms: lParam 1 for a positive Delta and -1
        ' otherwise, the values GoDown and GoUp use. Under Mono a Delta of 120 with 3 scroll lines
        ' first sends -3.
        If e.Delta > 0 Then
            SendMessage(TextBox1.Handle, 182, 0, 1)
        Else
            SendMessage(TextBox1.Handle, 182, 0, -1)
        End If

    End Sub

    ''' <summary>
    ''' Each tick moves one more date in the CountDown direction and stops at either end;
    ''' BlockComBox is still set, so no tick loads, and Me_KeyUp loads the date reached.
    ''' </summary>
    Private Sub ComboboxTimer_Tick(sender As Object, e As EventArgs) Handles ComboboxTimer.Tick

        If CountDown = False Then
            If ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then
                ComboBox1.SelectedIndex = ComboBox1.SelectedIndex + 1
            End If
        Else
            If ComboBox1.SelectedIndex > 0 Then ComboBox1.SelectedIndex = ComboBox1.SelectedIndex - 1
        End If
    End Sub
    ''' <summary>
    ''' Activation gives the text box focus and a caret again, so the caret is hidden here.
    ''' </summary>
    Private Sub Uitslagen_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        HideCaret(TextBox1.Handle)
    End Sub
    ''' <summary>
    ''' Stops after its first tick and clears SingleClick.
    ''' </summary>
    Private Sub DoubleClickTimer_Tick(sender As Object, e As EventArgs) Handles DoubleClickTimer.Tick
        DoubleClickTimer.Stop()
        SingleClick = False
    End Sub

    ''' <summary>
    ''' A right-click on a match header line offers to show that match's score sheet, delete the
    ''' match or reopen it. The sheet file is named from the team line under the header and from how
    ''' often that pairing appeared earlier in the file; deleting rewrites the data file without the
    ''' match, reopening writes marker files in the temp folder.
    ''' </summary>
    Private Sub textbox1_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBox1.MouseDown
        If TextBox1.Text = "" Then Exit Sub
        Dim Wedstrijden As Integer = 0
        Try 'Check integrity of wedstrijdbestand (number of "Wedstrijd" differen than number of Wedstrijden in list → corrupted
            For i = 0 To TextBox1.Lines.Length - 1
                If InStr(TextBox1.Lines(i), "Wedstrijd" & ChrW(160), vbTextCompare) > 0 Then
                    ' Wedstrijden ends as the number in the last header line of the box; a value
                    ' that does not convert to Integer raises, and the file is reported as
                    ' damaged.
                    Wedstrijden = TextBox1.Lines(i).Split(ChrW(160))(1)
                End If
            Next
        Catch
            Dialog1.Label1.Text = "Bestand is beschadigd"
            Dialog1.ShowDialog()
            Dialog1.Dispose()
            Exit Sub
        End Try
        Dim Team1 As String = ""
        Dim G_spears As String = ""
        Dim Partij As Integer = 1
        If e.Button = Windows.Forms.MouseButtons.Right Then
            TextBox1.SelectionLength = 0

            'Bekijk de lijn
            Dim Punt As Point = e.Location
            ' Mono maps the point as if the text were not scrolled, and gives the first character's position (a pixel
            ' below the text's top) with the scroll added, in pixels.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then Punt.Y += TextBox1.GetPositionFromCharIndex(0).Y - 1
            Dim charIndex As Integer = TextBox1.GetCharIndexFromPosition(Punt)
            ' Counted from the first line's number, which Mono gives as 1 where Windows gives 0.
            Dim line As Integer = TextBox1.GetLineFromCharIndex(charIndex) - TextBox1.GetLineFromCharIndex(0)
            ' The clicked line needs a non-empty line below it, the team line the names are taken
            ' from.
            If line + 1 >= TextBox1.Lines.Length OrElse TextBox1.Lines(line + 1) = "" Then Exit Sub
            Dim lijn As String = TextBox1.Lines(line)
            Dim Teams() As String
            Team1 = TextBox1.Lines(line + 1)
            ' Team1 is the team line with " - " removed and its first character dropped, then cut
            ' back from the end until it ends in a space, then trimmed: "P Q R" becomes "P Q". It
            ' is searched for in file lines to count earlier games of the pairing.
            Team1 = Team1.Replace(" - ", "")
            Team1 = Team1.Remove(0, 1)
            For x = 1 To Team1.Length - 1
                If Not Team1.EndsWith(" ") Then Team1 = Team1.Remove(Team1.Length - 1, 1)
            Next
            Team1 = Team1.TrimStart({" "c})
            Team1 = Team1.TrimEnd({" "c, ChrW(160)})
            Dim Kolomdata As String = ""
            If lijn.Length > 10 Then Kolomdata = lijn.Substring(1, 10)

            ' Only a header line goes on; a right-click on any other line ends here.
            If Kolomdata = "Wedstrijd" & ChrW(160) Then
                Dim Teamnaam As String = TextBox1.Lines(line + 1)
                ' Teamnaam joins the first two NBSP parts of the team line: "X<NBSP>- Y<NBSP>…"
                ' gives "X - Y". It names the score sheet file and is compared without case to
                ' each match's team line.
                Teams = Teamnaam.Split(ChrW(160))
                Teams(0) &= " - "
                Teams(1) = Teams(1).Remove(0, 1)
                Teams(1) = Teams(1).TrimStart({" "c})
                Teamnaam = Teams(0) & Teams(1)
                Teamnaam = Teamnaam.Trim({ControlChars.Tab})
                Teamnaam = Teamnaam.TrimStart({" "c})
                Teamnaam = Teamnaam.TrimEnd({" "c})
                Dim seriedata As Boolean = False
                Dim WedstrijdenDummy As Integer = 0
                Dim folder As String = DataMap & ComboBox1.Text & "\"
                Dim SerieTeller As Integer = 0
                Dim Seriedummy As Integer = 0
                Dim ReOpenPartij As Boolean = False
                If lijn.Length > 10 Then Kolomdata = lijn.Substring(1, 10)
                If Kolomdata = "Wedstrijd" & ChrW(160) Then
                    Dim Clnt = lijn.Split(ChrW(160))
                    Clnt(1) = Clnt(1).Trim({" "c})
                    Dim Wedstrijdnummer As Integer = Val(Clnt(1))
                    WedstrijdenDummy = Wedstrijdnummer
                    ' seriedata is True when the last header in the box has a higher number than
                    ' the clicked one; on reopening it decides whether the IsNotLast file is
                    ' created.
                    If Wedstrijden > WedstrijdenDummy Then seriedata = True
                    WatTeDoen.Label1.Text = "Wedstrijd " & Wedstrijdnummer & " wissen"
                    WatTeDoen.Label3.Text = "Wedstrijd " & WedstrijdenDummy & " opnieuw openen"
                    WatTeDoen.ShowDialog()
                    ' Any result but OK skips to the end of the handler, where drawing is unfrozen
                    ' and the dialogs are disposed.
                    If WatTeDoen.DialogResult = DialogResult.OK Then
                        ReOpenPartij = WatTeDoen.Openen
                        OpenWedstrijdVerloop = WatTeDoen.Openwedstrijdblad
                        WatTeDoen.Dispose()
                        Dim regels(6) As String
                        Dim serie As String = ""
                        Dim ReIndex As Integer = 0
                        ' First pass counts lines: ReIndex ends at the line count minus one, so a
                        ' 12-line file gives ReIndex 11 and ResyncData an upper bound of 13, room
                        ' for the kept lines with spare slots.
                        If File.Exists(Openfile) Then
                            If File.Exists(Spelers.SettingMap & "Settings.dat") Then My.Computer.FileSystem.GetFileInfo(Spelers.SettingMap & "Settings.dat").IsReadOnly = False
                            Using R As New System.IO.StreamReader(Openfile)
                                While R.EndOfStream = False
                                    Dim value As Integer = 1
                                    Do
                                        R.ReadLine()
                                        If R.EndOfStream = False Then
                                            ReIndex += 1
                                        End If
                                        value += 1
                                    Loop Until value > 6
                                End While
                            End Using
                        End If
                        Dim ResyncData() As String
                        ReDim ResyncData(ReIndex + 2)
                        Dim ReSyncIndex As Integer = 0
                        Dim SkipWedstrijddata As Boolean = False
                        Dim LineSkip As String = ""
                        ' Second pass: Partij starts at 1 and goes up for each line containing
                        ' Team1, ignoring case, until the clicked match's header has been read;
                        ' two such lines before it give Partij 3.
                        If File.Exists(Openfile) Then
                            Using R As New System.IO.StreamReader(Openfile)
                                While R.EndOfStream = False

                                    LineSkip = R.ReadLine
                                    If SkipWedstrijddata = False Then
                                        If InStr(LineSkip, Team1, vbTextCompare) > 0 Then
                                            'Hier heropen een wedstrijd
                                            Partij += 1
                                        End If
                                    End If
                                    If LineSkip.Length > 10 Then serie = LineSkip.Substring(1, 10)
                                    If serie = "Wedstrijd" & ChrW(160) Then
                                        Dim W1 = LineSkip.Split(ChrW(160))
                                        W1(1) = W1(1).Trim({" "c})
                                        If Val(W1(1)) = Wedstrijdnummer Then
                                            SkipWedstrijddata = True
                                        End If
                                    End If
                                End While
                            End Using
                        End If


                        ' Lees het scorebord en zet inhoud in variable
                        If File.Exists(Openfile) Then
                            ' Third pass reads six lines at a time and takes the first of each six
                            ' as a possible header, so each match has to take exactly six lines.
                            ' The first five lines of every other match go to ResyncData; the
                            ' sixth is dropped and comes back as a blank line when the file is
                            ' rewritten.
                            Try
                                Using R As New System.IO.StreamReader(Openfile)
                                    While R.EndOfStream = False
                                        Dim value As Integer = 1
                                        Do
                                            regels(value) = ""
                                            regels(value) = R.ReadLine
                                            value += 1
                                        Loop Until value > 6


                                        serie = ""
                                        If regels(1).Length > 10 Then serie = regels(1).Substring(1, 10)
                                        If serie = "Wedstrijd" & ChrW(160) Then

                                            Seriedummy += 1
                                            Dim W1 = regels(1).Split(ChrW(160))
                                            W1(1) = W1(1).Trim({" "c})
                                            If Not Val(W1(1)) = Wedstrijdnummer Then
                                                'Lees alle data van alle wedstrijden en kopeer ze in een variable, tenflte van Wedstrijd die geschrapt moet worden
                                                'Dit is nodig om achteaf het scorebordbestand terug te vullen
                                                Dim Tel As Integer = 1
                                                Do
                                                    ReSyncIndex += 1
                                                    ResyncData(ReSyncIndex) = regels(Tel)
                                                    Tel += 1
                                                Loop Until Tel > 5
                                            Else
                                                ' When the clicked match's own block is reached and
                                                ' its number is below Partij, Partij goes up once
                                                ' more.
                                                If Wedstrijdnummer < Partij Then
                                                    Partij += 1
                                                End If
                                            End If
                                            Dim Hteams = regels(2).Split(ChrW(160))
                                            Hteams(0) &= " - "
                                            Hteams(1) = Hteams(1).Remove(0, 1)
                                            Hteams(1) = Hteams(1).TrimStart({" "c})


                                            Dim Huidig As String = Hteams(0) & Hteams(1)
                                            Huidig = Huidig.Trim({ControlChars.Tab})

                                            If UCase(Teamnaam) = UCase(Huidig) Then
                                                G_spears = Huidig
                                                If WedstrijdenDummy >= Seriedummy Then
                                                    SerieTeller += 1
                                                End If

                                            End If
                                        End If
                                    End While
                                End Using
                            Catch
                                Dialog1.Label1.Text = "Bestand voor wedstrijddatum " & CurrentFile & " bevat fouten"
                                Dialog1.ShowDialog()
                                Dialog1.Dispose()
                                Exit Sub
                            End Try
                            ' The sheet file is Teamnaam.dat for the first game of the pairing and
                            ' Teamnaam(n).dat after that: Partij 3 gives "X - Y(3).dat".
                            G_spears = ""
                            If Partij < 2 Then

                                G_spears = Teamnaam & ".dat"
                            Else
                                G_spears = Teamnaam & "(" & Partij & ").dat"
                            End If
                        End If
                        Dim Ophaalpad As String = ""
                        ' Score sheets sit per game type and date under the Wedstrijdbladen
                        ' folder; the view, delete and reopen paths below all use this path.
                        Ophaalpad = Spelers.WedstrijdOpslagMap & "Wedstrijdbladen\" & Spelers.SpelsoortNaam & "\" & ComboBox1.Text & "\" & G_spears
                        Dim Count As Byte = 0
                        Dim TotalBeurten As Integer = 0
                        Dim SerietotalData As Integer = 0
                        Dim Seriewaarde As Integer = 0
                        Dim Waarde As Integer = 0
                        Dim Parcous As Byte = 1
                        Dim GetBeurten As String = ""
                        Dim GetMaxBeurten As String = ""
                        Dim SerieLabel As String
                        Dim Oldbestand As Boolean = False
                        If OpenWedstrijdVerloop Then
                            If File.Exists(Ophaalpad) Then
                                Try
                                    Using reader As New StreamReader(Ophaalpad)
                                        Wedstrijdblad.Spelsoort.Text = reader.ReadLine
                                        GetMaxBeurten = reader.ReadLine
                                        Try
                                            Dim ZoekBeurten() As String = GetMaxBeurten.Split({";"c})
                                            ZoekBeurten(1) = ZoekBeurten(1).Trim({" "c})
                                            GetMaxBeurten = ZoekBeurten(0)
                                            GetBeurten = ZoekBeurten(1)
                                        Catch
                                            Oldbestand = True
                                        End Try
                                        Wedstrijdblad.Datum.Text = reader.ReadLine
                                        Wedstrijdblad.Spelersnamen.Text = reader.ReadLine & " ("
                                        Wedstrijdblad.Spelersnamen.Text &= reader.ReadLine & ") - "
                                        Wedstrijdblad.Spelersnamen.Text &= reader.ReadLine & " ("
                                        Wedstrijdblad.Spelersnamen.Text &= reader.ReadLine & ")"
                                        ' Pairs of lines follow, one row each, with running totals
                                        ' of the first and of the second values. Rows fill five
                                        ' groups of five text boxes, 25 rows per group, so at most
                                        ' 125 pairs are read; the 27th pair lands in group 2 as
                                        ' number 2 + 25 = 27.
                                        While reader.EndOfStream = False And Parcous < 6

                                            Count += 1
                                            Seriewaarde = Val(reader.ReadLine)
                                            TotalBeurten += Seriewaarde
                                            ' A line break goes before each row except the first
                                            ' of its group.
                                            If Count > 1 Then
                                                Select Case Parcous
                                                    Case 1
                                                        Wedstrijdblad.TextBox1.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox2.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox3.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox4.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox5.Text &= vbNewLine
                                                    Case 2
                                                        Wedstrijdblad.TextBox6.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox7.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox8.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox9.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox10.Text &= vbNewLine
                                                    Case 3
                                                        Wedstrijdblad.TextBox11.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox12.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox13.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox14.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox15.Text &= vbNewLine
                                                    Case 4
                                                        Wedstrijdblad.TextBox16.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox17.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox18.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox19.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox20.Text &= vbNewLine
                                                    Case 5
                                                        Wedstrijdblad.TextBox21.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox22.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox23.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox24.Text &= vbNewLine
                                                        Wedstrijdblad.TextBox25.Text &= vbNewLine
                                                    Case Else
                                                End Select
                                            End If
                                            Waarde = Val(reader.ReadLine)
                                            SerietotalData += Waarde
                                            Select Case Parcous
                                                Case 1
                                                    Wedstrijdblad.TextBox1.Text &= Count
                                                    Wedstrijdblad.TextBox2.Text &= Seriewaarde
                                                    Wedstrijdblad.TextBox3.Text &= TotalBeurten
                                                    Wedstrijdblad.TextBox4.Text &= Waarde
                                                    Wedstrijdblad.TextBox5.Text &= SerietotalData
                                                Case 2
                                                    Wedstrijdblad.TextBox6.Text &= Count + 25
                                                    Wedstrijdblad.TextBox7.Text &= Seriewaarde
                                                    Wedstrijdblad.TextBox8.Text &= TotalBeurten
                                                    Wedstrijdblad.TextBox9.Text &= Waarde
                                                    Wedstrijdblad.TextBox10.Text &= SerietotalData
                                                Case 3
                                                    Wedstrijdblad.TextBox11.Text &= Count + 50
                                                    Wedstrijdblad.TextBox12.Text &= Seriewaarde
                                                    Wedstrijdblad.TextBox13.Text &= TotalBeurten
                                                    Wedstrijdblad.TextBox14.Text &= Waarde
                                                    Wedstrijdblad.TextBox15.Text &= SerietotalData
                                                Case 4
                                                    Wedstrijdblad.TextBox16.Text &= Count + 75
                                                    Wedstrijdblad.TextBox17.Text &= Seriewaarde
                                                    Wedstrijdblad.TextBox18.Text &= TotalBeurten
                                                    Wedstrijdblad.TextBox19.Text &= Waarde
                                                    Wedstrijdblad.TextBox20.Text &= SerietotalData
                                                Case 5
                                                    Wedstrijdblad.TextBox21.Text &= Count + 100
                                                    Wedstrijdblad.TextBox22.Text &= Seriewaarde
                                                    Wedstrijdblad.TextBox23.Text &= TotalBeurten
                                                    Wedstrijdblad.TextBox24.Text &= Waarde
                                                    Wedstrijdblad.TextBox25.Text &= SerietotalData


                                            End Select
                                            If Count = 25 Then
                                                Count = 0
                                                Parcous += 1
                                            End If
                                        End While
                                    End Using
                                    ' Beurten gets the larger of the innings read (full groups of
                                    ' 25 plus Count) and the stored beurten value. Old-format
                                    ' sheets use the innings read only.
                                    If Oldbestand = True Then
                                        Wedstrijdblad.Beurten = ((Parcous - 1) * 25 + Count).ToString
                                    Else
                                        ' Two full groups read with Count 3 give 25 + 3 = 28
                                        ' innings when Parcous is 3? No: one full group and Count
                                        ' 3 give 25 + 3 = 28; a stored "30" is kept, a stored "20"
                                        ' gives "28".
                                        If (Parcous - 1) * 25 + Count > Val(GetBeurten) Then
                                            Wedstrijdblad.Beurten = ((Parcous - 1) * 25 + Count).ToString
                                        Else
                                            Wedstrijdblad.Beurten = GetBeurten
                                        End If
                                    End If
                                    If GetMaxBeurten = "MaxBeurten" Then
                                        Wedstrijdblad.MaxBeurten = True

                                    Else
                                        Wedstrijdblad.MaxBeurten = False

                                    End If
                                Catch
                                    SerieLabel = G_spears.Replace(".dat", "")
                                    Dialog1.Label1.Text = "Fout in wedstrijdbestand  " & SerieLabel
                                    Dialog1.ShowDialog()
                                    Dialog1.Dispose()
                                    Exit Sub
                                End Try


                                ' The sheet form gets the file path and is shown modally with
                                ' opacity 0; the handler ends when it closes.
                                Wedstrijdblad.Bestand = Ophaalpad
                                Wedstrijdblad.Opacity = 0
                                Wedstrijdblad.ShowDialog()
                                Wedstrijdblad.Dispose()
                                Exit Sub

                            Else


                                'Wedstrijdblad opgeruimed: geen wedstrijdblad speler 2 heropenen
                                Popup.Label1.Text = "Wedstrijddata niet gevonden"
                                Popup.ShowDialog()
                                Popup.Dispose()
                                Exit Sub
                            End If
                        Else

                            ' Deleting: after confirmation the sheet file is removed and the data
                            ' file is rebuilt from ResyncData in the temp folder, then moved over
                            ' the original.
                            If ReOpenPartij = False Then 'Als het een wedstrijd is die we gewoon wensen te wissen
                                Vragen.Label1.BackColor = Color.Yellow
                                Vragen.Label1.Text = "Zeker om wedstrijd " & Wedstrijdnummer & " verwijderen?"
                                Vragen.ShowDialog()
                                If Vragen.DialogResult = Windows.Forms.DialogResult.OK Then
                                    Vragen.Dispose()
                                    Spelers.SetAttribNormal(Ophaalpad)
                                    Application.DoEvents()
                                    If File.Exists(Ophaalpad) Then
                                        File.Delete(Ophaalpad)
                                    End If
                                    Dim value As Boolean = False
                                    Spelers.SetAttribNormal(Spelers.TempMap & Path.GetFileName(Openfile))
                                    Application.DoEvents()
                                    Using writer As New StreamWriter(Spelers.TempMap & Path.GetFileName(Openfile))
                                        ' Non-empty entries are written one per line, with a blank
                                        ' line added before each following header, so the kept
                                        ' matches again take six lines each. If nothing is
                                        ' written, value stays False and the date is taken out of
                                        ' the list.
                                        For i = 1 To ResyncData.Length - 2
                                            If ResyncData(i) <> "" Then
                                                value = True
                                                writer.Write(ResyncData(i))
                                                If InStr(ResyncData(i + 1), "Wedstrijd" & ChrW(160), vbTextCompare) Then
                                                    writer.Write(vbNewLine)
                                                End If
                                                If ResyncData(i + 1) <> "" Then
                                                    writer.Write(vbNewLine)
                                                End If
                                            End If
                                        Next
                                    End Using
                                    ' This lock is released inside DochangeComBoBox or, at the
                                    ' latest, by the LockWindowUpdate(Nothing) at the end of the
                                    ' handler.
                                    LockWindowUpdate(Me.Handle)
                                    Dim cs As Integer = ComboBox1.SelectedIndex
                                    If File.Exists(Spelers.TempMap & Path.GetFileName(Openfile)) Then
                                        Try
                                            ' The original is deleted before the move because
                                            ' File.Move fails when the target file already exists.
                                            If File.Exists(Openfile) Then File.Delete(Openfile)
                                            Application.DoEvents()
                                            If value = True Then

                                                If File.Exists(Spelers.TempMap & Path.GetFileName(Openfile)) Then
                                                    File.Move(Spelers.TempMap & Path.GetFileName(Openfile), Openfile)
                                                End If
                                            Else
                                                File.Delete(Spelers.TempMap & Path.GetFileName(Openfile))
                                                ComboBox1.Items.RemoveAt(ComboBox1.SelectedIndex)
                                            End If
                                            Application.DoEvents()
                                        Catch
                                        End Try
                                        ' If the data file is gone, the selection moves one date
                                        ' up (or to the first date left) and the CSV of the removed
                                        ' date is deleted. Otherwise the same date is reloaded. The
                                        ' removal left no selection, so cs tells where it was.
                                        If Not File.Exists(Openfile) Then
                                            If File.Exists(ExcelUitslagbestand) Then
                                                Try
                                                    File.Delete(ExcelUitslagbestand)
                                                Catch

                                                End Try
                                            End If
                                            If ComboBox1.Items.Count > 0 Then
                                                If cs > 1 Then
                                                    cs -= 1
                                                    ComboBox1.SelectedIndex = cs
                                                    DochangeComBoBox()
                                                Else
                                                    cs = 0
                                                    ComboBox1.SelectedIndex = 0
                                                    DochangeComBoBox()

                                                End If
                                            End If
                                        Else
                                            DochangeComBoBox()
                                        End If

                                        Application.DoEvents()

                                        ' After the reloads Openfile names the selected date's
                                        ' file, so a missing file here means no date is left: the
                                        ' box shows " Geen data" with no selection; otherwise the
                                        ' date at cs is selected and loaded again.
                                        If Not File.Exists(Openfile) Then
                                            ComboBox1.Text = " Geen data"
                                            TextBox1.Text = ""
                                            ComboBox1.SelectedIndex = -1
                                            HideCaret(TextBox1.Handle)
                                        Else
                                            ComboBox1.SelectedIndex = cs
                                            DochangeComBoBox()
                                        End If
                                    End If
                                    Application.DoEvents()
                                    Application.DoEvents()


                                End If
                                Vragen.Dispose()
                            Else 'Gaan we de wedstrijd chiruregisch verwijderen door opnieuw wedstrijden opnieuw te menen
                                ' Reopening: the third line of the sheet file is compared with
                                ' Spelers.BestandsDatum; for lists below 9 a difference asks for
                                ' the user code when Spelers.UserPW is set.
                                Dim SetMaxSerietotalData As String = ""
                                Try
                                    Using reader As New StreamReader(Ophaalpad)
                                        reader.ReadLine()
                                        reader.ReadLine()
                                        SetMaxSerietotalData = reader.ReadLine
                                    End Using
                                Catch
                                End Try

                                'Hier een controle op de tijd
                                If Spelers.LijstNummer < 9 And Not SetMaxSerietotalData = Spelers.BestandsDatum Then
                                    'De waarde voor maxserie  zijn niet gelijk aan de datum voor maxserie  in de settings: vraag om paswoord in te geven
                                    If Spelers.UserPW = True Then

                                        UserPasw.ShowDialog()
                                        If UserPasw.PWText.Text <> Spelers.UserCode Then
                                            UserPasw.Dispose()
                                            Popup.Label1.Text = "Fout wachtwoord"
                                            Popup.ShowDialog()
                                            Popup.Dispose()
                                            Exit Sub
                                        End If
                                        UserPasw.Dispose()
                                    End If
                                End If
                                Try
                                    If File.Exists(Ophaalpad) Then

                                        ' When a WedstrijdNotEnded file exists in the temp folder,
                                        ' Waarschuwing must be answered with OK to go on; list 10
                                        ' skips this question when SetSerieNotEnded also exists.
                                        If Spelers.LijstNummer <> 10 Then
                                            If File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
                                                Waarschuwing.ShowDialog()
                                                If Waarschuwing.DialogResult <> DialogResult.OK Then
                                                    Waarschuwing.Dispose()
                                                    Exit Sub
                                                End If
                                                Waarschuwing.Dispose()

                                            End If
                                        Else
                                            If Not File.Exists(Spelers.TempMap & "SetSerieNotEnded") Then
                                                If File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
                                                    Waarschuwing.ShowDialog()
                                                    If Waarschuwing.DialogResult <> DialogResult.OK Then
                                                        Waarschuwing.Dispose()
                                                        Exit Sub
                                                    End If
                                                    Waarschuwing.Dispose()

                                                End If
                                            End If
                                        End If
                                        ' The sheet file is copied over Spelers.LastMatchData
                                        ' after that file's read-only flag is cleared.
                                        My.Computer.FileSystem.GetFileInfo(Spelers.LastMatchData).IsReadOnly = False
                                        File.Copy(Ophaalpad, Spelers.LastMatchData, True)
                                        Spelers.SetAttribNormal(Spelers.TempMap & "HeropenWedstrijd")
                                        Application.DoEvents()
                                        Spelers.SetAttribNormal(Spelers.TempMap & "IsNotLast")
                                        Application.DoEvents()
                                        ' IsNotLast exists afterwards only when seriedata is set;
                                        ' it is created empty.
                                        If seriedata = True Then 'Als de wedstrijd herschikt moet worden en geen andere wedstrijd na gebeurde

                                            Using writer As New StreamWriter(Spelers.TempMap & "IsNotLast")
                                            End Using
                                        Else
                                            If File.Exists(Spelers.TempMap & "IsNotLast") Then
                                                File.Delete(Spelers.TempMap & "IsNotLast")
                                            End If
                                        End If
                                        ' HeropenWedstrijd holds two lines, the match number and
                                        ' the sheet path; F8Start is created empty.
                                        Using writer As New StreamWriter(Spelers.TempMap & "HeropenWedstrijd")
                                            writer.WriteLine(WedstrijdenDummy)
                                            writer.WriteLine(Ophaalpad)
                                        End Using
                                        Spelers.SetAttribNormal(Spelers.TempMap & "F8Start")
                                        Application.DoEvents()
                                        Using writer As New StreamWriter(Spelers.TempMap & "F8Start")
                                        End Using
                                        WatTeDoen.Dispose()
                                        Application.DoEvents()
                                        ' After the popup with interval 3000, this form is
                                        ' disposed and Spelers.HerstartTimer is started; nothing
                                        ' below runs.
                                        Popup.Label1.Text = "Scorebord wordt herstart"
                                        Popup.BackColor = Color.Blue
                                        Popup.Timer1.Interval = 3000
                                        Popup.ShowDialog()
                                        Popup.Dispose()
                                        'Disable Form since now Scorebrd. itself gets cintroll
                                        Me.Dispose()
                                        Me.Close()
                                        Spelers.HerstartTimer.Start()
                                        Exit Sub
                                    Else

                                        'Wedstrijdblad opgeruimed: geen wedstrijdblad speler 2 heropenen
                                        Popup.Timer1.Interval = 3000
                                        Popup.Width = 500
                                        Popup.Label1.Text = "Wedstrijddata niet gevonden"
                                        Popup.ShowDialog()
                                        Popup.Dispose()

                                    End If
                                Catch
                                    'Wedstrijdblad opgeruimed: geen wedstrijdblad speler 2 heropenen
                                    Popup.Timer1.Interval = 3000
                                    Popup.Width = 500
                                    Popup.Label1.Text = "Wedstrijddata niet gevonden"
                                    Popup.ShowDialog()
                                    Popup.Dispose()
                                End Try
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' Reached after a cancelled WatTeDoen and after the delete path; unfreezes drawing
                ' and disposes the dialogs.
                LockWindowUpdate(Nothing)
                Vragen.Dispose()
                WatTeDoen.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stops itself on its first tick.
    ''' </summary>
    Private Sub ScrollTimer_Tick(sender As Object, e As EventArgs) Handles ScrollTimer.Tick
        ScrollTimer.Stop()
    End Sub
    ''' <summary>
    ''' When the drop-down closes, focus goes back to the text box and its caret is hidden.
    ''' </summary>
    Private Sub ComboBox1_ComboBox1(sender As Object, e As EventArgs) Handles ComboBox1.DropDownClosed
        TextBox1.Focus()
        HideCaret(TextBox1.Handle)
    End Sub

    ''' <summary>
    ''' Under Mono a dialog of the results disables it while it is open and leaves the keyboard with no control when it
    ''' closes: the control that had the keys takes them back (posted: Mono enables the controls after this event).
    ''' </summary>
    Private Sub Uitslagen_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        If Enabled And Visible Then BeginInvoke(New MethodInvoker(Sub() If ActiveControl IsNot Nothing Then ActiveControl.Focus() Else Focus()))
    End Sub
End Class
