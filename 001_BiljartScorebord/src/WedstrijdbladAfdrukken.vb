' Prints a match's score sheet from a text file and then follows the job in the default Windows
' print queue, with the form's two buttons showing each state by their text and colour. Loading
' the form sizes it, and StartTimer then calls WedstrijdbladDrukken once. That method checks the
' network and the printer, reads the file into shared Spelers fields, lays out pages of 150
' innings as plain text and hands them to PrintDocument1. PrintDocument1_PrintPage draws one
' stored page per call and starts PrintTimer, whose ticks watch the queue until it empties or
' stalls. BlockClick and the Afdrukknop text together stop a second print from starting while one
' is under way, and Option Compare Text makes the string comparisons, InStr and Select Case here
' ignore case.
Option Compare Text

Imports System.Drawing.Printing
Imports System.Printing
Imports System.Management
Imports System.Threading
Imports System.IO
Imports System.Runtime.InteropServices

Public Class WedstrijdbladAfdrukken
    ''' <summary>
    ''' Re-entry guard: set True once WedstrijdbladDrukken starts real work and cleared again on
    ''' each of its later exits, so a call arriving meanwhile returns at once.
    ''' </summary>
    Dim BlockClick As Boolean = False
    ''' <summary>
    ''' Path of the match file that WedstrijdbladDrukken opens with no prior check, so it must hold
    ''' a readable file before printing starts.
    ''' </summary>
    Friend Bestand As String = ""
    Private WedstrijdDatum As String = ""
    Dim Spelsoort As String = ""
    Dim AfdrukBlad As String = ""
    ''' <summary>
    ''' One-based index of the page PrintPage draws next; reset to 0 before each print.
    ''' </summary>
    Dim AfdrukTeller As Integer = 0
    ''' <summary>
    ''' Finished page texts at indices 1 to NumberOFPages; index 0 is left empty.
    ''' </summary>
    Dim Wedstrijdbladen As Object()
    Dim NumberOFPages As Integer = 0
    ''' <summary>
    ''' Job count of the default queue seen on the previous PrintTimer tick.
    ''' </summary>
    Dim NumberOfPrinterJobs As Integer = 0
    ''' <summary>
    ''' Consecutive PrintTimer ticks with an unchanged job count; above 120 the job is treated as
    ''' stuck.
    ''' </summary>
    Dim T1Tick As Integer = 0
    ''' <summary>
    ''' Lists every Win32_Printer entry through WMI and compares names without case; the result is
    ''' False when no entry has that name or when its WorkOffline property reads true.
    ''' </summary>
    Public Function PrinterIsOnline(ByVal sPrinterName As String) As Boolean

        PrinterIsOnline = False

        Dim scope5 As New ManagementScope("\root\cimv2")
        scope5.Connect()

        ' Query the installed printers
        Using searcher5 As New ManagementObjectSearcher("SELECT * FROM Win32_Printer")

        Dim ReturnMsg As String = String.Empty

        For Each WmiPrinter As ManagementObject In searcher5.Get()
            If WmiPrinter("Name").ToString.ToLower.Equals(sPrinterName.ToLower) Then
                If WmiPrinter("WorkOffline").ToString.ToLower.Equals("true") Then
                    PrinterIsOnline = False
                Else
                    PrinterIsOnline = True
                End If
                Exit For

            End If
        Next
        End Using
    End Function
    ''' <summary>
    ''' Setting DialogResult before Close lets a caller that used ShowDialog see which button ended
    ''' the form.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub WedstrijdbladAfdrukken_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Spelers.cur
        With Afdrukknop
            ' The margin scales with Spelers.Verhh, e.g. 1.5 gives 15, and serves as both left and
            ' top offset.
            .Left = 10 * Spelers.Verhh
            .Top = .Left
            ' Uses the form's width as it is before it is recomputed below from this button.
            .Width = Me.Width * Spelers.Verhh
            .Font = New Font(Afdrukknop.Font.Name, Afdrukknop.Font.Size * Spelers.Verhh)
        End With
        With Sluiten
            .Left = Afdrukknop.Left
            .Top = Afdrukknop.Bottom + .Left
            .Width = Afdrukknop.Width
            .Font = Afdrukknop.Font
        End With
        ' The form is resized to wrap both buttons with one margin on each side.
        Me.Width = Afdrukknop.Width + 2 * Afdrukknop.Left
        Me.Height = Sluiten.Bottom - Afdrukknop.Top + 2 * Afdrukknop.Left
        ' Centres the form vertically on half of Spelers.ResV; the horizontal position is left as
        ' it is.
        Me.Top = Spelers.ResV / 2 - Me.Height / 2

        ' SetCursorPos takes screen coordinates, so the form's position is added to the button
        ' offsets to move the pointer toward the Sluiten button.
        SetCursorPos(Me.Left + 50 * Spelers.Verhh, Me.Top + Sluiten.Top)
        Application.DoEvents()
        ' Printing starts from StartTimer_Tick rather than here, so Load can finish and the form
        ' can show before the work begins.
        StartTimer.Start()
    End Sub
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer

    Private Sub Afdrukknop_Click(sender As Object, e As EventArgs) Handles Afdrukknop.Click
        Dim SS As New PrinterSettings : Dim P As String = SS.PrinterName
        ' USB printers skip the network check; otherwise only an exception from Ping aborts,
        ' because a ping that merely gets no reply returns False and printing goes on.
        If Not Spelers.PrinterIsUSB(P) Then
            Spelers.WifiConnected = False

            Spelers.CheckWifi()
            If Spelers.WifiConnected = False Then
                Try
                    My.Computer.Network.Ping("www.microsoft.com")
                Catch
                    Dialog2.Label1.Text = "Geen netwerkverbinding"
                    Dialog2.Label2.Text = "Printer kan niet afdrukken"
                    Dialog2.ShowDialog()
                    Dialog2.Dispose()
                    Exit Sub
                End Try
            End If
        End If

        ' After an error the first click only clears the error state and stops the blinking; the
        ' new text matches none of WedstrijdbladDrukken's checks, so the next click prints.
        If InStr(Afdrukknop.Text, "Printerfout") > 0 Then
            Afdrukknop.Text = "Laatste wedstrijdblad afdrukken"
            Afdrukknop.BackColor = Color.Lime
            Knippertimer.Stop()
            Exit Sub
        End If
        WedstrijdbladDrukken()
    End Sub

    Public Sub WedstrijdbladDrukken()
        Dim S2 As New PrinterSettings : Dim P2 As String = S2.PrinterName
        ' Repeats the network check of Afdrukknop_Click because StartTimer calls this method
        ' directly.
        If Not Spelers.PrinterIsUSB(P2) Then
            Spelers.WifiConnected = False

            Spelers.CheckWifi()
            If Spelers.WifiConnected = False Then
                Try
                    My.Computer.Network.Ping("www.microsoft.com")
                Catch
                    Dialog2.Label1.Text = "Geen netwerkverbinding"
                    Dialog2.Label2.Text = "Printer kan niet afdrukken"
                    Dialog2.ShowDialog()
                    Dialog2.Dispose()
                    Exit Sub
                End Try
            End If
        End If


        Dim OB As Boolean = False
        Try
            ' BlockClick is cleared as soon as Print returns, so from then on these button texts,
            ' kept up to date by PrintTimer, are what stop a second print.
            If (Afdrukknop.Text = "Bezig met afdrukken") Or (Afdrukknop.Text = "Printen voorbereiden") Then Exit Sub
            Knippertimer.Stop()
            If BlockClick = True Then Exit Sub


            ' After a finished print, the first call only resets the button; a second call prints
            ' again.
            If Afdrukknop.Text = "Uitslag afgedrukt" Then

                Afdrukknop.BackColor = Color.Lime
                Afdrukknop.Text = "Wedstrijdblad afdrukken"
                Exit Sub
            End If

            If (InStr(Afdrukknop.Text, "Printerfout") > 0 Or Afdrukknop.Text = "Uitslag afgedrukt" Or Afdrukknop.Text = "Printer niet gevonden") Then
                Afdrukknop.BackColor = Color.Yellow
                Afdrukknop.Text = "Wedstrijdblad afdrukken"
                BlockClick = False

                Exit Sub
            End If
            ' Set only after the state-resetting exits above, so those never leave the guard on.
            BlockClick = True


            Dim settings As New PrinterSettings
            Dim myPrintDocument1 As String = settings.PrinterName
            Dim InstalledPrinter As Boolean = False
            ' One printer whose upper-cased name has none of the virtual-printer markers is
            ' enough; which printer is the default is not looked at here.
            For Each strPrinter As String In PrinterSettings.InstalledPrinters
                If InStr(UCase(strPrinter), " PDF") = 0 And InStr(UCase(strPrinter), "ONENOTE") = 0 _
                And InStr(UCase(strPrinter), "XPS DOCUMENT") = 0 And InStr(UCase(strPrinter), "DOCUMENT WRITER") = 0 _
                And InStr(UCase(strPrinter), "FAX") = 0 Then InstalledPrinter = True
            Next

            If Not InstalledPrinter Then
                Dialog1.Label1.Text = "Geen printer geïnstalleerd"
                Dialog1.ShowDialog()
                Dialog1.Dispose()
                Afdrukknop.BackColor = Color.Yellow
                BlockClick = False
                Exit Sub
            End If

            Dim printerfound As Boolean = False : Dim Serverstate As Boolean = False
            ' Opening the local print server and its default queue with administrative access; any
            ' exception counts as a server that cannot be reached.
            Try
                Using printServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
                Using printQueue As New PrintQueue(printServer, printServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
                Serverstate = True
                End Using
                End Using
            Catch
                Serverstate = False
            End Try

            If PrinterIsOnline(myPrintDocument1) = False Or Serverstate = False Then
                Afdrukknop.BackColor = Color.Orange
                Afdrukknop.Text = "Printer niet verbonden"
                BlockClick = True
                ' DoEvents paints the orange text before Thread.Sleep blocks the UI thread for 4
                ' seconds.
                Application.DoEvents()
                Thread.Sleep(4000)
                Afdrukknop.BackColor = Color.Yellow
                Afdrukknop.Text = "Wedstrijdblad afdrukken"
                Application.DoEvents()
                BlockClick = False
                Exit Sub
            End If

            Dim BestandNaam As String = Bestand, Numberline As Integer = 0

            ' Expected layout: game type, a semicolon line whose third field may be OB, date, name
            ' and target of A, name and target of B, then per innings a line for A's score
            ' followed by B's; Val turns any non-numeric line into 0.
            Using myStream As New StreamReader(BestandNaam)
                Spelsoort = myStream.ReadLine()
                Try
                    ' A line without a semicolon makes Line(1) throw, and the empty Catch then
                    ' leaves OB False.
                    Dim Line() As String = myStream.ReadLine.Split(";")
                    Line(1) = Line(1).Trim(";")
                    If Line.Length > 2 AndAlso Line(2) = "OB" Then OB = True
                Catch

                End Try
                WedstrijdDatum = myStream.ReadLine()
                Spelers.SpelerA = myStream.ReadLine()
                Spelers.TeSpelenA = Val(myStream.ReadLine())
                Spelers.SpelerB = myStream.ReadLine()
                Spelers.TeSpelenB = Val(myStream.ReadLine())

                ' Numberline ends as the innings count; ResultA and ResultB are filled from index
                ' 1.
                While (Not myStream.EndOfStream)
                    Numberline += 1
                    Spelers.ResultA(Numberline) = Val(myStream.ReadLine())
                    Spelers.ResultB(Numberline) = Val(myStream.ReadLine())
                End While
            End Using

            ' Expands the short Klein- names and hyphenates "Matchtafel Drieband"; any other text
            ' passes through unchanged.
            Select Case Spelsoort
                Case "Klein-Vrijspel"
                    Spelsoort = "Kleine tafel Vrijspel"
                Case "Klein-Band"
                    Spelsoort = "Kleine tafel Band"
                Case "Klein-Kader"
                    Spelsoort = "Kleine tafel Kader"
                Case "Klein-Drieband"
                    Spelsoort = "Kleine tafel Drieband"
                Case "Matchtafel-Vrijspel"
                    Spelsoort = "Matchtafel-Vrijspel"
                Case "Matchtafel-Band"
                    Spelsoort = "Matchtafel-Band"
                Case "Matchtafel-Kader"
                    Spelsoort = "Matchtafel-Kader"
                Case "Matchtafel Drieband"
                    Spelsoort = "Matchtafel-Drieband"
            End Select

            ' Each page holds 150 innings in three 50-row blocks: 160 innings gives Ceiling(1.067)
            ' = 2 pages, the second holding innings 151 to 160; 0 innings gives 0 pages and the
            ' loop below never runs.
            Dim AantalBladen As Byte = Math.Ceiling(Numberline / 150)
            Spelers.GespeeldeBeurten = Numberline
            Dim Afdruk(AantalBladen) As String
            Dim Speler1 As String = Spelers.SpelerA & " (" & Spelers.TeSpelenA & ")"
            Dim Speler2 As String = Spelers.SpelerB & " (" & Spelers.TeSpelenB & ")"
            Dim Beurtenblad As String = ""

            ' Base width for right-aligning numbers; see the padding below for how the final width
            ' depends on the number's length.
            Dim Aufstand As Byte = 11
            Dim aanvul As Byte = 0
            ' One array per column of each block, rows 1 to 50, reused for every page and cleared
            ' row by row.
            Dim ABeurtuit(50) As String
            ' Running totals for A and B that are never reset between pages, so page 2 continues
            ' page 1's totals.
            Dim teller As Short = 0, teller2 As Short = 0
            Dim Auit1(50) As String
            Dim BBeurtuit1(50) As String
            Dim TotA1(50) As String
            Dim TotB1(50) As String
            Dim Aresult1(50) As Short
            Dim Bresult1(50) As Short
            Dim A2beurt(50) As String
            Dim A2uit(50) As String
            Dim Att2(50) As String
            Dim B2uit(50) As String
            Dim Tot2B(50) As String
            Dim B2result(50) As Short
            Dim A3beurt(50) As String
            Dim A3uit(50) As String
            Dim Att3(50) As String
            Dim B3uit(50) As String
            Dim Tot3B(50) As String
            Dim B3result(50) As Short
            Dim x As Integer = 0
            Dim GespeeldeBeurtenTeller As Integer = 0
            Dim BeurtenTeller(AantalBladen) As String
            Dim BeurtenGespeeld(AantalBladen) As Integer
            Dim NumberOfLines(AantalBladen) As Byte
            Dim Bladnummer(AantalBladen) As String

            For J As Integer = 1 To AantalBladen
                ' x is the innings offset of this page, (page - 1) * 150, added to the row index
                ' to get the innings number.
                x = GespeeldeBeurtenTeller * 150
                GespeeldeBeurtenTeller += 1
                ' Counts the innings placed on this page across all three blocks.
                BeurtenGespeeld(GespeeldeBeurtenTeller) = 0
                For k As Integer = 1 To 50
                    ABeurtuit(k) = "" : Auit1(k) = "" : TotA1(k) = "" : BBeurtuit1(k) = "" : TotB1(k) = ""
                    ' Rows past the last innings stay empty strings, so short blocks print blank.
                    If Spelers.GespeeldeBeurten >= k + x Then
                        BeurtenGespeeld(GespeeldeBeurtenTeller) += 1
                        ABeurtuit(k) = Str(k + x)
                        ' Str puts a space before a positive number and the loop pads to 11 minus
                        ' that length: innings 5 becomes " 5", length 2, padded to 9 characters,
                        ' while " 12" is padded to 8.
                        aanvul = Aufstand - ABeurtuit(k).Length
                        While ABeurtuit(k).Length < aanvul
                            ABeurtuit(k) = " " & ABeurtuit(k)
                        End While
                        Auit1(k) = Str(Spelers.ResultA(k + x))
                        aanvul = Aufstand - Auit1(k).Length
                        While Auit1(k).Length < aanvul
                            Auit1(k) = " " & Auit1(k)
                        End While

                        ' ToString adds no leading space, so a total of 7 is "7" and is padded to
                        ' 10 characters.
                        teller += Spelers.ResultA(k + x)
                        TotA1(k) = teller.ToString
                        aanvul = Aufstand - TotA1(k).Length
                        While TotA1(k).Length < aanvul
                            TotA1(k) = " " & TotA1(k)
                        End While

                        ' Every innings but the last one of the match prints B's score.
                        If Numberline > k + x Then

                            BBeurtuit1(k) = Str(Spelers.ResultB(k + x))
                            aanvul = Aufstand - BBeurtuit1(k).Length
                            While BBeurtuit1(k).Length < aanvul
                                BBeurtuit1(k) = " " & BBeurtuit1(k)
                            End While
                            teller2 += Spelers.ResultB(k + x)
                            TotB1(k) = teller2.ToString
                            aanvul = Aufstand - TotB1(k).Length

                            While TotB1(k).Length < aanvul
                                TotB1(k) = " " & TotB1(k)
                            End While

                        Else
                            If Not OB Or (OB And Numberline = k + x And Spelers.ResultB(k + x) > 0) Then
                                BBeurtuit1(k) = Str(Spelers.ResultB(k + x))
                                aanvul = Aufstand - BBeurtuit1(k).Length
                                While BBeurtuit1(k).Length < aanvul
                                    BBeurtuit1(k) = " " & BBeurtuit1(k)
                                End While
                                teller2 += Spelers.ResultB(k + x)
                                TotB1(k) = teller2.ToString
                                aanvul = Aufstand - TotB1(k).Length

                                While TotB1(k).Length < aanvul
                                    TotB1(k) = " " & TotB1(k)
                                End While
                            End If
                        End If

                    End If
                Next

                For k As Integer = 51 To 100
                    A2beurt(k - 50) = "" : A2uit(k - 50) = "" : Att2(k - 50) = "" : B2uit(k - 50) = "" : Tot2B(k - 50) = ""
                    If Spelers.GespeeldeBeurten >= k + x Then
                        BeurtenGespeeld(GespeeldeBeurtenTeller) += 1
                        A2beurt(k - 50) = Str(k + x)
                        aanvul = Aufstand - A2beurt(k - 50).Length
                        ' Blocks two and three pad the innings number 8 characters further,
                        ' widening the gap before each block.
                        While A2beurt(k - 50).Length < aanvul + 8
                            A2beurt(k - 50) = " " & A2beurt(k - 50)
                        End While
                        A2uit(k - 50) = Str(Spelers.ResultA(k + x))
                        aanvul = Aufstand - A2uit(k - 50).Length
                        While A2uit(k - 50).Length < aanvul
                            A2uit(k - 50) = " " & A2uit(k - 50)
                        End While

                        teller += Spelers.ResultA(k + x)
                        Att2(k - 50) = teller.ToString
                        aanvul = Aufstand - Att2(k - 50).Length
                        While Att2(k - 50).Length < aanvul
                            Att2(k - 50) = " " & Att2(k - 50)
                        End While

                        ' B's innings as in the first block: with OB the match's last one only when B scored.
                        If Not OB Or Numberline > k + x Or Spelers.ResultB(k + x) > 0 Then

                            B2uit(k - 50) = Str(Spelers.ResultB(k + x))
                            aanvul = Aufstand - B2uit(k - 50).Length
                            While B2uit(k - 50).Length < aanvul
                                B2uit(k - 50) = " " & B2uit(k - 50)
                            End While
                            teller2 += Spelers.ResultB(k + x)
                            Tot2B(k - 50) = teller2.ToString
                            aanvul = Aufstand - Tot2B(k - 50).Length
                            While Tot2B(k - 50).Length < aanvul
                                Tot2B(k - 50) = " " & Tot2B(k - 50)
                            End While

                        End If
                    End If
                Next

                For k As Integer = 101 To 150
                    A3beurt(k - 100) = "" : A3uit(k - 100) = "" : Att3(k - 100) = "" : B3uit(k - 100) = "" : Tot3B(k - 100) = ""
                    If Spelers.GespeeldeBeurten >= k + x Then
                        BeurtenGespeeld(GespeeldeBeurtenTeller) += 1
                        A3beurt(k - 100) = Str(k + x)
                        aanvul = Aufstand - A3beurt(k - 100).Length
                        While A3beurt(k - 100).Length < aanvul + 8
                            A3beurt(k - 100) = " " & A3beurt(k - 100)
                        End While
                        A3uit(k - 100) = Str(Spelers.ResultA(k + x))
                        aanvul = Aufstand - A3uit(k - 100).Length
                        While A3uit(k - 100).Length < aanvul
                            A3uit(k - 100) = " " & A3uit(k - 100)
                        End While

                        teller += Spelers.ResultA(k + x)
                        Att3(k - 100) = teller.ToString
                        aanvul = Aufstand - Att3(k - 100).Length
                        While Att3(k - 100).Length < aanvul
                            Att3(k - 100) = " " & Att3(k - 100)
                        End While

                        ' B's innings as in the first block: with OB the match's last one only when B scored.
                        If Not OB Or Numberline > k + x Or Spelers.ResultB(k + x) > 0 Then

                            B3uit(k - 100) = Str(Spelers.ResultB(k + x))
                            aanvul = Aufstand - B3uit(k - 100).Length
                            While B3uit(k - 100).Length < aanvul
                                B3uit(k - 100) = " " & B3uit(k - 100)
                            End While
                            teller2 += Spelers.ResultB(k + x)
                            Tot3B(k - 100) = teller2.ToString
                            aanvul = Aufstand - Tot3B(k - 100).Length
                            While Tot3B(k - 100).Length < aanvul
                                Tot3B(k - 100) = " " & Tot3B(k - 100)
                            End While

                        End If


                    End If
                Next

                Beurtenblad = ""
                ' Page 1 always emits 50 rows. Other pages emit one row per innings, at most 50
                ' (the rows of the first block). For example, 40 innings gives 40 rows.
                Select Case GespeeldeBeurtenTeller
                    Case 1
                        For k As Integer = 1 To 50
                            ' Each text row joins row k of the three blocks, so innings k, k + 50
                            ' and k + 100 of the page share one line.
                            Beurtenblad = Beurtenblad & vbCrLf & ABeurtuit(k) & Auit1(k) & TotA1(k) & "     " & BBeurtuit1(k) & TotB1(k) & "     " & A2beurt(k) & A2uit(k) & Att2(k) & "     " & B2uit(k) & Tot2B(k) & "     " & A3beurt(k) & A3uit(k) & Att3(k) & "     " & B3uit(k) & Tot3B(k)
                        Next
                        BeurtenTeller(1) = Beurtenblad
                        ' NumberOfLines holds how many blocks the page uses and so how many header
                        ' label pairs it gets, e.g. 120 innings gives Ceiling(2.4) = 3.
                        NumberOfLines(1) = Math.Ceiling(BeurtenGespeeld(GespeeldeBeurtenTeller) / 50)
                    Case Is > 1
                        If BeurtenGespeeld(GespeeldeBeurtenTeller) > 100 Then
                            Dim x1 As Double = Math.Min(BeurtenGespeeld(GespeeldeBeurtenTeller), 50)

                            For k As Double = 1 To x1
                                Beurtenblad = Beurtenblad & vbCrLf & ABeurtuit(k) & Auit1(k) & TotA1(k) & "     " & BBeurtuit1(k) & TotB1(k) & "     " & A2beurt(k) & A2uit(k) & Att2(k) & "     " & B2uit(k) & Tot2B(k) & "     " & A3beurt(k) & A3uit(k) & Att3(k) & "     " & B3uit(k) & Tot3B(k)
                            Next
                            NumberOfLines(GespeeldeBeurtenTeller) = 3
                        ElseIf BeurtenGespeeld(GespeeldeBeurtenTeller) > 50 Then
                            Dim x1 As Double = Math.Min(BeurtenGespeeld(GespeeldeBeurtenTeller), 50)

                            For k As Double = 1 To x1
                                Beurtenblad = Beurtenblad & vbCrLf & ABeurtuit(k) & Auit1(k) & TotA1(k) & "     " & BBeurtuit1(k) & TotB1(k) & "     " & A2beurt(k) & A2uit(k) & Att2(k) & "     " & B2uit(k) & Tot2B(k) & "     " & A3beurt(k) & A3uit(k) & Att3(k) & "     " & B3uit(k) & Tot3B(k)
                            Next
                            NumberOfLines(GespeeldeBeurtenTeller) = 2
                        Else
                            Dim x1 As Integer = BeurtenGespeeld(GespeeldeBeurtenTeller)

                            For k As Integer = 1 To x1
                                Beurtenblad = Beurtenblad & vbCrLf & ABeurtuit(k) & Auit1(k) & TotA1(k) & "     " & BBeurtuit1(k) & TotB1(k) & "     " & A2beurt(k) & A2uit(k) & Att2(k) & "     " & B2uit(k) & Tot2B(k) & "     " & A3beurt(k) & A3uit(k) & Att3(k) & "     " & B3uit(k) & Tot3B(k)
                            Next
                            NumberOfLines(GespeeldeBeurtenTeller) = 1
                        End If
                        BeurtenTeller(GespeeldeBeurtenTeller) = Beurtenblad
                End Select

                AfdrukBlad = "     " & Spelers.Onderdeel & "  " & vbTab & "   Datum : " & WedstrijdDatum & vbCrLf
                AfdrukBlad &= "     Speler A : " & Speler1 & "          Speler B : " & Speler2 & vbCrLf

                Dim SpelerASpace As String
                ' Fewer leading spaces as the target gains digits, then left-padded to 27
                ' characters (22 for B): a target of 25 gives " A  (25)", 8 characters, so 19
                ' spaces are added.
                If Spelers.TeSpelenA > 99 Then
                    SpelerASpace = "A  (" & Spelers.TeSpelenA & ")"
                ElseIf Spelers.TeSpelenA > 9 Then
                    SpelerASpace = " A  (" & Spelers.TeSpelenA & ")"
                Else
                    SpelerASpace = "  A  (" & Spelers.TeSpelenA & ")"
                End If

                Dim SpelerBSpace As String
                If Spelers.TeSpelenB > 99 Then
                    SpelerBSpace = "B  (" & Spelers.TeSpelenB & ")"
                ElseIf Spelers.TeSpelenB > 9 Then
                    SpelerBSpace = " B  (" & Spelers.TeSpelenB & ")"
                Else
                    SpelerBSpace = "  B  (" & Spelers.TeSpelenB & ")"
                End If

                While SpelerASpace.Length < 27 : SpelerASpace = " " & SpelerASpace : End While
                While SpelerBSpace.Length < 22 : SpelerBSpace = " " & SpelerBSpace : End While
                ' One A/B label pair per used block, separated by a tab and spaces to sit above
                ' that block; each built page has at least one innings, so the value is 1 to 3.
                Select Case NumberOfLines(GespeeldeBeurtenTeller)
                    Case 1
                        AfdrukBlad = vbCrLf & AfdrukBlad & vbCrLf & SpelerASpace & SpelerBSpace
                        Bladnummer(GespeeldeBeurtenTeller) = AfdrukBlad

                    Case 2

                        AfdrukBlad = vbCrLf & AfdrukBlad & vbCrLf & SpelerASpace & SpelerBSpace & vbTab & "  " & SpelerASpace & SpelerBSpace
                        Bladnummer(GespeeldeBeurtenTeller) = AfdrukBlad

                    Case 3

                        AfdrukBlad = vbCrLf & AfdrukBlad & vbCrLf & SpelerASpace & SpelerBSpace & vbTab & "  " & SpelerASpace & SpelerBSpace & vbTab & "    " & SpelerASpace & SpelerBSpace
                        Bladnummer(GespeeldeBeurtenTeller) = AfdrukBlad

                End Select
            Next
            ' Each page's text is its header followed by its innings rows.
            For j As Integer = 1 To GespeeldeBeurtenTeller
                Afdruk(j) = Bladnummer(j) & BeurtenTeller(j)
            Next

            NumberOFPages = GespeeldeBeurtenTeller
            AfdrukTeller = 0
            ' ReDim without Preserve replaces the pages of any earlier print.
            ReDim Wedstrijdbladen(GespeeldeBeurtenTeller)

            For j As Integer = 1 To GespeeldeBeurtenTeller
                Wedstrijdbladen(j) = Afdruk(j)
            Next
            Application.DoEvents()
            ' Knippertimer was stopped near the start, so it runs here only if a handler reached
            ' through DoEvents started it again, as PrintTimer_Tick does on a stall; the print is
            ' then dropped and the button reset.
            If Knippertimer.Enabled Then
                Knippertimer.Stop()
                Afdrukknop.BackColor = Color.Yellow
                Afdrukknop.ForeColor = Color.Black
                Afdrukknop.Text = "Wedstrijdblad afdrukken"
                BlockClick = False
                Exit Sub
            End If
            ' A second queue check just before printing; on failure the blinking "Printer niet
            ' gevonden" state is reset by the next call.
            Try
                Using printServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
                Using printQueue As New PrintQueue(printServer,
                                                 printServer.DefaultPrintQueue.FullName,
                                                 PrintSystemDesiredAccess.AdministratePrinter)
                End Using
                End Using
            Catch
                Afdrukknop.BackColor = Color.Orange
                Afdrukknop.Text = "Printer niet gevonden"
                Knippertimer.Start()
                BlockClick = False
                Exit Sub
            End Try
            Afdrukknop.BackColor = Color.Yellow
            Afdrukknop.Text = "Printen voorbereiden"
            Application.DoEvents()
            PrintDialog1.ShowNetwork = False
            If Not PrinterIsOnline(PrintDialog1.PrinterSettings.PrinterName) Then
                Dialog1.Label1.Text = "Printer is niet verbonden"
                Dialog1.ShowDialog()
                Dialog1.Dispose()
                BlockClick = False

                Afdrukknop.BackColor = Color.Yellow
                Afdrukknop.Text = "Wedstrijdblad afdrukken"
                Exit Sub
            End If

            Application.DoEvents()
            ' StandardPrintController prints without the progress dialog that the default
            ' controller shows.
            PrintDocument1.PrintController = New StandardPrintController


            ' Copies is set on the printer settings, so the printer driver makes the second copy.
            If Spelers.AfdrukDubbel Then
                PrintDocument1.PrinterSettings.Copies = 2
            Else
                PrintDocument1.PrinterSettings.Copies = 1
            End If
            PrintDocument1.DefaultPageSettings.Landscape = False
            PrintDocument1.Print()
            ' Until the queue empties or the user cancels, the close button purges the queue
            ' instead of closing.
            Sluiten.BackColor = Color.GreenYellow
            Sluiten.Text = "Afdrukken annuleren"
            Application.DoEvents()
            PrintDocument1.Dispose()
            TopMost = True
            Application.DoEvents()
        Catch
            Afdrukknop.BackColor = Color.Orange
            Afdrukknop.Text = "Printerfout of geen netwerk"
            Application.DoEvents()
            Thread.Sleep(2500)
            Afdrukknop.BackColor = Color.Yellow
            Afdrukknop.Text = "Wedstrijdblad afdrukken"
        End Try
        ' Runs after both success and failure, so the guard is released even while PrintTimer is
        ' still following the job.
        TopMost = False
        BlockClick = False
    End Sub

    Private Sub Knippertimer_Tick(sender As Object, e As EventArgs) Handles Knippertimer.Tick
        ' Alternates yellow and orange; any other colour switches to yellow.
        If Afdrukknop.BackColor = Color.Yellow Then Afdrukknop.BackColor = Color.Orange Else Afdrukknop.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Called once per page while printing; AfdrukTeller walks Wedstrijdbladen and HasMorePages
    ''' stays True until NumberOFPages pages are drawn, each page being one DrawString at (10, 0)
    ''' laid out only by its line breaks, tabs and spaces.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object,
            ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono draws a printer's 1/100 inch as a point: scaled back to the page, as on Windows.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)


        ' Starts following the queue; later pages call Start again on the running timer.
        PrintTimer.Start()
        Dim pfont As New Font("Calibri", 12, FontStyle.Bold, GraphicsUnit.Point)
        AfdrukTeller += 1
        Dim Blad As String = Wedstrijdbladen(AfdrukTeller)

        e.Graphics.DrawString(Blad, pfont, Brushes.Black, 10, 0)
        If AfdrukTeller < NumberOFPages Then e.HasMorePages = True Else e.HasMorePages = False
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' The default queue is opened anew on every tick; the stall check runs before the job count is
    ''' acted on.
    ''' </summary>
    Private Sub PrintTimer_Tick(sender As Object, e As EventArgs) Handles PrintTimer.Tick
        Using printServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
        Using printQueue As New PrintQueue(printServer,
                                         printServer.DefaultPrintQueue.FullName,
                                         PrintSystemDesiredAccess.AdministratePrinter)
        T1Tick += 1
        ' Any change in the job count restarts the stall count, so 121 ticks in a row with the
        ' same count are needed to give up.
        If NumberOfPrinterJobs <> printQueue.NumberOfJobs Then
            T1Tick = 0
        End If

        NumberOfPrinterJobs = printQueue.NumberOfJobs
        ' Purge removes every job in the default queue, not only this sheet's.
        If T1Tick > 120 Then
            Afdrukknop.Text = "Printerfout of geen netwerk"
            T1Tick = 0
            PrintTimer.Stop()
            Application.DoEvents()
            Knippertimer.Start()
            Try
                If printQueue.NumberOfJobs > 0 Then
                    printQueue.Purge()
                End If
            Catch
                Afdrukknop.BackColor = Color.Yellow
                Afdrukknop.Text = "Printer niet gevonden"
                BlockClick = False
                Knippertimer.Start()
                BlockClick = False
                Exit Sub
            End Try
            BlockClick = False
            Exit Sub
        End If
        ' An empty queue on any tick, including the first, is taken as the sheet being printed.
        If printQueue.NumberOfJobs > 0 Then
            Afdrukknop.Text = "Bezig met afdrukken"
            Afdrukknop.BackColor = Color.Yellow
            Afdrukknop.ForeColor = Color.Black
        ElseIf printQueue.NumberOfJobs = 0 Then
            Sluiten.BackColor = Color.Yellow
            Sluiten.Text = "Sluiten"
            Afdrukknop.BackColor = Color.LightSkyBlue
            Afdrukknop.ForeColor = Color.Black
            Afdrukknop.Text = "Uitslag afgedrukt"
            PrintTimer.Stop()
            BlockClick = False
            Application.DoEvents()
            T1Tick = 0
            Exit Sub
        End If

        End Using
        End Using
    End Sub

    Private Sub Sluiten_Click(sender As Object, e As EventArgs) Handles Sluiten.Click
        ' The text is set after Print returns, so here the button cancels: it purges the default
        ' queue, ignoring errors, and resets both buttons without closing.
        If Sluiten.Text = "Afdrukken annuleren" Then
            Try
                Using printServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
                Using printQueue As New PrintQueue(printServer, printServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
                If printQueue.NumberOfJobs > 0 Then
                    printQueue.Purge()
                End If
                End Using
                End Using
            Catch
            End Try

            Knippertimer.Stop()
            PrintTimer.Stop()
            Afdrukknop.Text = "Wedstrijdblad afdrukken"
            Afdrukknop.BackColor = Color.Lime
            BlockClick = False
            Application.DoEvents()
            Sluiten.BackColor = Color.Yellow
            Sluiten.Text = "Sluiten"
            Exit Sub

        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Stopping first makes this a one-shot, so the automatic print after Load runs once.
    ''' </summary>
    Private Sub StartTimer_Tick(sender As Object, e As EventArgs) Handles StartTimer.Tick
        StartTimer.Stop()
        WedstrijdbladDrukken()
    End Sub
End Class
