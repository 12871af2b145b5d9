' Reads a saved billiards match file, lays it out as text score sheets and prints them on the
' default printer, then watches that printer's queue until it is empty. The file holds the game
' type, options, date, two players with their TSP values and alternating per-turn points. Load
' places the form and starts a one-shot timer. Its tick calls ReadAfdruk to fill the shared turn
' arrays, then WedstrijdbladDrukken to check the printers, build the page strings in
' Wedstrijdbladen and call Print. PrintPage draws one stored page per call and starts PrintTimer,
' which polls the job count to report success or a stall. Label1 is both status display and retry
' button, and its text is the state that decides what a click or a new run does.
Option Compare Text
Imports System.IO
Imports System.Drawing.Printing
Imports System.Management
Imports System.Printing
Imports System.Runtime.InteropServices
Public Class PrintFromKiezen
    ''' <summary>
    ''' Set by ReadAfdruk when the second file line has "OB" as its third field. A B cell is then
    ''' filled only for turns where B has a score, so B's column can end one turn before A's.
    ''' </summary>
    Dim OngelijkeBRT As Boolean = False
    ''' <summary>
    ''' Number of turns read from the file. A row is laid out only for turn numbers up to this
    ''' value.
    ''' </summary>
    Dim GespeeldeBRT As Integer = 0
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    Public Declare Auto Function SetDefaultPrinter Lib "winspool.drv" (ByVal Name As String) As Boolean
    Dim Wedstrijdbladen() As String
    ''' <summary>
    ''' Pages built so far. Before it is incremented it is also the zero-based page index, so
    ''' Afdrukbladen * 150 gives the turn offset of the page being built.
    ''' </summary>
    Dim Afdrukbladen As Integer = 0
    ''' <summary>
    ''' Pages needed at 150 turns per sheet, set in ReadAfdruk. It sizes the per-page arrays and
    ''' tells PrintPage when the last page is reached.
    ''' </summary>
    Dim NumberOfPages As Integer = 0
    Dim NumberOfLines As Integer = 0
    ''' <summary>
    ''' Counts PrintTimer ticks during which the queue's job count did not change. Above 120 the
    ''' print is treated as stuck.
    ''' </summary>
    Dim T1Tick As Integer = 0
    ''' <summary>
    ''' Label colour of the idle state, restored after each status or error message.
    ''' </summary>
    Dim bColor As Color = Color.Lime
    Dim DefaultPrinter As String
    Dim Wedstrijdblad As String = "" 'laatste wedstrijnummer
    ''' <summary>
    ''' Job count seen at the previous PrintTimer tick, compared with the current count to detect
    ''' progress.
    ''' </summary>
    Dim NumberOfPrinterJobs As Integer = 0
    ''' <summary>
    ''' Must be set before the form loads. If the file does not exist, ReadAfdruk leaves every count
    ''' at zero.
    ''' </summary>
    Friend Afdrukbestand As String = "" 'Te printen afdrukbestand
    Dim Spelsoort As String = "" 'Wordt uit afdrukbestand gehaald
    Dim Datum As String = "" 'Wordt uit afdrukbestand gehaald
    Dim SpelerA As String = ""
    Dim TSPA As String = ""
    Dim SpelerB As String = ""
    Dim TSPB As String = ""
    ''' <summary>
    ''' Page that the next PrintPage call draws. It is reset to 0 just before Print.
    ''' </summary>
    Dim Afdrukteller As Integer = 0
    ''' <summary>
    ''' Turn-number cells of the three 50-row blocks of the current page, indexed by row from 1.
    ''' </summary>
    Dim Brt(50), Brt2(50), Brt3(50) As String
    ''' <summary>
    ''' Running totals of A and B. They carry over from page to page, so each sheet continues the
    ''' sums of the one before.
    ''' </summary>
    Dim TotA As Int16 = 0, TotB As Int16 = 0
    ''' <summary>
    ''' Points per turn as read from the file, indexed by turn number from 1, so a file can hold at
    ''' most 1000 turns.
    ''' </summary>
    Dim PNTA(1000) As String
    Dim PNTB(1000) As String
    Dim SPNTA(50) As String
    Dim SPNTB(50) As String
    ''' <summary>
    ''' The PNTx cells hold points and the SPNTx cells hold running totals; suffix 1, 2 or 3 is the
    ''' block on the page, and the index is the row.
    ''' </summary>
    Dim TotB1(50), TotB2(50), TotB3(50) As Int16
    Dim PNTA1(50), PNTA2(50), PNTA3(50), PTNB1(50), PNTB1(50), PNTB2(50), PNTB3(50) As String
    Dim SPNTA1(50), SPNTA2(50), SPNTA3(50) As String
    Dim SPNTB1(50), SPNTB2(50), SPNTB3(50) As String
    '
    Dim PlayerNaamA As String = "", RecoverTSPA As String = "", PlayerNaamB As String = "", RecoverTSPB As String = "", PlayerRight As String = ""
    Dim RecoverBrt As Integer = 0, RecoverPuntenA As Integer = 0, RecoverHRA As Integer = 0, RecoverPuntenB As Integer = 0, RecoverHRB As Integer = 0
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Sub ReadAfdruk() ''AFDRUK BESTAND uitlezen
        Dim tekst As String = ""
        If IO.File.Exists(Afdrukbestand) = True Then
            Using reader As New System.IO.StreamReader(Afdrukbestand)
                Spelsoort = reader.ReadLine '1e lijn in tekstbestand met de spelsoort
                tekst = reader.ReadLine '2e lijn in tekstbestand met de volgende info
                ' A second line with fewer than two fields, or no second line at all, ends up here
                ' and leaves OngelijkeBRT False.
                Try
                    Dim parts() As String = tekst.Split(";"c)
                    parts(1) = parts(1).Trim(";"c)
                    If parts.Length > 2 Then
                        If parts(2) = "OB" Then 'Ongelijke beurten op laatste positie in betand
                            OngelijkeBRT = True
                        End If
                    End If
                Catch
                End Try
                Datum = reader.ReadLine ' 3e lijn in txt bestand (Datum van de wedstrijd)
                Datum = Datum.Replace(".txt", "")
                SpelerA = reader.ReadLine ' Speler A
                TSPA = reader.ReadLine
                SpelerB = reader.ReadLine ' Speler B
                TSPB = reader.ReadLine
                ' Each pass counts one turn. Val gives 0 for non-numeric text, and the highest
                ' single turn is kept in RecoverHRA or RecoverHRB. The counters go on from their
                ' current values rather than starting from zero.
                While Not reader.EndOfStream
                    RecoverBrt += 1
                    tekst = reader.ReadLine
                    If tekst <> "" Then
                        PNTA(RecoverBrt) = Val(tekst)
                        RecoverPuntenA += Val(tekst)
                        If RecoverHRA < Val(tekst) Then RecoverHRA = Val(tekst)
                        tekst = ""
                        tekst = reader.ReadLine
                        If tekst <> "" Then
                            PNTB(RecoverBrt) = Val(tekst)
                            RecoverPuntenB += Val(tekst)
                            If RecoverHRB < Val(tekst) Then RecoverHRB = Val(tekst)
                        End If
                    End If
                End While
            End Using
            ' For example, 160 turns give 160 / 150 = 1.07, rounded up to 2 pages; 150 turns give
            ' exactly 1.
            NumberOfPages = Math.Ceiling(RecoverBrt / 150)
            GespeeldeBRT = RecoverBrt
        End If
    End Sub

    ''' <summary>
    ''' Scales the form and its controls by Spelers.Verhh and centres the form on the ResH by ResV
    ''' screen. Reading and printing are left to StartAfdrukTimer, so the form is on screen before
    ''' the work starts.
    ''' </summary>
    Private Sub PrintFromKiezen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Spelers.cur

        Me.Width = Me.Width * Spelers.Verhh
        With Label1
            .Width = Me.Width - 20 * Spelers.Verhh
            .Height *= Spelers.Verhh
            .Top = 10 * Spelers.Verhh
            .Left = .Top
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
        End With
        With Cancel_Button
            .Width *= Spelers.Verhh
            .Height *= Spelers.Verhh
            .Top = Label1.Bottom + 25 * Spelers.Verhh
            .Left = Me.Width / 2 - Cancel_Button.Width / 2
            .Font = New Font(Cancel_Button.Font.Name, Cancel_Button.Font.Size * Spelers.Verhh)
        End With
        Me.Height = Cancel_Button.Bottom + 20 * Spelers.Verhh
        Me.Left = Spelers.ResH / 2 - Me.Width / 2
        Me.Top = Spelers.ResV / 2 - Me.Height / 2
        ' Puts the mouse pointer inside the form, near its bottom.
        SetCursorPos(Me.Left + 200 * Spelers.Verhh, Me.Bottom - 50 * Spelers.Verhh)
        Application.DoEvents()
        StartAfdrukTimer.Start()
    End Sub
    ''' <summary>
    ''' Queries WMI's Win32_Printer and matches the name ignoring case. It returns False when
    ''' WorkOffline is true, otherwise True. If no printer matches, the function ends without Return
    ''' and so yields False, the Boolean default.
    ''' </summary>
    Function PrinterIsOnline(ByVal sPrinterName As String) As Boolean
        Dim oMS As ManagementScope = New ManagementScope("\root\cimv2")
        oMS.Connect()
        Using oSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_Printer")
        Using oReturnCollection As ManagementObjectCollection = oSearcher.Get()
        Dim sStatus As String = String.Empty
        For Each oPrinter As ManagementObject In oReturnCollection
            If oPrinter("Name").ToString().ToLower().Equals(sPrinterName.ToLower()) Then
                If oPrinter("WorkOffline").ToString().ToLower().Equals("true") Then
                    Return False
                Else
                    Return True
                End If
            End If
        Next
        End Using
        End Using
    End Function
    ''' <summary>
    ''' Called once after Load and again on each Label1 click. It checks the label state, then the
    ''' printers, empties the default queue, builds the page strings and prints. Any exception
    ''' anywhere in it is reported as a damaged file, and the form closes.
    ''' </summary>
    Sub WedstrijdbladDrukken()
        Try
            T1Tick = 0
            ' A retry builds the pages again from the first one, with fresh running totals.
            Afdrukbladen = 0 : TotA = 0 : TotB = 0
            PrintTimer.Stop()
            ' While a print is being prepared or running, a new call does nothing.
            If Label1.Text = "Bezig met afdrukken" Or Label1.Text = "Printen voorbereiden" Then Exit Sub
            FoutKnipperTimer.Stop()
            ' After a successful print, a click only resets the label to idle; it does not print
            ' again.
            If Label1.Text = "Uitslag afgedrukt" Then Label1.Text = "Wedstrijdblad afdrukken" : Label1.BackColor = bColor : Exit Sub
            If Label1.Text = "Printerfout of geen netwerk" Or Label1.Text = "Uitslag afgedrukt" Then Label1.BackColor = bColor : Label1.Text = "wedstrijdblad afdrukken" : Exit Sub
            Dim foutPrinter As Boolean = False

            ' In this loop foutPrinter means at least one installed printer whose name contains
            ' none of the virtual-printer parts (PDF, OneNote, XPS, document writer, fax).
            Dim PS As New PrinterSettings
            Dim PosPr As String = PS.PrinterName
            For Each pkI As Object In PrinterSettings.InstalledPrinters
                If InStr(UCase(pkI), "PRINT TO PDF") = 0 And InStr(UCase(pkI), "ONENOTE") = 0 And InStr(UCase(pkI), "XPS DOCUMENT") = 0 And InStr(UCase(pkI), "DOCUMENT WRITER") = 0 And InStr(UCase(pkI), "FAX") = 0 Then
                    foutPrinter = True ' er zijn geinstalleerde printers
                End If
            Next
            If foutPrinter = False Then Label1.Text = "Geen printer geïnstalleerd" : Exit Sub
            foutPrinter = False
            ' The default printer itself must also pass the same name test.
            If InStr(UCase(PosPr), "PRINT TO PDF") > 0 Or InStr(UCase(PosPr), "ONENOTE") > 0 Or InStr(UCase(PosPr), "XPS DOCUMENT") > 0 Or InStr(UCase(PosPr), "DOCUMENT WRITER") > 0 Or InStr(UCase(PosPr), "FAX") > 0 Then
                Label1.Text = "Verkeerde standaard printer ingesteld" : Exit Sub
            End If
            Dim L As Boolean = False

            ' L is True only if the default queue could be opened with administrator rights and
            ' purged. Purging removes leftover jobs, so the job count PrintTimer later watches
            ' starts with this print.
            Try
                Using localPrintServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
                Using localPrintQueue As New PrintQueue(localPrintServer, localPrintServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
                If localPrintQueue.NumberOfJobs > 0 Then localPrintQueue.Purge()
                L = True
                End Using
                End Using
            Catch
                L = False
            End Try
            If PrinterIsOnline(PosPr) = False Or L = False Then
                Label1.BackColor = Color.Yellow
                Label1.Text = "Printer niet verbonden"
                Me.Visible = True
                Application.DoEvents()
                ' Sleep blocks the form for 5 seconds; the DoEvents just before it lets the yellow
                ' message paint first.
                Threading.Thread.Sleep(5000)
                Label1.BackColor = bColor
                Label1.Text = "Wedstrijdblad afdrukken"
                Exit Sub
            End If
            Application.DoEvents()
            Dim PlayerA As String = SpelerA & " (" & TSPA & ")"
            Dim PlayerB As String = SpelerB & " (" & TSPB & ")"
            Dim Regel As String = ""
            ' Base cell width. Each padding loop fixes LC from the value's starting length, so a
            ' value of n characters ends at 11 - n. For example, Str(7) = " 7" (2 characters)
            ' grows to 9, while " 12" grows to 8.
            Dim lengte As Byte = 11
            Dim LC As Byte = 0
            Dim Pointer As Integer = 0
            ' Indexed by page from 1. PaginaTeller holds the turns on the page, PageVar the number
            ' of blocks in use (for the headings), and Afdruk_Wedstr the page's header text.
            Dim PaginaTeller(NumberOfPages) As Integer
            Dim PageVar(NumberOfPages) As Byte
            Dim Afdruk_Wedstr(NumberOfPages) As String
            Dim Info As String = ""
            ReDim Wedstrijdbladen(NumberOfPages)
            ' A page holds 150 turns in three 50-row blocks printed side by side, so row r shows
            ' turns Pointer+r, Pointer+r+50 and Pointer+r+100. For 160 turns, page 2 has Pointer
            ' 150 and fills only rows 1 to 10 of block 1.
            For tellerX As Integer = 1 To NumberOfPages
                Pointer = Afdrukbladen * 150
                Afdrukbladen += 1
                PaginaTeller(Afdrukbladen) = 0

                ' Every cell is cleared first, so rows past the last turn print as blanks instead
                ' of values left from an earlier page.
                For teller As Integer = 1 To 50
                    Brt(teller) = ""
                    PNTA1(teller) = "" : SPNTA1(teller) = ""
                    PNTB1(teller) = "" : SPNTB1(teller) = ""
                    If GespeeldeBRT >= teller + Pointer Then
                        PaginaTeller(Afdrukbladen) += 1
                        Brt(teller) = Str(teller + Pointer)
                        LC = lengte - Brt(teller).Length
                        While Brt(teller).Length < LC
                            Brt(teller) = " " & Brt(teller)
                        End While
                        PNTA1(teller) = PNTA(teller + Pointer)
                        LC = lengte - PNTA1(teller).Length
                        While PNTA1(teller).Length < LC - 1
                            PNTA1(teller) = " " & PNTA1(teller)
                        End While
                        TotA += PNTA(teller + Pointer)
                        SPNTA1(teller) = TotA.ToString
                        LC = lengte - SPNTA1(teller).Length
                        While SPNTA1(teller).Length < LC
                            SPNTA1(teller) = " " & SPNTA1(teller)
                        End While
                        ' With unequal turns, a turn with no B score leaves B's cells empty and
                        ' does not advance TotB.
                        If OngelijkeBRT = False Or (OngelijkeBRT And (PNTB(teller + Pointer) <> "")) Then
                            PNTB1(teller) = Str(PNTB(teller + Pointer))
                            LC = lengte - PNTB1(teller).Length
                            While PNTB1(teller).Length < LC
                                PNTB1(teller) = " " & PNTB1(teller)
                            End While
                            TotB += PNTB(teller + Pointer)
                            SPNTB1(teller) = TotB.ToString
                            LC = lengte - SPNTB1(teller).Length
                            While SPNTB1(teller).Length < LC
                                SPNTB1(teller) = " " & SPNTB1(teller)
                            End While
                        End If
                    End If
                Next
                For teller As Integer = 51 To 100
                    Brt2(teller - 50) = ""
                    PNTA2(teller - 50) = "" : SPNTA2(teller - 50) = ""
                    PNTB2(teller - 50) = "" : SPNTB2(teller - 50) = ""
                    If GespeeldeBRT >= teller + Pointer Then
                        PaginaTeller(Afdrukbladen) += 1
                        Brt2(teller - 50) = Str(teller + Pointer)
                        LC = lengte - Brt2(teller - 50).Length
                        ' The extra 8 widens the turn-number cell of blocks 2 and 3, which makes
                        ' the gap between blocks.
                        While Brt2(teller - 50).Length < LC + 8
                            Brt2(teller - 50) = " " & Brt2(teller - 50)
                        End While
                        PNTA2(teller - 50) = PNTA(teller + Pointer)
                        LC = lengte - PNTA2(teller - 50).Length - 1
                        While PNTA2(teller - 50).Length < LC
                            PNTA2(teller - 50) = " " & PNTA2(teller - 50)
                        End While
                        TotA += Val(PNTA(teller + Pointer))
                        SPNTA2(teller - 50) = TotA.ToString
                        LC = lengte - SPNTA2(teller - 50).Length
                        While SPNTA2(teller - 50).Length < LC
                            SPNTA2(teller - 50) = " " & SPNTA2(teller - 50)
                        End While
                        If OngelijkeBRT = False Or (OngelijkeBRT And (PNTB(teller + Pointer) <> "")) Then
                            PNTB2(teller - 50) = PNTB(teller + Pointer)
                            LC = lengte - PNTB2(teller - 50).Length
                            While PNTB2(teller - 50).Length < LC
                                PNTB2(teller - 50) = " " & PNTB2(teller - 50)
                            End While
                            TotB += PNTB(teller + Pointer)
                            SPNTB2(teller - 50) = TotB.ToString
                            LC = lengte - SPNTB2(teller - 50).Length
                            While SPNTB2(teller - 50).Length < LC
                                SPNTB2(teller - 50) = " " & SPNTB2(teller - 50)
                            End While
                        End If
                    End If
                Next
                For teller As Integer = 101 To 150
                    Brt3(teller - 100) = ""
                    PNTA3(teller - 100) = "" : SPNTA3(teller - 100) = ""
                    PNTB3(teller - 100) = "" : SPNTB3(teller - 100) = ""
                    If GespeeldeBRT >= teller + Pointer Then
                        PaginaTeller(Afdrukbladen) += 1
                        Brt3(teller - 100) = Str(teller + Pointer)
                        LC = lengte - Brt3(teller - 100).Length
                        While Brt3(teller - 100).Length < LC + 8
                            Brt3(teller - 100) = " " & Brt3(teller - 100)
                        End While
                        PNTA3(teller - 100) = PNTA(teller + Pointer)
                        LC = lengte - PNTA3(teller - 100).Length
                        While PNTA3(teller - 100).Length < LC - 1
                            PNTA3(teller - 100) = " " & PNTA3(teller - 100)
                        End While
                        TotA += PNTA(teller + Pointer)
                        SPNTA3(teller - 100) = TotA.ToString
                        LC = lengte - SPNTA3(teller - 100).Length
                        While SPNTA3(teller - 100).Length < LC
                            SPNTA3(teller - 100) = " " & SPNTA3(teller - 100)
                        End While
                        If OngelijkeBRT = False Or (OngelijkeBRT And (PNTB(teller + Pointer) <> "")) Then
                            PNTB3(teller - 100) = PNTB(teller + Pointer)
                            LC = lengte - PNTB3(teller - 100).Length
                            While PNTB3(teller - 100).Length < LC
                                PNTB3(teller - 100) = " " & PNTB3(teller - 100)
                            End While
                            TotB += PNTB(teller + Pointer)
                            SPNTB3(teller - 100) = TotB.ToString
                            LC = lengte - SPNTB3(teller - 100).Length
                            While SPNTB3(teller - 100).Length < LC
                                SPNTB3(teller - 100) = " " & SPNTB3(teller - 100)
                            End While
                        End If
                    End If
                Next
                Info = ""
                ' A single page always prints all 50 rows. On multi-page sheets the row count is
                ' the turns on the page, at most 50 (the rows of the first block), and PageVar
                ' records how many blocks are used.
                Select Case NumberOfPages
                    Case 1
                        For teller As Integer = 1 To 50
                            Info += vbCrLf & Brt(teller) & PNTA1(teller) & SPNTA1(teller) & "     " & PNTB1(teller) & SPNTB1(teller) & "     " & Brt2(teller) & PNTA2(teller) & SPNTA2(teller) & "    " & PNTB2(teller) & SPNTB2(teller) & "     " & Brt3(teller) & PNTA3(teller) & SPNTA3(teller) & "    " & PNTB3(teller) & SPNTB3(teller)
                        Next
                        Wedstrijdbladen(1) = Info
                        PageVar(1) = Math.Ceiling(PaginaTeller(Afdrukbladen) / 50)
                    Case Is > 1
                        ' For example, with 160 turns, page 1 has 150 turns and gets 50 rows and 3
                        ' blocks. Page 2 has 10 turns and goes to the last branch: 10 rows, 1
                        ' block.
                        If PaginaTeller(Afdrukbladen) > 100 Then
                            Dim rij As Integer = Math.Min(PaginaTeller(Afdrukbladen), 50)
                            For teller As Integer = 1 To rij
                                Info += vbCrLf & Brt(teller) & PNTA1(teller) & SPNTA1(teller) & "     " & PNTB1(teller) & SPNTB1(teller) & "     " & Brt2(teller) & PNTA2(teller) & SPNTA2(teller) & "    " & PNTB2(teller) & SPNTB2(teller) & "     " & Brt3(teller) & PNTA3(teller) & SPNTA3(teller) & "    " & PNTB3(teller) & SPNTB3(teller)
                            Next
                            PageVar(Afdrukbladen) = 3
                        ElseIf PaginaTeller(Afdrukbladen) > 50 Then
                            Dim rij As Integer = Math.Min(PaginaTeller(Afdrukbladen), 50)
                            For teller As Integer = 1 To rij
                                Info += vbCrLf & Brt(teller) & PNTA1(teller) & SPNTA1(teller) & "     " & PNTB1(teller) & SPNTB1(teller) & "     " & Brt2(teller) & PNTA2(teller) & SPNTA2(teller) & "    " & PNTB2(teller) & SPNTB2(teller) & "     " & Brt3(teller) & PNTA3(teller) & SPNTA3(teller) & "    " & PNTB3(teller) & SPNTB3(teller)
                            Next
                            PageVar(Afdrukbladen) = 2
                        Else
                            For teller As Integer = 1 To PaginaTeller(Afdrukbladen)
                                Info += vbCrLf & Brt(teller) & PNTA1(teller) & SPNTA1(teller) & "     " & PNTB1(teller) & SPNTB1(teller) & "     " & Brt2(teller) & PNTA2(teller) & SPNTA2(teller) & "    " & PNTB2(teller) & SPNTB2(teller) & "     " & Brt3(teller) & PNTA3(teller) & SPNTA3(teller) & "    " & PNTB3(teller) & SPNTB3(teller)
                            Next
                            PageVar(Afdrukbladen) = 1
                        End If
                        Wedstrijdbladen(Afdrukbladen) = Info
                End Select
                ' Header: game part (Spelers.Onderdeel) and date on one line, then both players
                ' with their TSP values.
                Dim tekst1 As String = ""
                tekst1 = "     " & Spelers.Onderdeel & "  " & vbTab & "  Datum  : " & Datum & vbCrLf
                tekst1 += "     Speler A : " & PlayerA & "          Speler B : " & PlayerB & vbCrLf
                Dim TpV As String
                ' TSPA is text compared as a number. Longer TSP values get fewer leading spaces so
                ' the heading keeps a similar width; the headings are then left-padded to 26
                ' characters for A and 23 for B.
                If TSPA > 99 Then
                    TpV = "A  (" & TSPA & ")"
                ElseIf TSPA > 9 Then
                    TpV = " A  (" & TSPA & ")"
                Else
                    TpV = "  A  (" & TSPA & ")"
                End If
                Dim TpN As String
                If TSPB > 99 Then
                    TpN = "B  (" & TSPB & ")"
                ElseIf TSPB > 9 Then
                    TpN = " B  (" & TSPB & ")"
                Else
                    TpN = "  B  (" & TSPB & ")"
                End If
                While TpV.Length < 26
                    TpV = " " & TpV
                End While
                While TpN.Length < 23
                    TpN = " " & TpN
                End While
                ' The A and B headings are repeated once for each block in use, separated by tabs,
                ' so they stand above the matching columns.
                Select Case PageVar(Afdrukbladen)
                    Case 1
                        tekst1 = vbCrLf & tekst1 & vbCrLf & TpV & TpN
                        Afdruk_Wedstr(Afdrukbladen) = tekst1
                    Case 2
                        tekst1 = vbCrLf & tekst1 & vbCrLf & TpV & TpN & vbTab & "  " & TpV & TpN
                        Afdruk_Wedstr(Afdrukbladen) = tekst1
                    Case 3
                        tekst1 = vbCrLf & tekst1 & vbCrLf & TpV & TpN & vbTab & "  " & TpV & TpN & vbTab & "    " & TpV & TpN
                        Afdruk_Wedstr(Afdrukbladen) = tekst1
                End Select
            Next
            ' Puts each page's header in front of its rows.
            For tellerX As Integer = 1 To Afdrukbladen
                Wedstrijdbladen(tellerX) = Afdruk_Wedstr(tellerX) & Wedstrijdbladen(tellerX)
            Next
            NumberOfPages = Afdrukbladen
            ' Makes PrintPage begin again at page 1.
            Afdrukteller = 0
            T1Tick = 0
            If FoutKnipperTimer.Enabled = True Then FoutKnipperTimer.Stop() : Label1.BackColor = bColor : Label1.ForeColor = Color.Black : Label1.Text = "wedstrijdblad afdrukken"
            'Print Queue leegmaken
            Try
                ' If the queue cannot be opened, the label flashes "Printer niet gevonden" and
                ' nothing is printed.
                Using localPrintServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
                Using localPrintQueue As New PrintQueue(localPrintServer, localPrintServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
                If localPrintQueue.NumberOfJobs > 0 Then localPrintQueue.Purge()
                End Using
                End Using
            Catch
                Label1.BackColor = System.Drawing.Color.Yellow
                Label1.Text = "Printer niet gevonden"
                FoutKnipperTimer.Start()
                Exit Sub
            End Try
            Label1.BackColor = System.Drawing.Color.Yellow
            Label1.Text = "Printen voorbereiden"
            Application.DoEvents()

            PrintDialog1.ShowNetwork = False
            ' A second online check, this time on PrintDialog1's printer. If that printer is
            ' offline, Dialog1 is shown modally and the label goes back to idle.
            If PrinterIsOnline(PrintDialog1.PrinterSettings.PrinterName) = False Then
                With Dialog1
                    .Label1.Text = "Printer is niet verbonden"
                    .ShowDialog()
                    .Dispose()
                End With
                Label1.BackColor = bColor
                Label1.Text = "Wedstrijdblad afdrukken"
                Exit Sub
            End If
            Application.DoEvents()
            ' The queue is purged once more just before printing; a failure here is ignored.
            Try
                Using localPrintServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
                Using localPrintQueue As New PrintQueue(localPrintServer, localPrintServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
                If localPrintQueue.NumberOfJobs > 0 Then localPrintQueue.Purge()
                End Using
                End Using
            Catch

            End Try
            ' StandardPrintController prints without the page-progress dialog that WinForms shows
            ' by default.
            PrintDocument1.PrintController = New StandardPrintController

            If Spelers.AfdrukDubbel Then PrintDocument1.PrinterSettings.Copies = 2 Else PrintDocument1.PrinterSettings.Copies = 1
            PrintDocument1.DefaultPageSettings.Landscape = False
            ' Print runs synchronously and raises PrintPage once per page.
            PrintDocument1.Print() 'wedstrijdblad printen
            Application.DoEvents()
            PrintDocument1.Dispose()
        Catch
            With FoutMelding
                .Label1.Text = "Bestand is beschadigd"
                .ShowDialog()
                Me.Close()
            End With
        End Try
        Me.TopMost = True 'Originele settings herstellen
        Application.DoEvents()
        Me.TopMost = False

    End Sub

    ''' <summary>
    ''' Each call draws the next stored page as one string, in Calibri 12 bold at (10, 0).
    ''' HasMorePages stays True until Afdrukteller reaches NumberOfPages. Each call also starts
    ''' PrintTimer, which is then left running for the later pages.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono draws a printer's 1/100 inch as a point: scaled back to the page, as on Windows.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
        PrintTimer.Start()
        Dim printFont As Font
        Dim Info As String
        Afdrukteller += 1
        printFont = New Font("Calibri", 12, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Info = Wedstrijdbladen(Afdrukteller)
        e.Graphics.DrawString(Info, printFont, System.Drawing.Brushes.Black, 10, 0)
        If (Afdrukteller < NumberOfPages) Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Opens the default queue on every tick. T1Tick goes back to 0 whenever the job count changes.
    ''' After more than 120 ticks with no change, the jobs are purged and the label flashes an
    ''' error. Otherwise, pending jobs show "printing", and an empty queue counts as printed: the
    ''' label turns blue, the form waits 3 seconds and closes.
    ''' </summary>
    Private Sub PrintTimer_Tick_1(sender As System.Object, e As System.EventArgs) Handles PrintTimer.Tick
        Using localPrintServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
        Using localPrintQueue As New PrintQueue(localPrintServer, localPrintServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
        T1Tick += 1
        If NumberOfPrinterJobs <> localPrintQueue.NumberOfJobs Then T1Tick = 0
        NumberOfPrinterJobs = localPrintQueue.NumberOfJobs
        If T1Tick > 120 Then
            Label1.Text = "Printerfout of geen netwerk" 'Afdrukken afbreken als de netwerkverbinding verbroken is.
            T1Tick = 0
            PrintTimer.Stop()
            Application.DoEvents()
            Try     'Print Queue leegmaken
                If localPrintQueue.NumberOfJobs > 0 Then localPrintQueue.Purge()
            Catch
                Label1.Text = "Printer niet gevonden"
                Exit Sub
            End Try
            FoutKnipperTimer.Start()

            Exit Sub
        End If
        If localPrintQueue.NumberOfJobs > 0 Then Label1.Text = "Bezig met afdrukken" : Label1.BackColor = System.Drawing.Color.Yellow : Label1.ForeColor = Color.Black : Exit Sub
        If localPrintQueue.NumberOfJobs = 0 Then Label1.Text = "Uitslag afgedrukt" : Label1.BackColor = System.Drawing.Color.LightSkyBlue : Label1.ForeColor = Color.Black : PrintTimer.Stop() : Application.DoEvents() : T1Tick = 0 : Threading.Thread.Sleep(3000) : Me.Close()
        End Using
        End Using
    End Sub
    ''' <summary>
    ''' Retry by clicking the label. For a default printer that Spelers.PrinterIsUSB does not report
    ''' as USB, Wi-Fi is checked through Spelers.CheckWifi, and failing that a ping is sent. Only an
    ''' exception from Ping stops the retry; a False result lets it go on. While the label shows the
    ''' printer or network error, a click does nothing.
    ''' </summary>
    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click
        Dim PS As New PrinterSettings
        Dim PosPr As String = PS.PrinterName
        Dim usb As Boolean = Spelers.PrinterIsUSB(PosPr)
        If usb = False Then
            Spelers.WifiConnected = False
            Spelers.CheckWifi()
            If Spelers.WifiConnected = False Then
                Try
                    My.Computer.Network.Ping("www.microsoft.com")
                Catch
                    With Dialog2
                        .Label1.Text = "Geen netwerkverbinding"
                        .Label2.Text = "Printer kan niet afdrukken"
                        .ShowDialog()
                        .Dispose()
                    End With
                    Exit Sub
                End Try
            End If
        End If

        If Label1.Text <> "Printerfout of geen netwerk" Then WedstrijdbladDrukken()
    End Sub
    ''' <summary>
    ''' Stops itself first, so reading and printing run once, after Load has shown the form.
    ''' </summary>
    Private Sub StartAfdrukTimer_Tick(sender As System.Object, e As System.EventArgs) Handles StartAfdrukTimer.Tick
        StartAfdrukTimer.Stop()
        ReadAfdruk()
        WedstrijdbladDrukken()
    End Sub
    ''' <summary>
    ''' Switches the label between orange and yellow on each tick while an error is shown.
    ''' WedstrijdbladDrukken stops this timer.
    ''' </summary>
    Private Sub FoutKnipperTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FoutKnipperTimer.Tick
        If Label1.BackColor <> Color.Orange Then Label1.BackColor = Color.Orange : Return
        Label1.BackColor = Color.Yellow
    End Sub
End Class
