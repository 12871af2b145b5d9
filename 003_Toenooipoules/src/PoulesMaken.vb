' Shows a generated pool list in a read-only text box and sends it out four ways: to a physical
' printer, to a PDF file, to a semicolon-separated CSV file and to the clipboard. Both print
' routes share one paging state (NrOfPages, PrintNr, TextLineNr, MultiPage, PrintFilename). A
' click handler resets that state and estimates the page count, then PrintDocument.Print raises
' the matching PrintPage handler once per page; each page fills 41 line slots, breaks before a
' pool that won't fit and adds a page while lines remain. The Printing flag keeps a second print
' or export from starting while one runs, and the PDF and CSV routes ask Selectie whether contact
' details are included. The default print queue is purged on load and on close.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Management
Imports System.Printing
Imports Microsoft.Win32
Partial Public Class PoulesMaken
    ''' <summary>
    ''' Win32 edit-control message that sets tab stops; sent by SetTabWidth and on load so
    ''' tab-separated columns in TextBox1 line up.
    ''' </summary>
    Const EM_SETTABSTOPS = &HCB
    ''' <summary>
    ''' Holds the last valid index into AfdrukZonder, not a count: PDF_Click sets it to the split
    ''' length minus one, and PrintDocument2_PrintPage compares TextLineNr against it with &lt;=.
    ''' </summary>
    Private AantalLines As Integer = 0
    ''' <summary>
    ''' Contact-free list split into lines; filled by PDF_Click only when PrintContalist is False.
    ''' </summary>
    Private AfdrukZonder() As String
    ''' <summary>
    ''' True when Selectie returned choice 1, so contact details are exported; it decides file
    ''' names, CSV columns and which text the PDF pages draw.
    ''' </summary>
    Friend PrintContalist As Boolean = False
    ''' <summary>
    ''' Folder and file names built by the PDF and CSV routes; PDFmap is first set on load and
    ''' replaced on each PDF export.
    ''' </summary>
    Friend PDFmap As String = ""
    Friend PDFfile As String = ""
    Friend ExcelMap As String = ""
    Friend ExcelFile As String = ""


    ''' <summary>
    ''' Hides the text cursor of the window with the given handle; used on load for TextBox1.
    ''' </summary>
    Declare Function HideCaret Lib "user32" (ByVal hwnd As Integer) As Integer
    Declare Auto Function SendMessage Lib "User32.dll" (ByVal h As IntPtr, ByVal msg As Int32, ByVal wParam As Int32, ByVal lParam() As Int32) As IntPtr

    ''' <summary>
    ''' Measures the pixel width of "M" in the box's font and sends one tab stop of tabWidth times
    ''' that width, so a 9-pixel M and tabWidth 4 give 36. EM_SETTABSTOPS reads that value in dialog
    ''' units.
    ''' </summary>
    Public Shared Sub SetTabWidth(ByVal textbox As TextBox, ByVal tabWidth As Integer)
        Dim charWidth As Integer = CInt(textbox.CreateGraphics().MeasureString("M", textbox.Font).Width)

        SendMessage(textbox.Handle, EM_SETTABSTOPS, 1, New Int32() {(tabWidth * charWidth)})
    End Sub
    ''' <summary>
    ''' Asks WMI for every Win32_Printer and compares names case-insensitively; a match counts as
    ''' online unless its WorkOffline property reads true. When no name matches, the loop ends and
    ''' the function returns its default, False, so an unknown printer counts as offline. Exit
    ''' Function inside Try still runs Finally, which disposes the collection and the searcher.
    ''' </summary>
    Function PrinterIsOnline(ByVal sPrinterName As String) As Boolean
        Dim oPrintServer As New ManagementScope("\root\cimv2")
        Dim sQuery As String
        Dim oPrinterQuery As ManagementObjectSearcher
        Dim oReturnCollection As ManagementObjectCollection
        Dim oPrinter As ManagementObject

        oPrintServer.Connect()
        sQuery = "SELECT * FROM Win32_Printer"
        oPrinterQuery = New ManagementObjectSearcher(sQuery)
        Dim sResults As String = String.Empty

        oReturnCollection = oPrinterQuery.Get
        Try

        For Each oPrinter In oReturnCollection
            If oPrinter.Item("Name").ToString.ToLower.Equals(sPrinterName.ToLower) Then
                If oPrinter.Item("WorkOffline").ToString.ToLower.Equals("true") Then
                    PrinterIsOnline = False
                Else
                    PrinterIsOnline = True
                End If
                Exit Function
            End If
        Next
        Finally
            oReturnCollection.Dispose()
            oPrinterQuery.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Paging state shared by both print routes: NrOfPages is the estimated page count, PrintNr the
    ''' page being drawn and TextLineNr the next source line; the click handlers reset them before
    ''' Print.
    ''' </summary>
    Dim NrOfPages As Byte = 0
    Dim TextToPrint As String
    Dim PrintNr As Byte = 0
    Dim TextLineNr As Integer = 0
    ''' <summary>
    ''' Captured when the form is constructed, so the printed font follows Form1's list box font at
    ''' that moment.
    ''' </summary>
    Dim Printfont As String = Form1.ListBox1.Font.Name
    ''' <summary>
    ''' Set for the duration of a print or export; each handler exits early while it is True.
    ''' </summary>
    Dim Printing As Boolean = False

    ''' <summary>
    ''' Prints TextBox1 on the selected printer. Virtual printers and printers WMI reports offline
    ''' are refused with Melding and the colours restored, before PrintDocument1.Print raises
    ''' PrintPage for each page.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        NrOfPages = 0
        PrintNr = 0
        If Printing Or TextBox1.Text = "" Then
            Exit Sub
        End If
        Printing = True
        Button1.BackColor = Color.Lime
        TextLineNr = 0

        ' Up to 41 lines count as one page; beyond that the count is estimated at 39 lines per
        ' page, so 100 lines give Ceiling(2.56) = 3 and 42 lines give 2. With 41 lines or fewer
        ' NrOfPages stays 0 and the single-page path is used.
        If TextBox1.Lines.Length > 41 Then
            NrOfPages = Math.Ceiling((TextBox1.Lines.Length) / 39)
        End If
        If NrOfPages > 1 Then
            MultiPage = True
        Else
            MultiPage = False
        End If

        ' Print to PDF, Fax and XPS Writer produce files rather than paper, so they are reported
        ' as an unconnected default printer.
        If PrintDialog1.PrinterSettings.PrinterName = "Microsoft Print to PDF" Or PrintDialog1.PrinterSettings.PrinterName = "Fax" Or PrintDialog1.PrinterSettings.PrinterName = "Microsoft XPS Document Writer" Then
            Melding.Width = 650
            Melding.Label1.Width = Melding.Width - Melding.Label1.Left * 2
            Melding.Label1.Text = "Standaardprinter is niet verbonden"
            Melding.ShowDialog()
            Melding.Dispose()
            Printing = False
            Button1.BackColor = Color.Yellow
            PDF.BackColor = Color.Yellow
            PrintDialog1.Dispose()
            Exit Sub
        End If

        If Not PrinterIsOnline(PrintDialog1.PrinterSettings.PrinterName) Then
            Melding.Label1.TextAlign = ContentAlignment.MiddleCenter
            Melding.Label1.Text = "Printer is niet verbonden"
            Melding.ShowDialog()
            Melding.Dispose()
            Printing = False
            Button1.BackColor = Color.Yellow
            PDF.BackColor = Color.Yellow
            PrintDialog1.Dispose()
            Exit Sub
        End If

        ' The job goes to the device, not a file; Print keeps raising PrintPage until a page sets
        ' HasMorePages to False.
        PrintDocument1.PrinterSettings.PrintToFile = False
        PrintFilename = True
        PrintDocument1.Print()
        PrintDocument1.Dispose()
        PrintDialog1.Dispose()
        Application.DoEvents()
        Button1.BackColor = Color.Yellow
        Printing = False

    End Sub
    ''' <summary>
    ''' Marks that the list title still has to be written at the top of the current page; cleared
    ''' after the first line slot.
    ''' </summary>
    Dim PrintFilename As Boolean = False
    ''' <summary>
    ''' True when NrOfPages exceeds 1; it selects the slot-by-slot paging in both PrintPage
    ''' handlers.
    ''' </summary>
    Dim MultiPage As Boolean = False


    ''' <summary>
    ''' Draws one paper page. PrinterVolgen is shown while pages are produced, and its visibility
    ''' keeps the closing handler from purging the queue.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono draws a printer's 1/100 inch as a point: scaled back to the page, as on Windows.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)

        PrinterVolgen.Show()
        Dim newpage As Boolean = False
        Dim LinesOnPage As Integer = 0
        TextToPrint = ""

        If MultiPage Then
            ' PrintNr counts pages drawn; a call past NrOfPages draws nothing.
            PrintNr += 1
            If PrintNr > NrOfPages Then
                Exit Sub
            End If

            newpage = False
            PrintFilename = True

            LinesOnPage = 0

            ' Each page has 41 slots, 0 to 40; a slot takes the next source line, or a blank line
            ' once a break is decided. The title and an empty line are added before the first
            ' slot's content.
            For i = 0 To 40
                If PrintFilename Then
                    TextToPrint &= " Spelerslijstnaam  " & Form1.Openbestand.Text & vbCrLf & vbCrLf
                End If
                PrintFilename = False

                ' Breaks before a line containing "Poule " when the slots left after a pool of
                ' AantalPerPoule lines would drop below 1. With 5 per pool, at LinesOnPage 36 the
                ' value is 40-36-5 = -1 and the rest of the page stays blank; at 34 it is 40-34-5
                ' = 1 and the pool still starts here.
                If TextLineNr <= TextBox1.Lines.Length - 1 AndAlso InStr(TextBox1.Lines(TextLineNr), "Poule ") > 0 And (40 - LinesOnPage) - Val(Form1.AantalPerPoule.Text) < 1 Then
                    newpage = True
                End If

                ' Continue For skips the LinesOnPage increment and newpage is not reset inside the
                ' loop, so every remaining slot stays blank and the pool line waits for the next
                ' page.
                If newpage Then
                    TextToPrint &= vbCrLf
                    Continue For
                End If


                ' Past the last line the slot adds nothing but still counts in LinesOnPage.
                If TextLineNr <= TextBox1.Lines.Length - 1 Then
                    TextToPrint &= TextBox1.Lines(TextLineNr) & vbCrLf
                    TextLineNr += 1
                End If

                LinesOnPage += 1
            Next
            ' 15.75 point in the font captured from Form1, drawn 50 units below the top of the
            ' page's drawing area.
            Dim drawFont As New Drawing.Font(Printfont, 15.75, FontStyle.Regular, GraphicsUnit.Point)
            e.Graphics.DrawString(TextToPrint, drawFont, System.Drawing.Brushes.Black, 0.0, 50)
            ' HasMorePages stays True until PrintNr reaches NrOfPages, and that is what triggers
            ' the next PrintPage call. Pool breaks leave blank slots, so a page is added while lines
            ' are left.
            If PrintNr = NrOfPages And LinesOnPage > 0 And TextLineNr <= TextBox1.Lines.Length - 1 Then NrOfPages += 1
            If PrintNr = NrOfPages Then
                e.HasMorePages = False
            Else
                e.HasMorePages = True
            End If

        Else
            'EZ single page
            TextToPrint = " Spelerslijstnaam  " & Form1.Openbestand.Text & vbCrLf & vbCrLf
            ' Short lists are drawn in one piece; this path is taken when NrOfPages is at most 1.
            TextToPrint &= TextBox1.Text
            Dim drawFont As New Drawing.Font(Printfont, 15.75, FontStyle.Regular, GraphicsUnit.Point)
            e.Graphics.DrawString(TextToPrint, drawFont, System.Drawing.Brushes.Black, 0.0, 50)

            e.HasMorePages = False

        End If
    End Sub
    ''' <summary>
    ''' Sizes the window against the primary screen and Form1.Verhh, lays out the controls and
    ''' clears any jobs left in the default print queue. Tab stops are set to 12 dialog units for
    ''' the list's columns.
    ''' </summary>
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SendMessage(TextBox1.Handle, EM_SETTABSTOPS, 1, New Int32() {12})
        If TextBox1.ReadOnly Then
            TextBox1.BackColor = Color.White
        End If

        Me.Height = Screen.PrimaryScreen.WorkingArea.Height - 16
        Me.Top = 10 * Form1.Verhh
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2
        Dim Pointgrootte As Decimal
        Try
            PDFmap = Form1.SaveMap

            ' Purging needs administrative rights on the print server and the queue; if either is
            ' refused, the exception is swallowed and loading continues.
            Using ps As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
            Using pq As New PrintQueue(ps, ps.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
            'Purge queue
            If pq.NumberOfJobs > 0 Then
                pq.Purge()
            End If
            End Using
            End Using

        Catch ex As Exception

        End Try

        Pointgrootte = 15 * Form1.Verhh
        ' The four buttons run left to right as Button2, PDF, Klembord and Button1, each 10 scaled
        ' units after the previous right edge, sharing Button2's font and Form1.ToevoegKnop's
        ' height.
        With Button2

            .Top = 5 * Form1.Verhh
            .Width = 240 * Form1.Verhh
            .Left = 8 * Form1.Verhh
            .Height = Form1.ToevoegKnop.Height
            .Font = New System.Drawing.Font(Button2.Font.Name, Convert.ToSingle(Pointgrootte), Drawing.FontStyle.Regular)
        End With

        With PDF

            .Top = 5 * Form1.Verhh
            .Width = 150 * Form1.Verhh
            .Left = Button2.Right + 10 * Form1.Verhh
            .Font = Button2.Font
            .Height = Form1.ToevoegKnop.Height

        End With

        With Klembord
            .Top = Button2.Top
            .Width = 268 * Form1.Verhh
            .Left = PDF.Right + 10 * Form1.Verhh
            .Font = Button2.Font
            .Height = Form1.ToevoegKnop.Height

        End With


        With Button1

            .Top = 5 * Form1.Verhh
            .Width = 130 * Form1.Verhh
            .Left = Klembord.Right + 10 * Form1.Verhh
            .Font = Button2.Font
            .Height = Form1.ToevoegKnop.Height

        End With


        ' The text box sits 5 scaled units below the buttons and fills the remaining height minus
        ' fixed margins.
        With TextBox1
            .Top = Button1.Bottom + 5 * Form1.Verhh
            .Width = 848 * Form1.Verhh - Form1.ScrollbarWidth - 16 * Form1.Verhh
            .Left = Button2.Left + 1
            .Height = Me.Height - TextBox1.Top - 35 - 14 * Form1.Verhh
        End With

        ' The window is sized to the text box plus an equal left margin and a scroll bar, then
        ' recentred because its width changed.
        Me.Width = TextBox1.Right + TextBox1.Left + SystemInformation.VerticalScrollBarWidth
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2

        TextBox1.SelectionStart = 0
        ' Focus goes to the form, not the text box, and the caret is hidden, so the list reads as
        ' static text.
        Me.Select()
        HideCaret(TextBox1.Handle)
    End Sub
    ''' <summary>
    ''' Clears the default queue on close with the same rights as on load; failures are ignored.
    ''' </summary>
    Private Sub Form2_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            Using ps As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
            Using pq As New PrintQueue(ps, ps.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
            'Purge queue
            ' A list still followed by PrinterVolgen is being printed and stays in the queue.
            If pq.NumberOfJobs > 0 AndAlso Not PrinterVolgen.Visible Then
                pq.Purge()
            End If
            End Using
            End Using
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes the list as a semicolon-separated file into Documenten\Excel under Form1.Usermap,
    ''' with or without the contact column. Any failure from folder creation to the last write lands
    ''' in the catch, which shows PopupMelding; Printing is cleared on every path past the guard.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Form1.UnblockFiles()
        Application.DoEvents()

        If Printing Or TextBox1.Text = "" Then
            Exit Sub
        End If
        Button2.BackColor = Color.Lime
        Printing = True

        Dim NrOfChecks As Integer
        Try
            ExcelMap = Form1.Usermap & "Documenten\Excel\"
            If Not System.IO.Directory.Exists(ExcelMap) Then
                System.IO.Directory.CreateDirectory(ExcelMap)
            End If

            Selectie.ShowDialog()

            ' Selectie.Keuze 3 cancels, 1 includes contact details and any other value leaves them
            ' out.
            If Selectie.Keuze = 3 Then
                Selectie.Dispose()
                Button2.BackColor = Color.Yellow
                Printing = False
                Exit Sub
            End If
            If Selectie.Keuze = 1 Then
                PrintContalist = True
            Else
                PrintContalist = False
            End If
            Selectie.Dispose()


            If PrintContalist Then
                ExcelFile = ExcelMap & Form1.Openbestand.Text & ".csv"
            Else
                ExcelFile = ExcelMap & Form1.Openbestand.Text & " zonder contactgegevens.csv"
            End If

            Using Textstream As StreamWriter = New StreamWriter(ExcelFile)

                If PrintContalist Then
                    ' WriteLine adds a break after the embedded vbCrLf, so an empty line follows
                    ' the column header.
                    Textstream.WriteLine(Form1.Openbestand.Text & vbCrLf & "Naam;TSP;Contact" & vbCrLf)
                Else
                    Textstream.WriteLine(Form1.Openbestand.Text & vbCrLf & "Naam;TSP" & vbCrLf)
                End If

                ' Index 0 of Form1.EndFile is skipped. A line holding Chr(160), the non-breaking
                ' space, is a heading row written as its text plus two empty fields, with a blank
                ' line before it except at index 1; other lines come in threes.
                For i = 1 To Form1.EndFile.Length - 1
                    If InStr(Form1.EndFile(i), Chr(160)) Then
                        Dim S As String = Form1.EndFile(i).TrimStart(Chr(160))
                        If i > 1 Then
                            Textstream.Write(vbCrLf)
                        End If
                        Textstream.WriteLine(S & ";;")
                    Else
                        ' NrOfChecks cycles 1, 2, 3: values N, 12, C become "N;12;C" with contacts
                        ' and "N;12" without, where the third value only ends the row. A heading
                        ' row does not reset the counter.
                        NrOfChecks += 1
                        Select Case NrOfChecks
                            Case 1
                                Textstream.Write(Form1.EndFile(i))
                            Case 2
                                Textstream.Write(";" & Form1.EndFile(i))
                            Case 3
                                If PrintContalist Then
                                    Textstream.Write(";" & Form1.EndFile(i) & vbCrLf)
                                Else
                                    Textstream.Write(vbCrLf)
                                End If
                                NrOfChecks = 0
                        End Select

                    End If
                Next
            End Using


            ' Waits one second after the file is closed, then asks whether to open the folder;
            ' DialogResult 1 is OK.
            Application.DoEvents()
            Threading.Thread.Sleep(1000)


            Vraag.Label1.Text = "Excel map openen?"
            Vraag.ShowDialog()
            If Vraag.DialogResult = 1 Then
                Form1.OpenMap(ExcelMap)
            End If
            Vraag.Dispose()
        Catch
            PopupMelding.Longtime = True
            PopupMelding.Label1.Text = "Kan bestand niet schrijven"
            PopupMelding.ShowDialog()
            PopupMelding.Dispose()
            Button2.BackColor = Color.Yellow
        End Try

        Button2.BackColor = Color.Yellow

        Printing = False
    End Sub


    ''' <summary>
    ''' Copies the whole list to the clipboard, or clears the clipboard when the list is empty, and
    ''' shows a status caption for one second. DoEvents repaints the button before Sleep blocks the
    ''' UI thread; the caption and colour are then restored.
    ''' </summary>
    Private Sub Klembord_Click(sender As Object, e As EventArgs) Handles Klembord.Click
        Dim KopieerTitle As String = Klembord.Text
        Klembord.BackColor = Color.Lime


        If Not TextBox1.Text = String.Empty Then
            Clipboard.SetText(TextBox1.Text)
        Else
            Clipboard.Clear()
            Klembord.Text = "Lijst is leeg"
            Application.DoEvents()
            Threading.Thread.Sleep(1000)
            Klembord.BackColor = Color.Yellow
            Klembord.Text = KopieerTitle
            Exit Sub
        End If

        Klembord.Text = "Text is gekopieerd"
        Application.DoEvents()
        Threading.Thread.Sleep(1000)
        Klembord.BackColor = Color.Yellow
        Klembord.Text = KopieerTitle

    End Sub

    ''' <summary>
    ''' Prints the list to a PDF file in Documenten\Pdf bestanden under Form1.SaveMap through
    ''' PrintDocument2, with or without contact details.
    ''' </summary>
    Private Sub PDF_Click(sender As Object, e As EventArgs) Handles PDF.Click
        Dim Windowsversion As String
        Dim WindowsNaam As String

        Form1.UnblockFiles()
        Application.DoEvents()

        ' productName is split on spaces and the second word read as a number, so "Windows 10 Pro"
        ' gives 10. A one-word name makes S(1) throw, the generic message is used and VersieNr
        ' stays 0.
        Windowsversion = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", _
                    "productName", "").ToString()
        WindowsNaam = ""
        Dim VersieNr As Byte = 0
        Try
            Dim S() As String = Split(Windowsversion, " ")
            VersieNr = Val(S(1))
            WindowsNaam = S(0) & " " & S(1) & " ondersteunt geen PDF"

        Catch
            WindowsNaam = "Deze Windows versie ondersteunt geen PDF"
        End Try
        ' Below 10 the PDF route is refused with a message. This check runs before the Printing
        ' guard.
        ' Off Windows there is no Windows version: the PDF printer there is CUPS-PDF.
        If VersieNr < 10 And Path.DirectorySeparatorChar = "\"c Then
            Melding.Width = 650
            Melding.Label1.Width = Melding.Width - Melding.Label1.Left * 2
            Melding.Label1.Text = WindowsNaam
            Melding.ShowDialog()
            Melding.Dispose()
            Printing = False
            PDF.BackColor = Color.Yellow
            PrintDialog2.Dispose()
            Exit Sub
        End If
        If Printing Or TextBox1.Text = "" Then
            Exit Sub
        End If
        PDF.BackColor = Color.Lime

        Selectie.ShowDialog()
        If Selectie.Keuze = 3 Then
            Selectie.Dispose()
            PDF.BackColor = Color.Yellow
            Printing = False

            Exit Sub
        End If
        If Selectie.Keuze = 1 Then
            PrintContalist = True
        Else
            PrintContalist = False
        End If
        Selectie.Dispose()

        ' The page count is estimated from TextBox1 even when the contact-free text is printed;
        ' PrintDocument2_PrintPage adds pages while lines remain.
        NrOfPages = 0
        PrintNr = 0
        If Printing Or TextBox1.Text = "" Then
            Exit Sub
        End If
        Printing = True
        PDF.BackColor = Color.Lime
        TextLineNr = 0

        If TextBox1.Lines.Length > 41 Then
            NrOfPages = Math.Ceiling((TextBox1.Lines.Length) / 39)
        End If
        If NrOfPages > 1 Then
            MultiPage = True
        Else
            MultiPage = False
        End If
        ' ReDim with the line count leaves one spare element, and the count is then lowered to the
        ' last index: three lines give AfdrukZonder indices 0 to 3 and AantalLines 2.
        If Not PrintContalist Then
            Dim Splitsing() As String = Split(Form1.AfdrukZonderContacten, vbCrLf)
            AantalLines = Splitsing.Length
            ReDim AfdrukZonder(AantalLines)
            If AantalLines > 0 Then AantalLines -= 1
            For i = 0 To AantalLines
                AfdrukZonder(i) = Splitsing(i)
            Next
        End If
        PDFmap = Form1.SaveMap & "Documenten\Pdf bestanden\"

        If Not System.IO.Directory.Exists(PDFmap) Then
            System.IO.Directory.CreateDirectory(PDFmap)
        End If

        If PrintContalist Then
            PDFfile = PDFmap & Form1.Openbestand.Text & ".pdf"
        Else
            PDFfile = PDFmap & Form1.Openbestand.Text & " zonder contactgegevens.pdf"
        End If
        Try
            ' Both the dialog and the document are pointed at Microsoft Print to PDF with
            ' PrintFileName set, so the output goes to PDFfile. Off Windows the document goes to the
            ' default printer, CUPS-PDF, which writes the PDF into its own folder.
            If Path.DirectorySeparatorChar = "\"c Then
            PrintDialog2.PrinterSettings.PrinterName = "Microsoft Print to PDF"
            PrintDialog2.PrinterSettings.PrintFileName = PDFfile
            PrintDocument2.PrinterSettings.PrintFileName = PDFfile

            PrintDialog2.PrinterSettings.PrintToFile = True
            PrintDocument2.PrinterSettings.PrinterName = "Microsoft Print to PDF"
            PrintDocument2.PrinterSettings.PrintToFile = True
            End If

            PrintFilename = True

            ' Errors from printing or the folder prompt go to the catch; the PDF button colour and
            ' Printing are reset after it either way.
            PrintDocument2.Print()
            PrintDocument2.Dispose()
            PrintDialog2.Dispose()
            Application.DoEvents()
            Button1.BackColor = Color.Yellow
            System.Threading.Thread.Sleep(500)
            PDF.BackColor = Color.Yellow
            Vraag.Label1.Text = "PDF map openen?"
            Vraag.ShowDialog()
            If Vraag.DialogResult = 1 Then
                Form1.OpenMap(PDFmap)
            End If
            Vraag.Dispose()


        Catch
            PopupMelding.Longtime = True
            PopupMelding.Label1.Text = "Kan bestand niet schrijven"
            PopupMelding.ShowDialog()
            PopupMelding.Dispose()
        End Try

        PDF.BackColor = Color.Yellow

        Printing = False
    End Sub
    ''' <summary>
    ''' Draws one PDF page with the same 41-slot paging as PrintDocument1_PrintPage, reading
    ''' TextBox1 when contacts are included and AfdrukZonder otherwise. The title starts every page
    ''' directly, and text is drawn 5 units from the left.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument2.PrintPage
        ' Mono draws a printer's 1/100 inch as a point: scaled back to the page, as on Windows.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
        Dim newpage As Boolean = False
        Dim LinesOnPage As Integer = 0
        TextToPrint = ""


        If MultiPage Then

            TextToPrint &= " Spelerslijstnaam  " & Form1.Openbestand.Text & vbCrLf & vbCrLf
            PrintNr += 1

            ' PrintFilename is cleared on this early exit as well as at the end of the page.
            If PrintNr > NrOfPages Then
                PrintFilename = False
                Exit Sub
            End If

            newpage = False
            LinesOnPage = 0

            For i = 0 To 40

                If PrintContalist Then
                    If TextLineNr <= TextBox1.Lines.Length - 1 AndAlso InStr(TextBox1.Lines(TextLineNr), "Poule ") > 0 And (40 - LinesOnPage) - Val(Form1.AantalPerPoule.Text) < 1 Then
                        newpage = True
                    End If
                Else
                    If TextLineNr <= AantalLines AndAlso InStr(AfdrukZonder(TextLineNr), "Poule ") > 0 And (40 - LinesOnPage) - Val(Form1.AantalPerPoule.Text) < 1 Then
                        newpage = True
                    End If

                End If


                If newpage Then
                    TextToPrint &= vbCrLf
                    Continue For
                End If


                If PrintContalist Then
                    If TextLineNr <= TextBox1.Lines.Length - 1 Then
                        TextToPrint &= TextBox1.Lines(TextLineNr) & vbCrLf
                        TextLineNr += 1

                    End If
                Else
                    If TextLineNr <= AantalLines Then
                        TextToPrint &= AfdrukZonder(TextLineNr) & vbCrLf
                        TextLineNr += 1
                    End If
                End If

                LinesOnPage += 1
            Next

            Dim drawFont As New Drawing.Font(Printfont, 15.75, FontStyle.Regular, GraphicsUnit.Point)
            e.Graphics.DrawString(TextToPrint, drawFont, System.Drawing.Brushes.Black, 5, 50)
            ' As on paper: a page is added while lines are left after the pool breaks.
            If PrintNr = NrOfPages And LinesOnPage > 0 And TextLineNr <= If(PrintContalist, TextBox1.Lines.Length - 1, AantalLines) Then NrOfPages += 1
            If PrintNr = NrOfPages Then
                e.HasMorePages = False
            Else
                e.HasMorePages = True
            End If
        Else
            ' Single page: the title here is only the file name, without the Spelerslijstnaam
            ' prefix used on paper.
            If PrintContalist Then
                TextToPrint &= Form1.Openbestand.Text & vbCrLf & vbCrLf
                TextToPrint &= TextBox1.Text
            Else
                TextToPrint &= Form1.Openbestand.Text & vbCrLf & vbCrLf
                TextToPrint &= Form1.AfdrukZonderContacten
            End If

            Dim drawFont As New Drawing.Font(Printfont, 15.75, FontStyle.Regular, GraphicsUnit.Point)
            e.Graphics.DrawString(TextToPrint, drawFont, System.Drawing.Brushes.Black, 5, 50)

            e.HasMorePages = False

        End If
        PrintFilename = False
    End Sub

End Class
