' Imports billiard match results from a zipped backup into a local results folder, searches those
' results for repeated matches and prints the list. Selecteren extracts the chosen zip into a temp
' folder and checks it for Settings\Clubnaam.dat. Importeren then copies only those files under
' the zip's WedstrijdData folder that do not yet exist locally. Dubbels_Click fills Afdruk, Dubbel
' and Gezocht, which AfdrukKnop_Click needs before it will page and print.
' PrintDocument1_PrintPage draws the pages and starts PrintTimer, whose ticks follow the default
' print queue until it empties or stalls.
Imports System
Imports System.IO
Imports System.IO.Compression
Imports System.Management
Imports System.Printing
''' <summary>
''' Button and label captions are compared as well as set, so they act as the form's state: OkayKnop
''' cycles through "Selecteren", "Invoeren" and "Importeren", and AfdrukKnop shows "Bestand
''' afgedrukt" after a finished print. Changing one of these literal texts means changing every
''' comparison that tests it too.
''' </summary>
Public Class ScorebordSync
    ''' <summary>
    ''' Set by AnnuleerKnop_Click and cleared when printing starts. PrinterTimer_Tick reads it once
    ''' the queue is empty to choose between "Afdrukken" and "Bestand afgedrukt", then clears it.
    ''' </summary>
    Dim AfdrukGeannuleerd As Boolean = False
    Dim Resultaat(8) As String
    ''' <summary>
    ''' Becomes True on the first duplicate search and stays True; AfdrukKnop_Click refuses to print
    ''' before it is set.
    ''' </summary>
    Dim Gezocht As Boolean = False
    Dim BlockClick As Boolean
    ''' <summary>
    ''' Per-discipline lists filled by Dubbels_Click. Slot 0 is left out of the comparisons, and
    ''' each entry holds the file name without .txt, then two fields of a match line, separated by
    ''' ChrW(160). Being fields, they keep their contents between clicks.
    ''' </summary>
    Dim Klein_Vrijspel(0) As String
    Dim Klein_Band(0) As String
    Dim Klein_Kader(0) As String
    Dim Klein_Drieband(0) As String
    Dim Matchtafel_Vrijspel(0) As String
    Dim Matchtafel_Band(0) As String
    Dim Matchtafel_Kader(0) As String
    Dim Matchtafel_Drieband(0) As String
    ''' <summary>
    ''' Number of consecutive PrintTimer ticks in which the queue's job count did not change; past
    ''' 120 the print is abandoned.
    ''' </summary>
    Dim TTick As Integer = 0
    ''' <summary>
    ''' Created by Selecteren when missing.
    ''' </summary>
    Dim ProgramMap As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\BiljartscorebordSync\"
    ''' <summary>
    ''' Temporary folder, without a .zip extension, that receives the extracted backup. Selecteren
    ''' empties it before each extraction and Importeren copies from its WedstrijdData subfolder.
    ''' </summary>
    Dim BackupZip As String = Path.GetTempPath() & "BiljartScorebord-Backup"
    ''' <summary>
    ''' Local results folder. Where the directory separator is a backslash it is rooted at C:,
    ''' otherwise under the user profile; both keep the backslash-separated folder name. It holds
    ''' LastFolder.dat and one subfolder per table type and discipline.
    ''' </summary>
    Dim WedstrijdOpslagMap As String = If(IO.Path.DirectorySeparatorChar = "\"c, "C:", Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)) & "\Biljart Scorebord Uitslagen\"
    Dim LastUsedFolder As String
    Dim Canceled As Boolean = False
    ''' <summary>
    ''' Horizontal scale factor for the layout in ScorebordSync_Load: a 1600-pixel-wide primary
    ''' screen gives 1, a 1920-pixel screen gives 1.2.
    ''' </summary>
    Dim Verhh = Screen.PrimaryScreen.Bounds.Width / 1600
    ''' <summary>
    ''' Text of all found duplicates, built by Dubbels_Click and split into pages by
    ''' AfdrukKnop_Click.
    ''' </summary>
    Dim Afdruk As String = ""
    ''' <summary>
    ''' Count of duplicates found by the last search; zero blocks printing.
    ''' </summary>
    Dim Dubbel As Integer = 0
    ''' <summary>
    ''' Last job count seen by PrinterTimer_Tick, compared on each tick to detect progress in the
    ''' queue.
    ''' </summary>
    Dim NumberOfPrinterJobs As Integer = 0
    Dim AantalAfdrukBladen As Integer = 0
    ''' <summary>
    ''' 1-based number of the page being drawn; reset to 0 before each print and advanced in
    ''' PrintDocument1_PrintPage.
    ''' </summary>
    Dim AfdrukTeller As Integer = 0
    ''' <summary>
    ''' Page texts at indexes 1 through AantalAfdrukBladen; slot 0 stays empty.
    ''' </summary>
    Dim AfdrukBladen(1) As String

    ''' <summary>
    ''' Looks the printer up through the WMI class Win32_Printer, comparing names without regard to
    ''' case, and reports it offline when its WorkOffline property reads true. When no printer name
    ''' matches, the loop ends without a Return, so VB yields the Boolean default False.
    ''' </summary>
    Public Function PrinterIsOnline(sPrinterName As String) As Boolean
        Dim oMs = New ManagementScope("\root\cimv2")
        oMs.Connect()
        Using oSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_Printer")
        For Each oItem As ManagementObject In oSearcher.Get()
            If oItem("Name").ToString().ToLower().Equals(sPrinterName.ToLower()) Then
                If oItem("WorkOffline").ToString().ToLower().Equals("true") Then
                    Return False
                Else
                    Return True
                End If
            End If
        Next

        End Using
    End Function

    ''' <summary>
    ''' Clicking the label acts like the Selecteren button, but only while the label shows the
    ''' selection prompt. A cancelled dialog restores the prompt and the button text.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        If Label1.Text = "Selecteer Biljart scorebord backup bestand" Then
            Selecteren()
            If Canceled = True Then
                Label1.Text = "Selecteer Biljart scorebord backup bestand"
                OkayKnop.Text = "Selecteren"
            Else
                OkayKnop.Text = "Invoeren"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the user choose a backup zip, extracts it to BackupZip and shows its club name and date
    ''' in Label1. Canceled tells callers the dialog was dismissed. On a failed extraction or an
    ''' invalid backup it exits early with a message in Label1; OkayKnop_Click recognises the
    ''' invalid-backup text and starts over.
    ''' </summary>
    Sub Selecteren()
        Canceled = False

        'Application folder aanmaken
        If Not Directory.Exists(ProgramMap) Then Directory.CreateDirectory(ProgramMap)

        ' LastFolder.dat holds the full path of the zip chosen last time, written further down.
        ' File.Exists is therefore tested on a file path, and only that file's directory becomes
        ' the start folder.
        If File.Exists(WedstrijdOpslagMap & "LastFolder.dat") Then
            Using reader As StreamReader = New StreamReader(WedstrijdOpslagMap & "LastFolder.dat")
                LastUsedFolder = reader.ReadLine
            End Using
        End If
        ' Showing a dialog requires you to import the System.Windows.Forms namespace.
        Dim opendialogform As New OpenFileDialog
        ' If the remembered zip has since been moved or deleted, the dialog opens at its default
        ' location.
        If File.Exists(LastUsedFolder) Then
            opendialogform.InitialDirectory = Path.GetDirectoryName(LastUsedFolder)
        End If
        opendialogform.Filter = "Zip bestand |*.zip"
        ' Cancel leaves the earlier extraction and the texts untouched and reports back only
        ' through Canceled.
        If opendialogform.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Canceled = True
            opendialogform.Dispose()
            Exit Sub
        End If
        Dim backupteksten As String = opendialogform.FileName
        Label1.Text = "Bestand wordt geopend..."
        ' DoEvents lets the label repaint before the slower file work that follows on the UI
        ' thread.
        Application.DoEvents()

        Dim CurrentList As String()
        ' On a first run the results folder is made here.
        If Not Directory.Exists(WedstrijdOpslagMap) Then Directory.CreateDirectory(WedstrijdOpslagMap)
        ' Clears read-only and other attributes on every file in the results folder and its
        ' subfolders. Later writes there, such as LastFolder.dat below and Importeren's copies,
        ' are then not refused for that reason.
        CurrentList = Directory.GetFiles(WedstrijdOpslagMap, "*.*", System.IO.SearchOption.AllDirectories)
        For i = 0 To CurrentList.Length - 1
            Dim fii As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(CurrentList(i))
            fii.IsReadOnly = False
            fii.Attributes = FileAttribute.Normal
        Next

        ' Any error while saving the path or clearing the old extraction is swallowed, so
        ' extraction is still attempted.
        Try
            'Bewaren laatste selekcie folder
            Using writer As StreamWriter = New StreamWriter(WedstrijdOpslagMap & "LastFolder.dat")
                writer.Write(backupteksten)
            End Using

            If Directory.Exists(BackupZip) Then 'En bestand
                Application.DoEvents()

                Dim fii As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(BackupZip)
                fii.IsReadOnly = False
                fii.Attributes = FileAttribute.Normal

                If File.Exists(BackupZip) Then
                    Directory.Delete(BackupZip)
                End If
            End If
            ' The earlier extraction is removed file by file after clearing read-only, then as a
            ' whole folder. ZipFile.ExtractToDirectory throws when a file it would extract already
            ' exists, so leftovers would make the next step fail.
            If Directory.Exists(BackupZip) Then
                Dim listOfDataTxt As String()
                listOfDataTxt = Directory.GetFiles(BackupZip, "*.*", System.IO.SearchOption.AllDirectories)
                If listOfDataTxt.Length > 0 Then
                    For i = 0 To listOfDataTxt.Length - 1
                        Dim tmp_file_info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(listOfDataTxt(i))
                        tmp_file_info.IsReadOnly = False
                        tmp_file_info.Delete()
                    Next
                End If
                Directory.Delete(BackupZip, True)
            End If
        Catch ex As Exception

        End Try


        opendialogform.Dispose()

        'Unzip
        Try
            ' Errors here, such as a damaged zip or a locked file, are shown in a message box and
            ' stop the selection before any validation.
            System.IO.Compression.ZipFile.ExtractToDirectory(backupteksten, BackupZip)
        Catch ex As Exception
            MsgBox(ex.Message)
            Label1.Text = "Uitpakken van het back-up bestand mislukt"
            Exit Sub
        End Try

        Dim Weekdag As String = ""
        Dim tijdstip As String = ""
        If Directory.Exists(BackupZip) Then 'En folder
            'wie is aan de slag?
            If File.Exists(Path.GetTempPath() & "BiljartScorebord-Backup\Settings\BackupDate") Then
                Using reader As StreamReader = New StreamReader(Path.GetTempPath() & "BiljartScorebord-Backup\Settings\BackupDate")
                    tijdstip = reader.ReadLine
                End Using
                Application.DoEvents()

                Try
                    File.Delete(Path.GetTempPath() & "BiljartScorebord-Backup\Settings\BackupDate")
                Catch
                End Try

            Else
                ' Without a date file, the last write time of the zip in the temp folder is used,
                ' as a short date string.
                tijdstip = File.GetLastWriteTime(Path.GetTempPath() & "BiljartScorebord-Backup.zip").ToShortDateString
            End If

            Application.DoEvents()
            ' DayOfWeek is an enum, and assigning it to the String Weekdag stores its number as
            ' text: Wednesday becomes "3". The Select Case below maps that text to a Dutch day
            ' name.
            Weekdag = DateTime.Parse(tijdstip).DayOfWeek  'Value between 0 and 6
            Application.DoEvents()
            Select Case (Weekdag)
                Case ("0")
                    Weekdag = "zondag"
                Case ("1")
                    Weekdag = "maandag"
                Case ("2")
                    Weekdag = "dinsdag"
                Case ("3")
                    Weekdag = "woensdag"
                Case ("4")
                    Weekdag = "donderdag"
                Case ("5")
                    Weekdag = "vrijdag"
                Case ("6")
                    Weekdag = "zaterdag"
                Case ("7")
                    Weekdag = "zondag"
            End Select
            ' A date written with slashes is shown with hyphens instead.
            tijdstip = tijdstip.Replace("/", "-")
        Else
            Weekdag = ""
        End If

        'Juiste backup ?
        Dim BackupData As String = Path.GetTempPath() & "BiljartScorebord-Backup"
        Dim ClubNaam As String = ""
        ' The presence of Settings\Clubnaam.dat is the only test that the zip is a backup of this
        ' kind. Without it, the extracted folder and the temp zip are deleted and the method exits
        ' with the text that OkayKnop_Click checks for.
        If File.Exists(BackupData & "\Settings\Clubnaam.dat") Then
            Using reader As StreamReader = New StreamReader(BackupData & "\Settings\Clubnaam.dat")
                ClubNaam = reader.ReadLine
            End Using
        Else
            Directory.Delete(Path.GetTempPath() & "BiljartScorebord-Backup", True)
            Label1.Text = "Dit is geen geldig Biljart Scorebord backup bestand"
            If File.Exists(Path.GetTempPath() & "BiljartScorebord-Backup.zip") Then File.Delete(Path.GetTempPath() & "BiljartScorebord-Backup.zip")
            Exit Sub
        End If
        If File.Exists(BackupData & "\Settings\Clubnaam.dat") Then
            Using reader As StreamReader = New StreamReader(BackupData & "\Settings\Clubnaam.dat")
                ClubNaam = reader.ReadLine
            End Using
        End If

        ' With no date text, only the club name is shown.
        If tijdstip = "" Then
            Label1.Text = "Backupbestand is backup van Scorebord:  " & ClubNaam
        Else
            Label1.Text = "Backupbestand is backup van Scorebord:  " & ClubNaam & " van " & Weekdag & " " & tijdstip
        End If

        OkayKnop.Text = "Invoeren"
    End Sub

    ''' <summary>
    ''' Runs the import as a three-click sequence keyed on button and label texts. "Selecteren"
    ''' opens the file choice, "Invoeren" only changes the texts to ask for confirmation, and
    ''' "Importeren" with the matching label runs Importeren. The checks before that reset the form
    ''' when certain texts are showing.
    ''' </summary>
    Private Sub OkayKnop_Click(sender As Object, e As EventArgs) Handles OkayKnop.Click
        Titel.Text = "Wedstrijden vanuit een backup bestand invoeren"
        If AfdrukKnop.Text = "Bestand afgedrukt" Then
            AfdrukKnop.Text = "Afdrukken"
            Exit Sub
        End If
        If Label1.Text = "Dit is geen geldig Biljart Scorebord backup bestand" Then
            Label1.Text = "Selecteer Biljart scorebord backup bestand"
            OkayKnop.Text = "Selecteren"
            Exit Sub
        End If
        If Label1.Text = "Bestanden zijn ingevoerd" Then
            Label1.Text = "Selecteer Biljart scorebord backup bestand"
            OkayKnop.Text = "Selecteren"
            Exit Sub
        End If
        If OkayKnop.Text = "Selecteren" Then
            Label1.Text = "Selecteer Biljart scorebord backup bestand"
            Application.DoEvents()
            'Geselecteerd bestand
            Selecteren()
            If Canceled = False Then
                OkayKnop.Text = "Invoeren"
            End If
        ElseIf OkayKnop.Text = "Invoeren" Then
            Label1.Text = "Uitslagen uit geselecteerd backup-bestand worden geïmporteerd"
            OkayKnop.Text = "Importeren"
        ElseIf OkayKnop.Text = "Importeren" And Label1.Text = "Uitslagen uit geselecteerd backup-bestand worden geïmporteerd" Then
            Label1.Text = "Wedstrijden importeren gestart"
            Application.DoEvents()
            ' The two-second pause keeps the start message visible; the form does not respond
            ' during it.
            System.Threading.Thread.Sleep(2000)
            Importeren()
            OkayKnop.Text = "Selecteren"
        End If
    End Sub

    ''' <summary>
    ''' Copies each match file from the extracted WedstrijdData folder into the same relative path
    ''' under WedstrijdOpslagMap, skipping files that already exist there. It reports how many were
    ''' new and how many were skipped. An existing file is never replaced, and the Titel message
    ''' counts every name clash as a match already present.
    ''' </summary>
    Sub Importeren()
        ' Importeren
        If Directory.Exists(WedstrijdOpslagMap) Then
            ' Clears read-only on every stored result file first.
            Dim DataList As String() = Directory.GetFiles(WedstrijdOpslagMap, "*.*", SearchOption.AllDirectories)
            If DataList.Length > 0 Then
                For i = 0 To DataList.Length - 1
                    Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(DataList(i))
                    fi.IsReadOnly = False
                Next
            End If
        End If

        'Data opslaan
        Application.DoEvents()
        Dim NieuwTeller As Integer = 0
        Dim BestaatTeller As Integer = 0
        If Directory.Exists(BackupZip & "\WedstrijdData") Then 'Bestand WedstrijdData
            Dim TeImporterenDataList As String() = Directory.GetFiles(BackupZip & "\WedstrijdData", "*.*", SearchOption.AllDirectories)
            If TeImporterenDataList.Length > 0 Then

                For i = 0 To TeImporterenDataList.Length - 1
                    Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(TeImporterenDataList(i))
                    Dim datanaam As String = fi.FullName
                    ' The relative path is found by cutting the extraction prefix off the full
                    ' name after normalising slashes. For example, BackupZip &
                    ' "\WedstrijdData\Klein-Band\x.txt" becomes "Klein-Band\x.txt".
                    datanaam = datanaam.Replace("/", "\").Replace(BackupZip.Replace("/", "\") & "\WedstrijdData\", "")
                    If Not File.Exists(WedstrijdOpslagMap & datanaam) Then
                        ' The overwrite flag is True, but the File.Exists test above already
                        ' limits copying to files that are not yet present.
                        My.Computer.FileSystem.CopyFile(fi.FullName, WedstrijdOpslagMap & datanaam, True)
                        NieuwTeller += 1
                    Else
                        BestaatTeller += 1
                    End If
                Next
            End If
        End If

        Application.DoEvents()
        If NieuwTeller > 0 Then
            Label1.Text = NieuwTeller & " wedstrijden werden ingevoerd"
            ' Exactly one skipped file gets the singular wording; any other count, including 0,
            ' uses the plural sentence.
            If BestaatTeller = 1 Then
                Titel.Text = " 1 wedstrijd gespeeld op dezelfde datum en dezelfde discipline zijn niet ingevoerd"
            Else
                Titel.Text = BestaatTeller & " wedstrijden gespeeld op dezelfde datum en dezelfde discipline zijn niet ingevoerd"
            End If
        Else
            Label1.Text = "Geen nieuwe wedstrijden gevonden"
        End If
        Application.DoEvents()
        OkayKnop.Text = "Selecteren"
    End Sub


    ''' <summary>
    ''' Purges any jobs left in the default print queue, ignoring every print-server error. Then it
    ''' sizes and places each control from Verhh and the screen height, so the form scales with the
    ''' primary screen.
    ''' </summary>
    Private Sub ScorebordSync_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Wis reeds geselecteerde printerwisselaar
        Try
            Using localPrintServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
            Using selectedPrintQueue As New PrintQueue(localPrintServer, localPrintServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
            If selectedPrintQueue.NumberOfJobs > 0 Then
                selectedPrintQueue.Purge()
                Application.DoEvents()
            End If
            End Using
            End Using
        Catch

        End Try

        'Window resolutie
        Me.Width = 1500 * Verhh
        ' Width taken by the window frame, subtracted below so the labels fit inside the client
        ' area.
        Dim FormVerschillen = Me.Width - Me.ClientSize.Width

        'Titel aanpassen
        With Titel
            .Left = 5 * Verhh
            .Top = .Left
            .Width = Me.Width - 2 * .Left - FormVerschillen
            .Height *= Verhh
            ' Font size scales with screen height over 900: a 12-point font on a 1080-pixel-high
            ' screen becomes 14.4. Titel takes Label1's unscaled font, so this block must run
            ' before Label1's font is replaced below, or Titel would be scaled twice.
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Screen.PrimaryScreen.Bounds.Height / 900)
        End With

        'Label1 aanpassen
        With Label1
            .Left = 5 * Verhh
            ' Label1 is placed under Titel, so Titel's height has to be set first.
            .Top = Titel.Bottom + (8 * Verhh)
            .Width = Me.Width - 2 * .Left - FormVerschillen
            .Height *= Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Screen.PrimaryScreen.Bounds.Height / 900)
        End With

        'Knoppen
        'Okay knop
        With OkayKnop
            .Width = 335 * Verhh
            .Height = 70 * Verhh
            .Left = 30 * Verhh
            .Top = Label1.Bottom + (30 * Verhh)
            ' Button text is 35% of the button height, rounded down; the other three buttons share
            ' this font.
            .Font = New Font(OkayKnop.Font.Name, Math.Floor(OkayKnop.Height * 0.35))
        End With


        'Annuleren knop
        With AnnuleerKnop
            .Width = OkayKnop.Width
            .Height = OkayKnop.Height
            ' The buttons run left to right: OkayKnop, AnnuleerKnop, Dubbels, AfdrukKnop. Each
            ' copies OkayKnop's size and top.
            .Left = OkayKnop.Right + (25 * Verhh)
            .Top = OkayKnop.Top
            .Font = OkayKnop.Font
        End With

        'Dubbels knop
        With Dubbels
            .Width = OkayKnop.Width
            .Height = OkayKnop.Height
            .Left = AnnuleerKnop.Right + (30 * Verhh)
            .Top = OkayKnop.Top
            .Font = OkayKnop.Font
        End With

        'Afdrukknop maken
        With AfdrukKnop
            .Width = OkayKnop.Width
            .Height = OkayKnop.Height
            .Left = Dubbels.Right + (30 * Verhh)
            .Top = OkayKnop.Top
            .Font = OkayKnop.Font
        End With


        'HoofdForm positioneren
        Dim FormHeightVerschil = Me.Height - Me.ClientSize.Height
        ' The form ends 30 scaled pixels below the button row plus the frame height, and is then
        ' centred on the primary screen.
        Me.Height = OkayKnop.Bottom + FormHeightVerschil + (30 * Verhh)
        Me.Left = (Screen.PrimaryScreen.Bounds.Width / 2) - (Me.Width / 2)
        Me.Top = (Screen.PrimaryScreen.Bounds.Height / 2) - (Me.Height / 2)
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Finds repeated matches in each of the eight discipline folders. In each .txt file, a line
    ''' starting with a tab, "Wedstrijd" and ChrW(160) marks that the next line holds a match. That
    ''' line is split on ChrW(160) and its two fields are stored with the file name. An entry counts
    ''' as a duplicate when a later entry contains both of its names. The results are joined into
    ''' Afdruk and shown in a message box.
    ''' </summary>
    Private Sub Dubbels_Click(sender As Object, e As EventArgs) Handles Dubbels.Click
        Titel.Text = "Wedstrijden vanuit een backup bestand invoeren"
        Afdruk = ""
        Dubbel = 0
        Gezocht = True

        Dim Bestand(8) As String
        Bestand(1) = WedstrijdOpslagMap & "Klein-Vrijspel"
        Bestand(2) = WedstrijdOpslagMap & "Klein-Band"
        Bestand(3) = WedstrijdOpslagMap & "Klein-Kader"
        Bestand(4) = WedstrijdOpslagMap & "Klein-Drieband"
        Bestand(5) = WedstrijdOpslagMap & "Matchtafel-Vrijspel"
        Bestand(6) = WedstrijdOpslagMap & "Matchtafel-Band"
        Bestand(7) = WedstrijdOpslagMap & "Matchtafel-Kader"
        Bestand(8) = WedstrijdOpslagMap & "Matchtafel-Drieband"

        Dim Bestandtype As Integer = 0
        Dim FLijst(0) As String
        ' This local Resultaat hides the field of the same name. The local array collects the
        ' duplicates, one per slot from index 1.
        Dim Resultaat(0) As String
        Dim FLV(0) As String
        Dim FLB(0) As String
        Dim FLK(0) As String
        Dim FLD(0) As String
        Dim MLV(0) As String
        Dim MLB(0) As String
        Dim MLK(0) As String
        Dim MLD(0) As String

        ' FLV through MLD collect the full paths of the .txt files in folders 1 to 8 of Bestand,
        ' from slot 1 on; slot 0 stays Nothing.
        For i = 1 To 8
            If Directory.Exists(Bestand(i)) Then
                Bestandtype = 0
                Dim Lijst As String() = Directory.GetFiles(Bestand(i), "*.txt", SearchOption.TopDirectoryOnly)
                If Lijst.Length > 0 Then
                    For ii = 0 To Lijst.Length - 1
                        Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(Lijst(ii))
                        Bestandtype += 1
                        ReDim Preserve FLijst(Bestandtype)
                        Select Case i
                            Case 1
                                ReDim Preserve FLV(Bestandtype)
                                FLV(Bestandtype) = fi.FullName
                            Case 2
                                ReDim Preserve FLB(Bestandtype)
                                FLB(Bestandtype) = fi.FullName
                            Case 3
                                ReDim Preserve FLK(Bestandtype)
                                FLK(Bestandtype) = fi.FullName
                            Case 4
                                ReDim Preserve FLD(Bestandtype)
                                FLD(Bestandtype) = fi.FullName
                            Case 5
                                ReDim Preserve MLV(Bestandtype)
                                MLV(Bestandtype) = fi.FullName
                            Case 6
                                ReDim Preserve MLB(Bestandtype)
                                MLB(Bestandtype) = fi.FullName
                            Case 7
                                ReDim Preserve MLK(Bestandtype)
                                MLK(Bestandtype) = fi.FullName
                            Case 8
                                ReDim Preserve MLD(Bestandtype)
                                MLD(Bestandtype) = fi.FullName
                        End Select
                        FLijst(Bestandtype) = fi.Name.Replace(".txt", "")
                    Next
                End If
            End If
        Next

        Dim Naam1 As String = ""
        Dim Naam2 As String = ""
        Dim NitslagID As String = ""
        Dim TotalUitslag As String = ""
        Dim ItemTeller As Integer = 0
        Dim Teksten As String = ""
        'FLV
        Array.Sort(FLV)
        For i = 0 To FLV.Length - 1 Step 1
            If File.Exists(FLV(i)) Then
                Teksten = System.IO.Path.GetFileName(FLV(i)).Replace(".txt", "")
                Using reader As StreamReader = New StreamReader(FLV(i))
                    While Not reader.EndOfStream
                        ' The ReadLine inside this test consumes the marker line, so the ReadLine
                        ' below reads the line after it.
                        If InStr(reader.ReadLine, vbTab & "Wedstrijd" & ChrW(160), CompareMethod.Binary) = 1 Then
                            ItemTeller += 1
                            ReDim Preserve Klein_Vrijspel(ItemTeller)
                            Dim splitte As String() = reader.ReadLine.Split(ChrW(160))
                            splitte(0) = splitte(0).Trim(vbTab)
                            ' The match line must contain at least one ChrW(160), and its second
                            ' field at least two characters, or these lines throw.
                            splitte(1) = splitte(1).Remove(0, 2)
                            ' Example: in file x.txt, a next line of vbTab & "A" & ChrW(160) & "-
                            ' B" is stored as "x" & ChrW(160) & "A" & ChrW(160) & "B".
                            Klein_Vrijspel(ItemTeller) = Teksten & ChrW(160) & splitte(0) & ChrW(160) & splitte(1)
                        End If
                    End While
                End Using
            End If
        Next
        ' Array.Sort orders the entries by file name first. The Nothing in slot 0 sorts before any
        ' string, so the pair loop can start at 1.
        Array.Sort(Klein_Vrijspel)
        Dim VGef As Boolean
        ' Each entry is compared with every later one. If the later entry contains both names of
        ' this one anywhere (a plain, case-sensitive substring test), it is counted and recorded.
        ' Three entries with the same pair give three records: 1–2, 1–3 and 2–3.
        For I = 1 To Klein_Vrijspel.Length - 1
            Dim splitte1 As String() = Klein_Vrijspel(I).Split(ChrW(160))
            Naam1 = splitte1(1)
            Naam2 = splitte1(2)
            NitslagID = splitte1(0)
            VGef = True
            For ii = I + 1 To Klein_Vrijspel.Length - 1
                VGef = True
                ' InStr returns 0 when the text is absent, so a missing name clears VGef.
                If InStr(Klein_Vrijspel(ii), Naam1, CompareMethod.Binary) = 0 Or InStr(Klein_Vrijspel(ii), Naam2, CompareMethod.Binary) = 0 Then
                    VGef = False
                End If
                If VGef = True Then
                    Dubbel += 1
                    Dim splitse As String() = Klein_Vrijspel(ii).Split(ChrW(160))
                    TotalUitslag = splitse(0) & "  Vrijspel klein  " & splitse(1) & " - " & splitse(2)
                    ReDim Preserve Resultaat(Dubbel)
                    ' Each record is two lines: this entry's file name, discipline and names, then
                    ' the matching later entry's file name and names.
                    Resultaat(Dubbel) = NitslagID & "  " & "Vrijspel klein  " & Naam1 & " - " & Naam2 & vbNewLine & TotalUitslag
                End If
            Next
        Next

        ' The same read-and-compare steps repeat for every discipline. The counters and texts are
        ' reset first, so each list is filled again from slot 1.
        Naam1 = ""
        Naam2 = ""
        NitslagID = ""
        TotalUitslag = ""
        ItemTeller = 0
        Teksten = ""

        'FLB
        Array.Sort(FLB)
        For i = 0 To FLB.Length - 1 Step 1
            If File.Exists(FLB(i)) Then
                Teksten = System.IO.Path.GetFileName(FLB(i)).Replace(".txt", "")
                Using reader As StreamReader = New StreamReader(FLB(i))
                    While Not reader.EndOfStream
                        If InStr(reader.ReadLine, vbTab & "Wedstrijd" & ChrW(160), CompareMethod.Binary) = 1 Then
                            ItemTeller += 1
                            ReDim Preserve Klein_Band(ItemTeller)
                            Dim splitte As String() = reader.ReadLine.Split(ChrW(160))
                            splitte(0) = splitte(0).Trim(vbTab)
                            splitte(1) = splitte(1).Remove(0, 2)
                            Klein_Band(ItemTeller) = Teksten & ChrW(160) & splitte(0) & ChrW(160) & splitte(1)
                        End If
                    End While
                End Using
            End If
        Next

        Array.Sort(Klein_Band)
        For I = 1 To Klein_Band.Length - 1 Step 1
            Dim splitte1 As String() = Klein_Band(I).Split(ChrW(160))
            Naam1 = splitte1(1)
            Naam2 = splitte1(2)
            NitslagID = splitte1(0)
            VGef = True
            For ii = I + 1 To Klein_Band.Length - 1 Step 1
                VGef = True
                If InStr(Klein_Band(ii), Naam1, CompareMethod.Binary) = 0 Or InStr(Klein_Band(ii), Naam2, CompareMethod.Binary) = 0 Then
                    VGef = False
                End If
                If VGef = True Then
                    Dubbel += 1
                    Dim splitse As String() = Klein_Band(ii).Split(ChrW(160))
                    TotalUitslag = splitse(0) & "  Band klein  " & splitse(1) & " - " & splitse(2)
                    ReDim Preserve Resultaat(Dubbel)
                    Resultaat(Dubbel) = NitslagID & "  " & "Band klein  " & Naam1 & " - " & Naam2 & vbNewLine & TotalUitslag
                End If
            Next
        Next

        Naam1 = ""
        Naam2 = ""
        NitslagID = ""
        TotalUitslag = ""
        ItemTeller = 0
        Teksten = ""

        'FLK

        Array.Sort(FLK)
        For i = 0 To FLK.Length - 1 Step 1
            If File.Exists(FLK(i)) Then
                Teksten = System.IO.Path.GetFileName(FLK(i)).Replace(".txt", "")
                Using reader As StreamReader = New StreamReader(FLK(i))
                    While Not reader.EndOfStream
                        If InStr(reader.ReadLine, vbTab & "Wedstrijd" & ChrW(160), CompareMethod.Binary) = 1 Then
                            ItemTeller += 1
                            ReDim Preserve Klein_Kader(ItemTeller)
                            Dim splitte As String() = reader.ReadLine.Split(ChrW(160))
                            splitte(0) = splitte(0).Trim(vbTab)
                            splitte(1) = splitte(1).Remove(0, 2)
                            Klein_Kader(ItemTeller) = Teksten & ChrW(160) & splitte(0) & ChrW(160) & splitte(1)
                        End If
                    End While
                End Using
            End If
        Next

        For I = 1 To Klein_Kader.Length - 1 Step 1
            Dim splitte1 As String() = Klein_Kader(I).Split(ChrW(160))
            Naam1 = splitte1(1)
            Naam2 = splitte1(2)
            NitslagID = splitte1(0)

            VGef = True
            For ii = I + 1 To Klein_Kader.Length - 1 Step 1
                VGef = True
                If InStr(Klein_Kader(ii), Naam1, CompareMethod.Binary) = 0 Or InStr(Klein_Kader(ii), Naam2, CompareMethod.Binary) = 0 Then
                    VGef = False
                End If
                If VGef = True Then
                    Dubbel += 1
                    Dim splitse As String() = Klein_Kader(ii).Split(ChrW(160))
                    TotalUitslag = splitse(0) & "  Kader klein  " & splitse(1) & " - " & splitse(2)
                    ReDim Preserve Resultaat(Dubbel)
                    Resultaat(Dubbel) = NitslagID & "  " & "Kader klein  " & Naam1 & " - " & Naam2 & vbNewLine & TotalUitslag
                End If
            Next
        Next

        Naam1 = ""
        Naam2 = ""
        NitslagID = ""
        TotalUitslag = ""
        ItemTeller = 0
        Teksten = ""
        'FLD

        Array.Sort(FLD)
        For i = 0 To FLD.Length - 1 Step 1
            If File.Exists(FLD(i)) Then
                Teksten = System.IO.Path.GetFileName(FLD(i)).Replace(".txt", "")
                Using reader As StreamReader = New StreamReader(FLD(i))
                    While Not reader.EndOfStream
                        If InStr(reader.ReadLine, vbTab & "Wedstrijd" & ChrW(160), CompareMethod.Binary) = 1 Then
                            ItemTeller += 1
                            ReDim Preserve Klein_Drieband(ItemTeller)
                            Dim splitte As String() = reader.ReadLine.Split(ChrW(160))
                            splitte(0) = splitte(0).Trim(vbTab)
                            splitte(1) = splitte(1).Remove(0, 2)
                            Klein_Drieband(ItemTeller) = Teksten & ChrW(160) & splitte(0) & ChrW(160) & splitte(1)
                        End If
                    End While
                End Using
            End If
        Next

        Array.Sort(Klein_Drieband)
        For i = 1 To Klein_Drieband.Length - 1
            Naam1 = ""
            Naam2 = ""
            NitslagID = ""
            Dim splitte1 As String() = Klein_Drieband(i).Split(ChrW(160))
            Naam1 = splitte1(1)
            Naam2 = splitte1(2)
            NitslagID = splitte1(0)

            VGef = True
            For ii = i + 1 To Klein_Drieband.Length - 1
                If InStr(Klein_Drieband(ii), Naam1, CompareMethod.Binary) = 0 Or InStr(Klein_Drieband(ii), Naam2, CompareMethod.Binary) = 0 Then
                    VGef = False
                Else
                    VGef = True
                End If
                If VGef = True Then
                    Dubbel += 1
                    Dim splitse As String() = Klein_Drieband(ii).Split(ChrW(160))
                    TotalUitslag = splitse(0) & "  Drieband klein  " & splitse(1) & " - " & splitse(2)
                    ReDim Preserve Resultaat(Dubbel)
                    Resultaat(Dubbel) = NitslagID & "  " & "Drieband klein  " & Naam1 & " - " & Naam2 & vbNewLine & TotalUitslag
                End If
            Next
        Next

        Naam1 = ""
        Naam2 = ""
        NitslagID = ""
        TotalUitslag = ""
        ItemTeller = 0
        Teksten = ""
        'MLV
        Array.Sort(MLV)
        For i = 0 To MLV.Length - 1 Step 1
            If File.Exists(MLV(i)) Then
                Teksten = System.IO.Path.GetFileName(MLV(i)).Replace(".txt", "")
                Using reader As StreamReader = New StreamReader(MLV(i))
                    While Not reader.EndOfStream
                        If InStr(reader.ReadLine, vbTab & "Wedstrijd" & ChrW(160), CompareMethod.Binary) = 1 Then
                            ItemTeller += 1
                            ReDim Preserve Matchtafel_Vrijspel(ItemTeller)
                            Dim splitte As String() = reader.ReadLine.Split(ChrW(160))
                            splitte(0) = splitte(0).Trim(vbTab)
                            splitte(1) = splitte(1).Remove(0, 2)
                            Matchtafel_Vrijspel(ItemTeller) = Teksten & ChrW(160) & splitte(0) & ChrW(160) & splitte(1)
                        End If
                    End While
                End Using
            End If
        Next

        Array.Sort(Matchtafel_Vrijspel)
        For i = 1 To Matchtafel_Vrijspel.Length - 1
            Dim splitte1 As String() = Matchtafel_Vrijspel(i).Split(ChrW(160))
            Naam1 = splitte1(1)
            Naam2 = splitte1(2)
            NitslagID = splitte1(0)

            VGef = True
            For ii = i + 1 To Matchtafel_Vrijspel.Length - 1
                VGef = True
                If InStr(Matchtafel_Vrijspel(ii), Naam1, CompareMethod.Binary) = 0 Or InStr(Matchtafel_Vrijspel(ii), Naam2, CompareMethod.Binary) = 0 Then
                    VGef = False
                End If
                If VGef = True Then
                    Dubbel += 1
                    Dim splitse As String() = Matchtafel_Vrijspel(ii).Split(ChrW(160))
                    TotalUitslag = splitse(0) & "  Vrijspel matchtafel  " & splitse(1) & " - " & splitse(2)
                    ReDim Preserve Resultaat(Dubbel)
                    Resultaat(Dubbel) = NitslagID & "  " & "Vrijspel matchtafel  " & Naam1 & " - " & Naam2 & vbNewLine & TotalUitslag
                End If
            Next
        Next

        Naam1 = ""
        Naam2 = ""
        NitslagID = ""
        TotalUitslag = ""
        ItemTeller = 0
        Teksten = ""
        'MLB
        Array.Sort(MLB)
        For i = 0 To MLB.Length - 1 Step 1
            If File.Exists(MLB(i)) Then
                Teksten = System.IO.Path.GetFileName(MLB(i)).Replace(".txt", "")
                Using reader As StreamReader = New StreamReader(MLB(i))
                    While Not reader.EndOfStream
                        If InStr(reader.ReadLine, vbTab & "Wedstrijd" & ChrW(160), CompareMethod.Binary) = 1 Then
                            ItemTeller += 1
                            ReDim Preserve Matchtafel_Band(ItemTeller)
                            Dim splitte As String() = reader.ReadLine.Split(ChrW(160))
                            splitte(0) = splitte(0).Trim(vbTab)
                            splitte(1) = splitte(1).Remove(0, 2)
                            Matchtafel_Band(ItemTeller) = Teksten & ChrW(160) & splitte(0) & ChrW(160) & splitte(1)
                        End If
                    End While
                End Using
            End If
        Next

        Array.Sort(Matchtafel_Band)
        For i = 1 To Matchtafel_Band.Length - 1
            Dim splitte1 As String() = Matchtafel_Band(i).Split(ChrW(160))
            Naam1 = splitte1(1)
            Naam2 = splitte1(2)
            NitslagID = splitte1(0)

            VGef = True
            For ii = i + 1 To Matchtafel_Band.Length - 1
                VGef = True
                If InStr(Matchtafel_Band(ii), Naam1, CompareMethod.Binary) = 0 Or InStr(Matchtafel_Band(ii), Naam2, CompareMethod.Binary) = 0 Then
                    VGef = False
                End If
                If VGef = True Then
                    Dubbel += 1
                    Dim splitse As String() = Matchtafel_Band(ii).Split(ChrW(160))
                    TotalUitslag = splitse(0) & "  Band matchtafel  " & splitse(1) & " - " & splitse(2)
                    ReDim Preserve Resultaat(Dubbel)
                    Resultaat(Dubbel) = NitslagID & "  " & "Band matchtafel  " & Naam1 & " - " & Naam2 & vbNewLine & TotalUitslag
                End If
            Next
        Next

        Naam1 = ""
        Naam2 = ""
        NitslagID = ""
        TotalUitslag = ""
        'MLK
        ItemTeller = 0
        Teksten = ""
        Array.Sort(MLK)
        For i = 0 To MLK.Length - 1 Step 1
            If File.Exists(MLK(i)) Then
                Teksten = System.IO.Path.GetFileName(MLK(i)).Replace(".txt", "")
                Using reader As StreamReader = New StreamReader(MLK(i))
                    While Not reader.EndOfStream
                        If InStr(reader.ReadLine, vbTab & "Wedstrijd" & ChrW(160), CompareMethod.Binary) = 1 Then
                            ItemTeller += 1
                            ReDim Preserve Matchtafel_Kader(ItemTeller)
                            Dim splitte As String() = reader.ReadLine.Split(ChrW(160))
                            splitte(0) = splitte(0).Trim(vbTab)
                            splitte(1) = splitte(1).Remove(0, 2)
                            Matchtafel_Kader(ItemTeller) = Teksten & ChrW(160) & splitte(0) & ChrW(160) & splitte(1)
                        End If
                    End While
                End Using
            End If
        Next

        Array.Sort(Matchtafel_Kader)
        For i = 1 To Matchtafel_Kader.Length - 1
            Dim splitte1 As String() = Matchtafel_Kader(i).Split(ChrW(160))
            Naam1 = splitte1(1)
            Naam2 = splitte1(2)
            NitslagID = splitte1(0)

            VGef = True
            For ii = i + 1 To Matchtafel_Kader.Length - 1
                VGef = True
                If InStr(Matchtafel_Kader(ii), Naam1, CompareMethod.Binary) = 0 Or InStr(Matchtafel_Kader(ii), Naam2, CompareMethod.Binary) = 0 Then
                    VGef = False
                End If
                If VGef = True Then
                    Dubbel += 1
                    Dim splitse As String() = Matchtafel_Kader(ii).Split(ChrW(160))
                    TotalUitslag = splitse(0) & "  Kader matchtafel  " & splitse(1) & " - " & splitse(2)
                    ReDim Preserve Resultaat(Dubbel)
                    Resultaat(Dubbel) = NitslagID & "  " & "Kader matchtafel  " & Naam1 & " - " & Naam2 & vbNewLine & TotalUitslag
                End If
            Next
        Next

        Naam1 = ""
        Naam2 = ""
        NitslagID = ""
        TotalUitslag = ""
        'MLD
        ItemTeller = 0
        Teksten = ""
        Array.Sort(MLD)
        For i = 0 To MLD.Length - 1 Step 1
            If File.Exists(MLD(i)) Then
                Teksten = System.IO.Path.GetFileName(MLD(i)).Replace(".txt", "")
                Using reader As StreamReader = New StreamReader(MLD(i))
                    While Not reader.EndOfStream
                        If InStr(reader.ReadLine, vbTab & "Wedstrijd" & ChrW(160), CompareMethod.Binary) = 1 Then
                            ItemTeller += 1
                            ReDim Preserve Matchtafel_Drieband(ItemTeller)
                            Dim splitte As String() = reader.ReadLine.Split(ChrW(160))
                            splitte(0) = splitte(0).Trim(vbTab)
                            splitte(1) = splitte(1).Remove(0, 2)
                            Matchtafel_Drieband(ItemTeller) = Teksten & ChrW(160) & splitte(0) & ChrW(160) & splitte(1)
                        End If
                    End While
                End Using
            End If
        Next

        Array.Sort(Matchtafel_Drieband)
        For i = 1 To Matchtafel_Drieband.Length - 1
            Dim splitte1 As String() = Matchtafel_Drieband(i).Split(ChrW(160))
            Naam1 = splitte1(1)
            Naam2 = splitte1(2)
            NitslagID = splitte1(0)

            VGef = True
            For ii = i + 1 To Matchtafel_Drieband.Length - 1
                VGef = True
                If InStr(Matchtafel_Drieband(ii), Naam1, CompareMethod.Binary) = 0 Or InStr(Matchtafel_Drieband(ii), Naam2, CompareMethod.Binary) = 0 Then
                    VGef = False
                End If
                If VGef = True Then
                    Dubbel += 1
                    Dim splitse As String() = Matchtafel_Drieband(ii).Split(ChrW(160))
                    TotalUitslag = splitse(0) & "  Drieband matchtafel  " & splitse(1) & " - " & splitse(2)
                    ReDim Preserve Resultaat(Dubbel)
                    Resultaat(Dubbel) = NitslagID & "  " & "Drieband matchtafel  " & Naam1 & " - " & Naam2 & vbNewLine & TotalUitslag
                End If
            Next
        Next

        ' Each record is followed by vbNewLine, so Afdruk ends with a line break; the paging in
        ' AfdrukKnop_Click builds on that.
        For i = 1 To Resultaat.Length - 1
            Afdruk &= Resultaat(i) & vbNewLine
        Next

        ' Dubbel counts pairs over all eight disciplines; the message box shows the whole list at
        ' once.
        If Dubbel > 0 Then
            Label1.Text = Dubbel & " dubbele wedstrijden gevonden"
            MsgBox(Afdruk)
        Else
            Label1.Text = "Geen dubbele wedstrijden gevonden"
        End If
    End Sub

    ''' <summary>
    ''' Prints the duplicate list made by Dubbels_Click. It resets the button after a finished
    ''' print, and refuses when no search has run or nothing was found. It then checks that the
    ''' default print queue opens and that the dialog's printer is online, and only then pages
    ''' Afdruk into AfdrukBladen and prints.
    ''' </summary>
    Private Sub AfdrukKnop_Click(sender As Object, e As EventArgs) Handles AfdrukKnop.Click
        Titel.Text = "Wedstrijden vanuit een backup bestand invoeren"
        ' AfdrukTeller restarts so that PrintDocument1_PrintPage begins at page 1.
        AfdrukTeller = 0
        If AfdrukKnop.Text = "Bestand afgedrukt" Then
            AfdrukKnop.Text = "Afdrukken"
            AfdrukKnop.BackColor = Color.Lime
            Exit Sub
        End If
        If Gezocht = False Then
            Popup.Width = 700
            Popup.Label1.Text = "Nog niet gezocht naar dubbele wedstrijden"
            Popup.ShowDialog()
            Exit Sub
        End If
        If Dubbel = 0 Then
            Popup.Width = 700
            Popup.Label1.Text = "Geen dubbele wedstrijden gevonden"
            Popup.ShowDialog()
            Exit Sub
        End If
        Popup.Dispose()
        AfdrukGeannuleerd = False
        Label1.Text = "Printen voorbereiden"

        'Printer gereed?
        Try
            ' Opening the default queue with administrator access only tests that it is available;
            ' the objects are released straight away.
            Using localPrintServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
            Using selectedPrintQueue As New PrintQueue(localPrintServer, localPrintServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
            End Using
            End Using
        Catch
            Popup.Label1.Text = "Printer niet gevonden"
            Label1.Text = "Printer niet gevonden"
            Popup.ShowDialog()
            BlockClick = False
            Exit Sub
        End Try

        ' This checks PrintDialog1's printer name, while the queue check above uses the default
        ' printer.
        If PrinterIsOnline(PrintDialog1.PrinterSettings.PrinterName) = False Then
            Popup.Label1.Text = "Printer is niet verbonden"
            Popup.ShowDialog()
            BlockClick = False
            Exit Sub
        End If

        Dim zooi As String() = Afdruk.Split(vbNewLine)
        Dim haltezooiaantal = zooi.Length - 1
        Dim Halte As Integer = 0

        ' Pages are counted at 40 pieces each. For example, 85 pieces give haltezooiaantal 84, and
        ' Math.Ceiling(84 / 40) = 3 pages. The pages of an earlier print are cleared.
        AantalAfdrukBladen = Math.Ceiling(haltezooiaantal / 40)
        ' ReDim without Preserve empties every page.
        ReDim AfdrukBladen(AantalAfdrukBladen)
        For I = 1 To AantalAfdrukBladen
            For ii = 0 To haltezooiaantal
                ' Pieces are appended in order, at most 40 per page. The piece at index
                ' haltezooiaantal is never added; Afdruk ends with vbNewLine, so that last piece
                ' comes after the final line break.
                If ii < 40 And Halte < haltezooiaantal Then
                    ' Example of the spread: with haltezooiaantal 84, page 1 gets pieces 0–39,
                    ' page 2 pieces 40–79 and page 3 pieces 80–83.
                    AfdrukBladen(I) &= zooi(Halte)
                    Halte += 1
                End If
            Next
        Next

        Application.DoEvents()

        'Printen
        PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController()
        PrintDocument1.PrinterSettings.Copies = 1
        PrintDocument1.DefaultPageSettings.Landscape = False

        ' Print raises PrintPage once per page. The first page starts PrintTimer, which then
        ' follows the job in the queue.
        PrintDocument1.Print()
        Application.DoEvents()
        PrintDocument1.Dispose()
        TopMost = True
        Application.DoEvents()

        BlockClick = False
    End Sub

    ''' <summary>
    ''' Polls the default print queue. A change in its job count resets TTick. After more than 120
    ''' ticks without a change, the print is treated as failed: the queue is purged and the button
    ''' restored. When the queue is empty, the timer stops and the button shows either a finished
    ''' print or, after cancelling, the plain "Afdrukken".
    ''' </summary>
    Private Sub PrinterTimer_Tick(sender As Object, e As EventArgs) Handles PrintTimer.Tick
        Using localPrintServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
        Using selectedPrintQueue As New PrintQueue(localPrintServer, localPrintServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
        TTick += 1

        ' Example: job counts of 1, 1, 1 keep TTick climbing; a drop to 0 resets it and ends the
        ' wait in the branch below.
        If NumberOfPrinterJobs <> selectedPrintQueue.NumberOfJobs Then TTick = 0
        NumberOfPrinterJobs = selectedPrintQueue.NumberOfJobs

        If TTick > 120 Then
            Label1.Text = "Printerfout of geen netwerk"
            TTick = 0
            PrintTimer.Stop()
            Application.DoEvents()
            Try
                If selectedPrintQueue.NumberOfJobs > 0 Then
                    selectedPrintQueue.Purge()
                End If
            Catch
                ' If purging fails, the button says the printer was not found and stays yellow.
                AfdrukKnop.BackColor = Color.Yellow
                AfdrukKnop.Text = "Printer niet gevonden"
                BlockClick = False
                Exit Sub
            End Try
            AfdrukKnop.Text = "Afdrukken"
            AfdrukKnop.BackColor = Color.Lime
            BlockClick = False
            Exit Sub
        End If

        ' Yellow while jobs remain, lime once the queue is empty.
        If selectedPrintQueue.NumberOfJobs > 0 Then
            AfdrukKnop.Text = "Bezig met afdrukken"
            AfdrukKnop.BackColor = Color.Yellow
            AfdrukKnop.ForeColor = Color.Black
        ElseIf selectedPrintQueue.NumberOfJobs = 0 Then
            AfdrukKnop.BackColor = Color.Lime
            AfdrukKnop.ForeColor = Color.Black
            If AfdrukGeannuleerd = True Then
                AfdrukKnop.Text = "Afdrukken"
            Else
                AfdrukKnop.Text = "Bestand afgedrukt"
            End If
            AfdrukGeannuleerd = False
            PrintTimer.Stop()
            BlockClick = False
            Application.DoEvents()
            TTick = 0
        End If
        End Using
        End Using
    End Sub

    ''' <summary>
    ''' Draws one page per call from AfdrukBladen, in bold 16-point Calibri at the top left. It asks
    ''' for another page until AfdrukTeller reaches AantalAfdrukBladen: with 3 pages the calls draw
    ''' pages 1, 2 and 3, and only the third sets HasMorePages False.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono draws a printer's 1/100 inch as a point: scaled back to the page, as on Windows.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
        ' Calling Start on a running Timer leaves it running, so every page can make this call.
        PrintTimer.Start()
        AfdrukTeller += 1
        Dim printFont As Font = New System.Drawing.Font("Calibri", 16, FontStyle.Bold, GraphicsUnit.Point)
        Dim Tekst As String = AfdrukBladen(AfdrukTeller)
        e.Graphics.DrawString(Tekst, printFont, Brushes.Black, 10, 0)
        If AfdrukTeller < AantalAfdrukBladen Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Cancels printing: purges the default queue and ignores any error from it. It marks the print
    ''' as cancelled for PrinterTimer_Tick and resets the form to the selection step.
    ''' </summary>
    Private Sub AnnuleerKnop_Click(sender As Object, e As EventArgs) Handles AnnuleerKnop.Click
        Titel.Text = "Wedstrijden vanuit een backup bestand invoeren"
        'Wis reeds geselecteerde printerwisselaar
        Try
            Using localPrintServer As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
            Using selectedPrintQueue As New PrintQueue(localPrintServer, localPrintServer.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
            If selectedPrintQueue.NumberOfJobs > 0 Then
                selectedPrintQueue.Purge()
                Application.DoEvents()
            End If
            End Using
            End Using
        Catch

        End Try
        AfdrukGeannuleerd = True
        AfdrukKnop.Text = "Afdrukken"
        OkayKnop.Text = "Selecteren"
        Label1.Text = "Selecteer Biljart scorebord backup bestand"

    End Sub
End Class
