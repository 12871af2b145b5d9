' Prints the totals text that TotalenScherm prepared on the default printer, from a small centred
' dialog, and then watches the print queue until the job has left it. On load the form scales its
' two buttons and starts PrintstartTimer, whose tick calls Afdrukken; the print button and Enter
' call it as well. Afdrukken checks the network, the installed and default printers and the queue,
' splits AfdrukTekst into pages in AfdrukBladen, and calls PrintDocument1.Print, which raises
' PrintPage once per page. PrintPage starts PrintTimer, which polls the queue, reports progress on
' the button and, once the queue is empty, starts EindeTimer to close the form. The button's
' colour and text carry the state from one call to the next.
Option Compare Text
Imports System.Printing
Imports System.Management
Imports System.Math
Imports System.Threading
Imports System.Net.NetworkInformation
Imports Microsoft.Win32


Public Class Afdrukkentotalen
    Dim DefaultPrinter As String = ""
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    ''' <summary>
    ''' Pages drawn in the current run: reset to 0 by Afdrukken and raised by PrintPage, so it is
    ''' also the index in AfdrukBladen of the page being drawn.
    ''' </summary>
    Dim AfdrukNr As Integer = 0
    ''' <summary>
    ''' Ready colour of the print button; Afdrukken compares the button against it to tell whether a
    ''' new print may start.
    ''' </summary>
    Dim bColor As Color = Color.Lime
    ''' <summary>
    ''' PrintTimer ticks since the queue's job count last changed; more than 120 such ticks is
    ''' reported as a printer error.
    ''' </summary>
    Dim T1Tick As Byte = 0
    ''' <summary>
    ''' Job count seen at the previous PrintTimer tick; it is a Byte, so a count above 255 cannot be
    ''' held.
    ''' </summary>
    Dim NumberOfPrinterJobs As Byte = 0
    Dim AfdrukText() As String
    ''' <summary>
    ''' Page texts indexed from 1; element 0 is never filled or printed.
    ''' </summary>
    Dim AfdrukBladen() As String
    ''' <summary>
    ''' While Afdrukken splits the text this is the page being filled; afterwards it is the number
    ''' of pages, which PrintPage uses to stop.
    ''' </summary>
    Dim PageNumber As Byte = 1
    Dim DatumBestand As String = ""
    Dim Printernames() As String
    ''' <summary>
    ''' True while Afdrukken runs its checks, so a call that re-enters through DoEvents or a timer
    ''' does nothing.
    ''' </summary>
    Private StartPrint As Boolean = False
    ''' <summary>
    ''' Set after the first pass; from then on Afdrukken proceeds only while the button shows
    ''' bColor.
    ''' </summary>
    Private Opstart As Boolean = False


    ''' <summary>
    ''' Looks the printer up in WMI's Win32_Printer list by name, ignoring case, and reports it
    ''' online unless WorkOffline is true. Exceptions from the query are not caught here.
    ''' </summary>
    Public Function PrinterIsOnline(ByVal sPrinterName As String) As Boolean
        Dim oScope As ManagementScope
        Dim oSearcher As ManagementObjectSearcher
        Dim oCollection As ManagementObjectCollection
        Dim oItem As ManagementObject

        oScope = New ManagementScope("\root\cimv2")
        oScope.Connect()

        oSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_Printer")
        oCollection = oSearcher.Get()
        Try

        For Each oItem In oCollection
            If oItem("Name").ToString.ToLower.Equals(sPrinterName.ToLower) Then
                If oItem("WorkOffline").ToString.ToLower.Equals("true") Then
                    Return False
                Else
                    Return True
                End If
            End If
        Next
        Finally
            oCollection.Dispose()
            oSearcher.Dispose()
        End Try

        ' Nothing converted to Boolean is False, so a name that matches no printer counts as
        ' offline.
        Return Nothing


    End Function
    ''' <summary>
    ''' Purges every job in the default queue, not only the ones this form sent, ignores any
    ''' failure, and closes the form.
    ''' </summary>
    Private Sub Annuleren_Click(sender As Object, e As EventArgs) Handles Annuleren.Click
        Try
            Using localServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
            Using localQueue As New PrintQueue(localServer, localServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
            If (localQueue.NumberOfJobs > 0) Then
                localQueue.Purge()
            End If
            End Using
            End Using
        Catch
        End Try
        Me.Close()
    End Sub

    Private Sub AfdrukKnop_Click(sender As Object, e As EventArgs) Handles Afdrukknop.Click
        ' Stops a pending automatic close so the form stays open while the new print runs.
        EindeTimer.Stop()
        Afdrukken()
    End Sub
    Public Sub Afdrukken()
        Dim USBTypeFound As Boolean
        Dim DefaultPrinter As String
        Dim PrinterFound As Boolean
        Dim OnlineFound As Boolean
        Dim NrLines As Integer
        Dim NrLinesUntil0 As Integer
        Dim NextLines As String

        If Not StartPrint Then
            StartPrint = True

            Dim settings As New System.Drawing.Printing.PrinterSettings
            DefaultPrinter = settings.PrinterName

            'Geen netwerkverbinding voor netwerkprinter?
            If Not Spelers.PrinterIsUSB(DefaultPrinter) Then
                ' For a non-USB default printer the wifi flag is re-checked; if it stays false and
                ' the ping throws, a dialog is shown and the call ends.
                Spelers.WifiConnected = False
                Spelers.CheckWifi()
                If Not Spelers.WifiConnected Then
                    Try
                        My.Computer.Network.Ping("www.microsoft.com")
                    Catch
                        Dialog2.Label1.Text = "Geen netwerkverbinding"
                        Dialog2.Label2.Text = "Printer kan niet afdrukken"
                        Dialog2.ShowDialog()
                        Dialog2.Dispose()
                        StartPrint = False
                        Exit Sub
                    End Try
                End If
            End If
            AfdrukNr = 0
            ' Once Opstart is set, any other button colour (yellow while busy, GreenYellow while
            ' printing, a blink colour) ends the call, which also keeps a click during Print from
            ' starting a second job.
            If Opstart And Afdrukknop.BackColor <> bColor Then
                StartPrint = False
                Exit Sub
            End If

            Afdrukknop.BackColor = Color.Yellow
            Opstart = True

            KnipperTimer.Stop()
            ' DoEvents repaints the button so the colour change shows before the slower checks
            ' below.
            Application.DoEvents()

            ' After an error or a finished print, a click only resets the button to its ready
            ' state; the next click prints.
            If InStr(Afdrukknop.Text, "Printerfout", CompareMethod.Text) > 0 Or Afdrukknop.Text = "Uitslag afgedrukt" Or InStr(Afdrukknop.Text, "niet gevonden", CompareMethod.Text) > 0 Then 'Herstel als eerder mislukt?
                Afdrukknop.BackColor = bColor
                Afdrukknop.Text = "Totalen afdrukken"
                StartPrint = False
                Exit Sub
            End If

            Afdrukknop.BackColor = Color.DeepSkyBlue
            Application.DoEvents()
            USBTypeFound = False
            'Controleer beschikbare printer
            Dim settings1 As New System.Drawing.Printing.PrinterSettings
            DefaultPrinter = settings1.PrinterName
            ' USBTypeFound becomes True if at least one installed printer's name contains none of
            ' the virtual-printer fragments listed; otherwise nothing can be printed.
            For Each pkInstalledPrinters As Object In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                If (InStr(UCase(pkInstalledPrinters), " PDF", CompareMethod.Text) = 0) And (InStr(UCase(pkInstalledPrinters), "ONENOTE", CompareMethod.Text) = 0) And (InStr(UCase(pkInstalledPrinters), "XPS DOCUMENT", CompareMethod.Text) = 0) And (InStr(UCase(pkInstalledPrinters), "DOCUMENT WRITER", CompareMethod.Text) = 0) And (InStr(UCase(pkInstalledPrinters), "FAX", CompareMethod.Text) = 0) Then
                    USBTypeFound = True
                End If
            Next
            If Not USBTypeFound Then
                Afdrukknop.Text = "Geen printer geïnstalleerd"
                StartPrint = False
                Exit Sub
            End If
            USBTypeFound = False

            '*************** Controleer of er een Word/Excel/Adobe/Onenote/Fax printer als standaard is ingesteld, zo ja, netwerk hierop niet afbreken, klaar met afdrukken **********
            If (InStr(UCase(DefaultPrinter), " PDF", CompareMethod.Text) > 0) Or (InStr(UCase(DefaultPrinter), "ONENOTE", CompareMethod.Text) > 0) Or (InStr(UCase(DefaultPrinter), "XPS DOCUMENT", CompareMethod.Text) > 0) _
            Or (InStr(UCase(DefaultPrinter), "DOCUMENT WRITER", CompareMethod.Text) > 0) Or (InStr(UCase(DefaultPrinter), "FAX", CompareMethod.Text) > 0) Then
                ' Reached when the default printer's own name contains one of those fragments;
                ' nothing is printed.
                Afdrukknop.Text = "Verkeerde standaard printer ingesteld"
                StartPrint = False
                Exit Sub
            End If
            PrinterFound = False
            ' Opening the default queue with administrative access is only a probe: any exception,
            ' such as no default queue or no access, counts as not found.
            Try
                Using localServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
                    Using localQueue As New PrintQueue(localServer, localServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
                    End Using
                End Using
                PrinterFound = True
            Catch
                PrinterFound = False
            End Try
            OnlineFound = PrinterIsOnline(DefaultPrinter)
            If OnlineFound = False Or PrinterFound = False Then
                Afdrukknop.BackColor = Color.Yellow
                Afdrukknop.Text = "Printer niet verbonden"
                Application.DoEvents()
                ' The message stays for four seconds; Sleep blocks the form meanwhile, and the
                ' DoEvents before it makes sure the text is painted first.
                System.Threading.Thread.Sleep(4000)
                Application.DoEvents()
                Afdrukknop.BackColor = bColor
                Afdrukknop.Text = "Totalen afdrukken"
                StartPrint = False
                Exit Sub
            End If
            Application.DoEvents()
            ' TotalenScherm.AfdrukTekst holds one entry per block of totals text.
            NrLines = TotalenScherm.AfdrukTekst.Length - 1
            NrLinesUntil0 = 0
            ReDim AfdrukText(NrLines)
            ReDim AfdrukBladen(1)
            PageNumber = 1
            NextLines = ""
            ' NrLines is Length - 1 and the loop stops at NrLines - 1, so the last element of
            ' AfdrukTekst, which TotalenScherm leaves empty, is not added to a page.
            For teller = 0 To NrLines - 1
                NextLines = TotalenScherm.AfdrukTekst(teller)
                ' Only an entry containing a blank line is counted; after eight counted entries a
                ' new page starts. For example, 20 such entries give pages of 8, 8 and 4, so
                ' PageNumber ends at 3, while entries without a blank line join the current page
                ' uncounted.
                If InStr(NextLines, vbCrLf & vbCrLf, CompareMethod.Text) <> 0 Then
                    NrLinesUntil0 = NrLinesUntil0 + 1
                End If

                ' A new page slot starts as Nothing, and VB string concatenation treats Nothing as
                ' an empty string.
                AfdrukBladen(PageNumber) += NextLines

                ' With an exact multiple of 8 entries, the last page opened here stays empty and
                ' is dropped after the loop.
                If NrLinesUntil0 = 8 Then
                    NrLinesUntil0 = 0
                    PageNumber += 1
                    ' ReDim Preserve adds one slot and keeps the pages already filled.
                    ReDim Preserve AfdrukBladen(PageNumber)
                End If
            Next
            If PageNumber > 1 AndAlso String.IsNullOrEmpty(AfdrukBladen(PageNumber)) Then PageNumber -= 1

            If KnipperTimer.Enabled Then
                KnipperTimer.Stop()
                Afdrukknop.BackColor = bColor
                Afdrukknop.ForeColor = Color.Black
                Afdrukknop.Text = "Totalen afdrukken"
                StartPrint = False
                Exit Sub
            End If
            If Afdrukknop.BackColor = Color.Yellow Then
                StartPrint = False
                Exit Sub

            End If
            ' Second probe just before printing; on failure the button blinks "Printer niet
            ' gevonden" and the next click resets it through the text check above.
            Try
                Using localServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
                    Using localQueue As New PrintQueue(localServer, localServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
                    End Using
                End Using

            Catch
                Afdrukknop.BackColor = Color.Yellow
                Afdrukknop.Text = "Printer niet gevonden"
                KnipperTimer.Start()
                StartPrint = False
                Exit Sub
            End Try

            ' From here the GreenYellow colour, not StartPrint, blocks a new call.
            StartPrint = False

            Afdrukknop.BackColor = Color.GreenYellow
            Afdrukknop.Text = "Printen voorbereiden"
            Application.DoEvents()
            PrintDialog1.ShowNetwork = False
            Application.DoEvents()
            ' StandardPrintController prints without the progress dialog the default controller
            ' shows.
            PrintDocument1.PrintController() = New System.Drawing.Printing.StandardPrintController()
            PrintDocument1.PrinterSettings.Copies = 1
            PrintDocument1.DefaultPageSettings.Landscape = False
            ' Print runs synchronously, raising PrintPage until it sets HasMorePages to False.
            PrintDocument1.Print()

            Application.DoEvents()
            PrintDocument1.Dispose()
            ' Turning TopMost on and off brings the form back in front without leaving it topmost.
            TopMost = True
            Application.DoEvents()
            TopMost = False
        End If
    End Sub


    ''' <summary>
    ''' Blinks the button between yellow and orange to flag a printer error; any other colour turns
    ''' yellow at the first tick.
    ''' </summary>
    Private Sub Knippertimer_Tick(sender As Object, e As EventArgs) Handles KnipperTimer.Tick
        If Afdrukknop.BackColor = Color.Yellow Then
            Afdrukknop.BackColor = Color.Orange
        Else
            Afdrukknop.BackColor = Color.Yellow
        End If
    End Sub
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono draws a printer's 1/100 inch as a point: scaled back to the page, as on Windows.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
        Dim printFont As Font
        Dim Afdrukstring As String
        Dim BladNr As String

        ' AfdrukNr is 1 for the first page of the run because Afdrukken reset it to 0.
        AfdrukNr += 1
        ' Starts queue monitoring; starting an already running timer has no further effect.
        PrintTimer.Start()

        printFont = New Font("Calibri", 18, FontStyle.Regular, GraphicsUnit.Point)
        Afdrukstring = ""
        ' Each page gets a header with game type and match date; "Blad n" is added only when there
        ' is more than one page. With PageNumber 3 the pages read Blad 1, Blad 2 and Blad 3.
        If AfdrukNr = 1 Then
            If PageNumber > 1 Then
                BladNr = vbCrLf & vbTab & Spelers.SpelsoortNaam & "  Wedstrijddatum: " & TotalenScherm.Afdrukdatum & "      Blad " & AfdrukNr & vbCrLf & vbCrLf & AfdrukBladen(1)
            Else
                BladNr = vbCrLf & vbTab & Spelers.SpelsoortNaam & "  Wedstrijddatum: " & TotalenScherm.Afdrukdatum & vbCrLf & vbCrLf & AfdrukBladen(1)
            End If
        Else
            BladNr = vbCrLf & vbTab & Spelers.SpelsoortNaam & "  Wedstrijddatum: " & TotalenScherm.Afdrukdatum & "      Blad " & AfdrukNr & vbCrLf & vbCrLf & AfdrukBladen(AfdrukNr)
        End If
        Afdrukstring = BladNr

        e.Graphics.DrawString(Afdrukstring, printFont, Brushes.Black, 10, 0)
        Application.DoEvents()
        ' More pages are requested until the page number reaches PageNumber.
        If AfdrukNr = PageNumber Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
    End Sub


    ''' <summary>
    ''' Scales the form and buttons by Spelers.Verhh, puts Annuleren the same size just below the
    ''' print button, fits the height to it, centres the form on Spelers.ResH by Spelers.ResV, and
    ''' starts PrintstartTimer so printing begins without a click.
    ''' </summary>
    Private Sub AfdrukkenTotalen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Width *= Spelers.Verhh
        Cursor = Spelers.cur

        With Afdrukknop
            .BackColor = bColor
            .Left = 10 * Spelers.Verhh
            .Top = .Left
            .Width = Width - 20 * Spelers.Verhh
            .Font = New Font(Afdrukknop.Font.Name, Afdrukknop.Font.Size * Spelers.Verhh, FontStyle.Regular)
            .Height *= Spelers.Verhh
            .Text = "Totalen afdrukken"
        End With
        With Annuleren
            .Font = Afdrukknop.Font
            .Height = Afdrukknop.Height
            .Width = Afdrukknop.Width
            .Left = Afdrukknop.Left
            .Top = Afdrukknop.Bottom + 10 * Spelers.Verhh
            .Cursor = Spelers.cur
        End With
        ' Moves the mouse pointer to the right of the screen centre, in screen pixels.
        SetCursorPos(Spelers.ResH / 2 + 200 * Spelers.Verhh, Spelers.ResV / 2)
        Height = Annuleren.Bottom + 10 * Spelers.Verhh
        Left = CType((Spelers.ResH / 2 - (Width / 2)), Integer)
        Top = CType((Spelers.ResV / 2 - (Height / 2)), Integer)
        TopMost = True
        Application.DoEvents()
        PrintstartTimer.Start()
    End Sub
    ''' <summary>
    ''' Insert or NumPad0 cancels and Enter prints; every key is reported as handled, so none is
    ''' passed on to the focused control.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean

        ' Check for the escape key
        Select Case keyData
            Case Keys.Escape
                ' Escape procedure


                ' Indicate that this key combination has been processed
                Return True

            Case Keys.F5
                Return True

            Case Keys.Insert, Keys.NumPad0
                Annuleren.PerformClick()
                Return True

            Case Keys.Return
                Afdrukknop.PerformClick()
                Return True

            Case Else
                ' Default


                ' Handle the message
                Return True
        End Select
    End Function
    Private Sub me_keyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        Dim Tf As Integer
        Tf = e.KeyCode
    End Sub
    Private Sub SetMouseOnTimer_Tick(sender As Object, e As EventArgs)
        Do While Spelers.MouseStatus < 0
            Spelers.MouseStatus = Spelers.ShowCursor(-1)
        Loop
    End Sub

    ''' <summary>
    ''' Polls the default queue on each tick. T1Tick is reset whenever the job count changes, so the
    ''' error branch fires only after 121 ticks without change, e.g. a job stuck in the queue.
    ''' </summary>
    Private Sub PrintTimer_Tick(sender As Object, e As EventArgs) Handles PrintTimer.Tick
        Using localServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
        Using localQueue As New PrintQueue(localServer, localServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)

        T1Tick += 1

        If NumberOfPrinterJobs <> localQueue.NumberOfJobs Then
            T1Tick = 0
        End If
        NumberOfPrinterJobs = CType(localQueue.NumberOfJobs, Byte)
        'Hieronder 2 minuten wachten op een aanpassing op de printer of op het netwerk in geval van Wifi printer
        If T1Tick > 120 Then
            Afdrukknop.Text = "Printerfout of geen netwerk"
            T1Tick = 0
            PrintTimer.Stop()
            Application.DoEvents()
            KnipperTimer.Start()
            Try
                ' Clears the stuck jobs; if the queue cannot be reached, the button shows that the
                ' printer was not found instead.
                If (localQueue.NumberOfJobs > 0) Then
                    localQueue.Purge()
                End If
            Catch
                Afdrukknop.BackColor = Color.Yellow
                Afdrukknop.Text = "Printer niet gevonden"
                KnipperTimer.Start()

            End Try
        Else
            ' Jobs still queued: the button shows that printing is under way and Annuleren can
            ' cancel them.
            If localQueue.NumberOfJobs > 0 Then
                Afdrukknop.Text = "Bezig met afdrukken"
                Afdrukknop.BackColor = Color.Yellow
                Afdrukknop.ForeColor = Color.Black
                Annuleren.Text = "Annuleren"
            Else
                ' An empty queue counts as finished, including on a first tick after a fast
                ' printer; the button text is the one Afdrukken recognises for a reset, and
                ' EindeTimer closes the form.
                Afdrukknop.BackColor = bColor
                Afdrukknop.ForeColor = Color.Black
                Afdrukknop.BackColor = bColor : Afdrukknop.Text = "Uitslag afgedrukt"
                Annuleren.Text = "Sluiten"

                PrintTimer.Stop()
                Application.DoEvents()
                T1Tick = 0
                EindeTimer.Start()
            End If
        End If
        End Using
        End Using
    End Sub

    Private Sub Printer_Click(sender As Object, e As EventArgs)
        SetDefaultPrinter.ShowDialog()
        SetDefaultPrinter.Dispose()
    End Sub


    ''' <summary>
    ''' Runs once: the timer stops itself before starting the print that follows loading.
    ''' </summary>
    Private Sub PrintstartTimer_Tick(sender As Object, e As EventArgs) Handles PrintstartTimer.Tick
        PrintstartTimer.Stop()
        Afdrukken()
    End Sub

    ''' <summary>
    ''' Runs once after a finished print and closes the form unless a click stopped it first.
    ''' </summary>
    Private Sub EindeTimer_Tick(sender As Object, e As EventArgs) Handles EindeTimer.Tick
        EindeTimer.Stop()
        Close()
    End Sub
End Class
