' Lets the user pick the Windows default printer from up to six listed printers and then applies
' it. On load the form scales and stacks its controls by Spelers.Verhh, fills six labels from the
' installed printers minus PDF, OneNote, XPS, document-writer and fax entries, and highlights the
' current default. Clicking a filled, unhighlighted label moves the yellow highlight and the
' single true SetP flag to it. OK passes the flagged name to the winspool SetDefaultPrinter call,
' purges pending jobs from the default queue, runs the network check for non-USB printers and
' closes. Option Compare Text makes the = and InStr comparisons here case-insensitive.
Option Compare Text
Imports System.Management
Imports System.Printing

Public Class SetDefaultPrinter

    ''' <summary>
    ''' Declares the winspool.drv SetDefaultPrinter entry point with an empty body, because the
    ''' runtime supplies the call; it returns True on success, and SetLastError keeps the Win32
    ''' error code available after a failure.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("winspool.drv", EntryPoint:="SetDefaultPrinter", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> Public Shared Function SetDefaultPrinterApi(ByVal Name As String) As Boolean
    End Function

    ''' <summary>
    ''' Queries WMI Win32_Printer and compares each Name with sPrinterName after lowercasing both,
    ''' so the match ignores case. The first match decides the result from its WorkOffline flag; if
    ''' no printer matches, the uninitialised Boolean is returned, so an unknown name reads as
    ''' offline (False).
    ''' </summary>
    Public Function PrinterIsOnline(ByVal sPrinterName As String) As Boolean
        Dim theReturnValue As Boolean
        Dim mgmtObj As ManagementObject
        Dim mgmtScope As New ManagementScope("\root\cimv2")
        mgmtScope.Connect()
        Using mgmtObjSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_Printer")
        Dim sLower As String = String.Empty

        For Each mgmtObj In mgmtObjSearcher.Get
            If mgmtObj.Item("Name").ToString.ToLower.Equals(sPrinterName.ToLower) Then
                If mgmtObj.Item("WorkOffline").ToString.ToLower.Equals("true") Then
                    theReturnValue = False
                Else
                    theReturnValue = True
                End If
                Exit For
            End If
        Next
        Return theReturnValue
        End Using

    End Function


    ''' <summary>
    ''' Slots 1 to 6 hold the printer names shown in Label1 to Label6; index 0 is never used, and
    ''' slots past the number of printers found stay Nothing.
    ''' </summary>
    Private Printers(6) As Object
    ''' <summary>
    ''' SetP(n) is True when LabelN is the chosen printer; the click handlers keep at most one flag
    ''' True and tie it to that label's yellow background.
    ''' </summary>
    Private SetP(6) As Boolean
    Private DefaultPrinter As String = ""

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Only a flagged slot is applied, and its Boolean result is ignored; if no label is
        ' highlighted, the default printer is left unchanged.
        For i = 1 To 6
            If SetP(i) = True Then
                SetDefaultPrinterApi(Printers(i))
            End If
        Next

        ' Oude opdrachten uit de wachtrij verwijderen

        Try
            ' toegang tot de rechten om printer 
            Using PS As LocalPrintServer = New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)

            ' DefaultPrintQueue is read after the loop above, so the queue opened here is whatever
            ' Windows reports as default once the new choice has been applied.
            Using PQ As PrintQueue = New PrintQueue(PS, PS.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)

            ' Purge runs only when jobs are waiting. Any exception while opening the server,
            ' opening the queue or purging falls into the empty Catch, so the form still goes on
            ' to the network check and closes.
            If PQ.NumberOfJobs() > 0 Then

                PQ.Purge()

            End If
            End Using
            End Using
        Catch
        End Try

        CheckNetwerk()


        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets all six labels to the unselected colour before a click handler highlights the new
    ''' choice.
    ''' </summary>
    Sub SetBaseColor()
        Label1.BackColor = Color.Gainsboro
        Label2.BackColor = Color.Gainsboro
        Label3.BackColor = Color.Gainsboro
        Label4.BackColor = Color.Gainsboro
        Label5.BackColor = Color.Gainsboro
        Label6.BackColor = Color.Gainsboro
    End Sub
    ''' <summary>
    ''' The network check runs only for a printer that Spelers.PrinterIsUSB does not report as USB.
    ''' WifiConnected is cleared before CheckWifi so a stale True cannot hide a lost connection. A
    ''' ping is tried only when Wi-Fi is not reported, and only an exception from Ping shows the "no
    ''' network, printer cannot print" message; a False result from Ping shows nothing.
    ''' </summary>
    Sub CheckNetwerk()
        ' A new PrinterSettings starts out on the current default printer, which at this point is
        ' the one OK has just set.
        Dim LocalPrinter As Printing.PrinterSettings = New Printing.PrinterSettings
        Dim sNaam As String = LocalPrinter.PrinterName
        Dim isIsUsbPrinter As Boolean

        isIsUsbPrinter = Spelers.PrinterIsUSB(sNaam)

        If Not isIsUsbPrinter Then
            Spelers.WifiConnected = False
            Spelers.CheckWifi()
            If Not Spelers.WifiConnected Then
                Try
                    My.Computer.Network.Ping("www.microsoft.com")
                Catch
                    With Dialog2
                        .Label1.Text = "Geen netwerkverbinding"
                        .Label2.Text = "Printer kan niet afdrukken"
                        .ShowDialog()
                        .Dispose()
                    End With
                End Try

            Else 'Wifi connected
            End If
        Else ' is USB printer
        End If
    End Sub

    ''' <summary>
    ''' A click on a highlighted label does nothing, so the choice can only be moved, never cleared.
    ''' Otherwise SetP(1) was False (yellow and True go together), so the toggle sets it True and
    ''' Label1 turns yellow while every other flag is cleared. Label2 to Label6 follow the same
    ''' steps with the two tests in the opposite order, which gives the same result.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' This skips empty slots.
        If Label1.Text.Length > 0 Then
            If Label1.BackColor <> Color.Yellow Then
                SetBaseColor()
                SetP(1) = Not SetP(1)
                If SetP(1) = True Then
                    Label1.BackColor = Color.Yellow
                Else
                    Label1.BackColor = Color.Gainsboro
                End If
                SetP(2) = False
                SetP(3) = False
                SetP(4) = False
                SetP(5) = False
                SetP(6) = False
            End If
        End If

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        If Label2.BackColor <> Color.Yellow Then
            If Label2.Text.Length > 0 Then

                SetBaseColor()
                SetP(2) = Not SetP(2)
                If SetP(2) = True Then
                    Label2.BackColor = Color.Yellow
                Else
                    Label2.BackColor = Color.Gainsboro
                End If
                SetP(1) = False
                SetP(3) = False
                SetP(4) = False
                SetP(5) = False
                SetP(6) = False
            End If
        End If
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        If Label3.BackColor <> Color.Yellow Then
            If Label3.Text.Length > 0 Then
                SetBaseColor()
                SetP(3) = Not SetP(3)
                If SetP(3) = True Then
                    Label3.BackColor = Color.Yellow
                Else
                    Label3.BackColor = Color.Gainsboro
                End If
                SetP(1) = False
                SetP(2) = False
                SetP(4) = False
                SetP(5) = False
                SetP(6) = False
            End If
        End If
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        If Label4.BackColor <> Color.Yellow Then
            If Label4.Text.Length > 0 Then
                SetBaseColor()
                SetP(4) = Not SetP(4)
                If SetP(4) = True Then
                    Label4.BackColor = Color.Yellow
                Else
                    Label4.BackColor = Color.Gainsboro
                End If
                SetP(1) = False
                SetP(2) = False
                SetP(3) = False
                SetP(5) = False
                SetP(6) = False
            End If
        End If
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        If Label5.BackColor <> Color.Yellow Then
            If Label5.Text.Length > 0 Then
                SetBaseColor()
                SetP(5) = Not SetP(5)
                If SetP(5) = True Then
                    Label5.BackColor = Color.Yellow
                Else
                    Label5.BackColor = Color.Gainsboro
                End If
                SetP(1) = False
                SetP(2) = False
                SetP(3) = False
                SetP(4) = False
                SetP(6) = False
            End If
        End If
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        If Label6.BackColor <> Color.Yellow Then
            If Label6.Text.Length > 0 Then
                SetBaseColor()
                SetP(6) = Not SetP(6)
                If SetP(6) = True Then
                    Label6.BackColor = Color.Yellow
                Else
                    Label6.BackColor = Color.Gainsboro
                End If
                SetP(1) = False
                SetP(2) = False
                SetP(3) = False
                SetP(4) = False
                SetP(5) = False
            End If
        End If
    End Sub

    Private Sub SetDefaultPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Spelers.cur
        ' Every size and offset is a design value times Spelers.Verhh. With Verhh = 1.5 the form
        ' is 1050 wide and Titel sits at left 15, top 15, height 90 and width 1020.
        Me.Width = 700 * Spelers.Verhh
        With Titel
            .Left = 10 * Spelers.Verhh
            .Top = .Left
            .Height = 60 * Spelers.Verhh
            .Width = Me.Width - 2 * .Left
            .Font = New Drawing.Font(Titel.Font.Name, Titel.Font.Size * Spelers.Verhh)
        End With

        With Label1
            .Left = Titel.Left
            .Width = Titel.Width
            ' Each label is as tall as Titel and sits 10 * Verhh below the one above it; with
            ' Verhh = 1.5, Label1 starts at 15 + 90 + 15 = 120 and each later label starts 105
            ' below it.
            .Top = Titel.Bottom + 10 * Spelers.Verhh
            .Height = Titel.Height
            .Text = ""
            .Font = Titel.Font
        End With
        With Label2
            .Left = Titel.Left
            .Width = Titel.Width
            .Top = Label1.Bottom + 10 * Spelers.Verhh
            .Height = Titel.Height
            .Text = ""
            .Font = Titel.Font
        End With
        With Label3
            .Left = Titel.Left
            .Width = Titel.Width
            .Top = Label2.Bottom + 10 * Spelers.Verhh
            .Height = Titel.Height
            .Text = ""
            .Font = Titel.Font
        End With
        With Label4
            .Left = Titel.Left
            .Width = Titel.Width
            .Top = Label3.Bottom + 10 * Spelers.Verhh
            .Height = Titel.Height
            .Text = ""
            .Font = Titel.Font
        End With
        With Label5
            .Left = Titel.Left
            .Width = Titel.Width
            .Top = Label4.Bottom + 10 * Spelers.Verhh
            .Height = Titel.Height
            .Text = ""
            .Font = Titel.Font
        End With
        With Label6
            .Left = Titel.Left
            .Width = Titel.Width
            .Top = Label5.Bottom + 10 * Spelers.Verhh
            .Height = Titel.Height
            .Text = ""
            .Font = Titel.Font
        End With

        With OK_Button
            .Width *= Spelers.Verhh
            .Height *= Spelers.Verhh
            .Font = New Drawing.Font(OK_Button.Font.Name, OK_Button.Font.Size * Spelers.Verhh)
            .Top = Label6.Bottom + 30 * Spelers.Verhh
            ' OK ends 15 * Verhh left of the form's centre and Cancel starts 15 * Verhh right of
            ' it, so the pair is centred with a 30 * Verhh gap (45 when Verhh = 1.5).
            .Left = Me.Width / 2 - OK_Button.Width - 15 * Spelers.Verhh
        End With


        With Cancel_Button
            .Width = OK_Button.Width
            .Height = OK_Button.Height
            .Font = OK_Button.Font
            .Top = OK_Button.Top
            .Left = Me.Width / 2 + 15 * Spelers.Verhh
        End With


        ' The form height is set only after the buttons are placed, because it is measured from
        ' OK_Button.Bottom; the form is then centred on the Spelers.ResH by Spelers.ResV area.
        Me.Height = OK_Button.Bottom + 30 * Spelers.Verhh
        Me.Left = Spelers.ResH / 2 - Me.Width / 2
        Me.Top = Spelers.ResV / 2 - Me.Height / 2

        ' Hier de Printers toevoegen


        Dim settings = New Printing.PrinterSettings
        DefaultPrinter = settings.PrinterName
        Dim i As Int32 = 0, s As String = ""

        Dim Counter As Integer = 0
        For Each printerName As Object In Printing.PrinterSettings.InstalledPrinters
            ' Skips virtual printers by name. The leading space means only " PDF" preceded by a
            ' space matches, so "Microsoft Print to PDF" is dropped but a name that starts with
            ' "PDF" is kept.
            If InStr(UCase(printerName), " PDF") = 0 And InStr(UCase(printerName), "ONENOTE") = 0 And InStr(UCase(printerName), "XPS DOCUMENT") = 0 And InStr(UCase(printerName), "DOCUMENT WRITER") = 0 And InStr(UCase(printerName), "FAX") = 0 Then
                ' Takes the first six printers that pass the filter, in enumeration order; later
                ' ones are still looped over but are not stored.
                If (Counter < 6) Then
                    Counter += 1
                    s = printerName
                    Printers(Counter) = s
                End If
            End If
        Next printerName

        ' Slots with no printer give an empty label text, which the click handlers use to ignore
        ' those labels.
        Label1.Text = Printers(1)
        Label2.Text = Printers(2)
        Label3.Text = Printers(3)
        Label4.Text = Printers(4)
        Label5.Text = Printers(5)
        Label6.Text = Printers(6)

        ' With Option Compare Text this match ignores case. If the default printer was filtered
        ' out or came after the sixth slot, no label is highlighted and every SetP stays False, so
        ' OK changes no default.
        If Label1.Text = DefaultPrinter Then
            Label1.BackColor = Color.Yellow
            SetP(1) = True
        End If
        If Label2.Text = DefaultPrinter Then
            Label2.BackColor = Color.Yellow
            SetP(2) = True
        End If
        If Label3.Text = DefaultPrinter Then
            Label3.BackColor = Color.Yellow
            SetP(3) = True
        End If
        If Label4.Text = DefaultPrinter Then
            Label4.BackColor = Color.Yellow
            SetP(4) = True
        End If
        If Label5.Text = DefaultPrinter Then
            Label5.BackColor = Color.Yellow
            SetP(5) = True
        End If
        If Label6.Text = DefaultPrinter Then
            Label6.BackColor = Color.Yellow
            SetP(6) = True
        End If
    End Sub
End Class
