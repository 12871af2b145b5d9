' Makes a backup of the scoreboard's settings and match data as a zip archive, and writes it to a
' removable or external drive, a temporary folder for mail, or both. AutoBackup uses shared flags
' (AutoMatischeBackup, SendBackup, MailToSend) and shared folder paths. It sets BackupCreated and
' NoUSB for other code to read. The path runs from finding a drive, through warning or stopping,
' pruning old archives, and copying data into a temporary folder, to zipping and moving or copying
' the zip. WndProc stops Windows AutoPlay while the form is in front, and SetFolderIcon gives a
' folder a custom icon through Desktop.ini. Option Compare Text makes = and <> on strings
' case-insensitive, and the drive-name and file-name tests below rely on that.
Option Compare Text

Imports System.IO

Partial Public Class Spelers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' BackupCreated turns True only when there is nothing to back up or a zip has been written. If
    ''' any step throws, the outer Catch leaves it False. NoUSB turns True only when no drive is
    ''' found and nothing is to be sent.
    ''' </summary>
    Private Sub AutoBackup()
        BackupCreated = False
        ' An existing match-sheet folder with no files at all counts as a finished backup, so
        ' nothing is copied or zipped.
        If System.IO.Directory.Exists(Wedstrijdbladenmap) AndAlso System.IO.Directory.GetFiles(Wedstrijdbladenmap, "*.*", SearchOption.AllDirectories).Length = 0 Then
            BackupCreated = True
            Exit Sub
        End If
        NoUSB = False
        Dim destinatieMap As String = ""
        Dim backupmap As String = ""
        Dim Files As String()

        Try
            If AutoMatischeBackup Then
                Dim DateBackup As String = ""
                Dim vrijeruimteBackupSchijf As Long = 0
                Dim USBSchijfGevonden As String = ""
                ' USBSchijf and USBSchijfC hold 31 slots. The counters are raised before each
                ' store, so slot 0 stays empty and entries start at 1.
                Dim USBSchijf(30) As String
                Dim C32 As Byte = 0
                Dim USBSchijfC As String()
                USBSchijfC = New String(30) {}
                Dim CC32 As Byte = 0
                ' Collects the captions of logical disks whose MediaType reports as "12", numbered
                ' from 1 in the order WMI returns them.
                For Each queryObj As Object In GetObject("Winmgmts:").ExecQuery("Select * from Win32_LogicalDisk")
                    If CStr(queryObj.MediaType) = "12" Then
                        If queryObj.Caption <> "" Then
                            C32 = C32 + 1
                            USBSchijf(C32) = queryObj.Caption
                        End If
                    End If
                Next
                ' For each physical drive that reports external hard disk media, records the most
                ' recently collected logical disk caption. A backslash is appended so it matches
                ' DriveInfo.Name.
                For Each queryObj As Object In GetObject("Winmgmts:").ExecQuery("Select * from Win32_DiskDrive")
                    If InStr(CStr(queryObj.MediaType), "External hard disk media") And queryObj.Caption <> "" Then
                        CC32 = CC32 + 1
                        USBSchijfC(CC32) = USBSchijf(C32) & "\"
                        USBSchijfGevonden = USBSchijf(C32) & "\"
                    End If
                Next

                ' Removable drives are appended to the candidate list after any external disks.
                ' The first removable drive is used only if the WMI pass found nothing.
                For Each drive As IO.DriveInfo In My.Computer.FileSystem.Drives
                    If drive.IsReady Then
                        If drive.Name = USBSchijfGevonden Then
                            ' Free space is kept in units of 1,000,000 bytes, with the Double
                            ' result rounded into the Long. For example, 734,003,200 free bytes
                            ' gives 734. Later assignments in this loop overwrite it, so it ends
                            ' up holding the value for the last matching drive visited.
                            vrijeruimteBackupSchijf = (drive.AvailableFreeSpace / 1000000)
                        End If
                        If drive.DriveType = IO.DriveType.Removable Then
                            CC32 = CC32 + 1
                            USBSchijfC(CC32) = drive.Name
                            vrijeruimteBackupSchijf = (drive.AvailableFreeSpace / 1000000)
                        End If
                        If USBSchijfGevonden = "" And drive.DriveType = IO.DriveType.Removable Then
                            USBSchijfGevonden = drive.Name
                            vrijeruimteBackupSchijf = (drive.AvailableFreeSpace / 1000000)
                        End If
                    End If
                Next

                Dim C64 As Boolean = False
                ' Below 500 units (about 500 MB) on a found drive, no backup is written to that
                ' drive. That case is handled below by a dialog and an early exit.
                If vrijeruimteBackupSchijf < 500 And USBSchijfGevonden <> "" Then C64 = True
                ' With no drive and nothing to send, the method stops quietly. NoUSB tells the
                ' caller why no backup was made.
                If USBSchijfGevonden = "" And Not SendBackup Then
                    NoUSB = True
                    Exit Sub
                End If

                ' SendBackup is True on this path, so the user sees a two-second notice and the
                ' method goes on to build the temporary zip without a drive.
                If USBSchijfGevonden = "" Then
                    My.Forms.Popup.Width = 500
                    My.Forms.Popup.Label1.Text = "Back-up schijf niet aangesloten"
                    My.Forms.Popup.PopupOff = True
                    System.Windows.Forms.Application.DoEvents()
                    My.Forms.Popup.Show()
                    System.Windows.Forms.Application.DoEvents()
                    System.Threading.Thread.Sleep(2000)
                    My.Forms.Popup.Close()
                    My.Forms.Popup.Dispose()
                    System.Windows.Forms.Application.DoEvents()
                    My.Forms.Popup.Width = 600
                    My.Forms.Popup.Label1.Text = "Bezig af te sluiten zonder back-up"
                    My.Forms.Popup.PopupOff = True
                    System.Windows.Forms.Application.DoEvents()
                    My.Forms.Popup.TopMost = True
                    My.Forms.Popup.Show()
                    System.Windows.Forms.Application.DoEvents()
                    TextBox1.Select(TextBox1.TextLength, 0)
                    TextBox1.Focus()
                    ' Focus goes back to TextBox1 with its caret hidden while the popup stays
                    ' visible.
                    HideCaret(TextBox1.Handle)
                    My.Forms.Popup.TopMost = False

                    If MailToSend Then
                        My.Forms.Popup.Dispose()
                        My.Forms.Popup.Width = 850
                        My.Forms.Popup.Label1.Text = "Backup voor verzending per email maken"
                        My.Forms.Popup.PopupOff = True
                        System.Windows.Forms.Application.DoEvents()
                        My.Forms.Popup.Show()
                        System.Windows.Forms.Application.DoEvents()
                    End If
                End If


                If vrijeruimteBackupSchijf < 500 And USBSchijfGevonden <> "" Then
                    My.Forms.Popup.Dispose()
                    My.Forms.Scorebord.Mousetimer.Stop()
                    ' ShowCursor returns the display counter. Calling it until the counter is no
                    ' longer negative makes the mouse pointer visible before the modal dialog
                    ' opens.
                    Do While MouseStatus < 0
                        MouseStatus = ShowCursor(True)
                    Loop
                    My.Forms.Dialog2.Label1.Text = "Vrije ruimte van het USB station is te laag"
                    My.Forms.Dialog2.Label2.Text = "Kan geen Back-up op station " & USBSchijfGevonden & " maken"
                    My.Forms.Dialog2.ShowDialog()
                    My.Forms.Dialog2.Dispose()
                    Exit Sub
                End If


                ' When more than one candidate was collected, the last one added wins, which is
                ' usually the last removable drive seen.
                If C64 = False And CC32 > 1 Then
                    USBSchijfGevonden = USBSchijfC(CC32)
                End If
                ' backupmap is set only when a drive is used. It is written to BackupPath.dat at
                ' the end.
                If USBSchijfGevonden <> "" Then
                    My.Forms.Popup.Dispose()
                    backupmap = USBSchijfGevonden & "\BiljartScorebord-Backup"
                    My.Forms.Popup.Width = 300
                    My.Forms.Popup.Label1.Text = "Back-up maken"
                    System.Windows.Forms.Application.DoEvents()
                    My.Forms.Popup.PopupOff = True
                    System.Windows.Forms.Application.DoEvents()
                    My.Forms.Popup.Show()
                End If

                System.IO.Directory.CreateDirectory(USBSchijfGevonden & "\BiljartScorebord-Backup")
                '''''''''''''''''''''''''''----------------- Oude files verwijderen -------------------''''''''''''''''''''
                Dim filename2 As String = ""
                ' Backup file names carry their date after the prefix. Names that do not parse as
                ' a date leave their DateTimes slot at the default value, so after sorting they
                ' come first and produce no Items entry.
                Dim LogFiles() As String = Directory.GetFiles(USBSchijfGevonden & "\BiljartScorebord-Backup\", "*.zip", SearchOption.TopDirectoryOnly)
                Dim DateTimes(LogFiles.Length - 1) As DateTime
                If LogFiles.Length > 0 Then
                    For i As Integer = 0 To LogFiles.Length - 1
                        Dim Item1 As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(LogFiles(i))
                        ' The read-only flag is cleared here so the delete further down does not
                        ' fail on write-protected archives.
                        Item1.IsReadOnly = False
                        filename2 = (System.IO.Path.GetFileNameWithoutExtension(Item1.Name))
                        filename2 = filename2.Replace("BiljartScorebord-Backup-", "")
                        If IsDate(filename2) = True Then
                            DateTimes(i) = Convert.ToDateTime(filename2)
                            filename2 = DateTimes(i)
                            filename2 = filename2.Replace("/", "-")
                        End If
                    Next
                End If
                ' An ascending sort puts the oldest archives at the lowest indexes, which the
                ' pruning loop below depends on.
                Array.Sort(DateTimes)
                ' VB array bounds are inclusive, so Items has one more slot than there are files,
                ' and its last slot always stays Nothing.
                Dim Items(DateTimes.Length) As Object

                For i As Integer = 0 To DateTimes.Length - 1
                    If DateTimes(i) <> Nothing Then
                        ' The file name is rebuilt from the date in the current culture's
                        ' short-date text. Any "/" becomes "-", and a one-digit first field gets a
                        ' leading zero so the name matches the stored archives.
                        DateBackup = DateTime.Parse(DateTimes(i).ToString("dd/MM/yyyy"))
                        DateBackup = DateBackup.Replace("/", "-")
                        If InStr(DateBackup, "-", CompareMethod.Text) = 2 Then DateBackup = "0" & DateBackup
                        Items(i) = "BiljartScorebord-Backup-" & DateBackup & ".zip"
                    End If
                Next
                ' Deletes all but the newest 10 names. For example, 15 zips give 16 Items slots,
                ' and the loop runs from index 4 down to 0, removing the 5 oldest. Under Option
                ' Compare Text, a Nothing slot equals "", so slots for unparsed names are skipped.
                If Items.Length - 11 > 0 Then
                    For i As Integer = Items.Length - 1 - 11 To 0 Step -1
                        If Items(i) <> "" Then
                            Try
                                ' Drive names already end in a backslash, so none is added before
                                ' the folder name here. Delete failures are ignored so pruning
                                ' goes on.
                                If File.Exists(USBSchijfGevonden & "BiljartScorebord-Backup\" & Items(i)) Then
                                    File.Delete(USBSchijfGevonden & "BiljartScorebord-Backup\" & Items(i))
                                End If
                            Catch
                            End Try
                            Application.DoEvents()
                        End If
                    Next
                End If

                ' BestandsDatum names the new archive, and if an archive with that name already
                ' exists it is replaced when the zip is moved or copied.
                destinatieMap = USBSchijfGevonden & "\BiljartScorebord-Backup\BiljartScorebord-Backup-" & BestandsDatum & ".zip"
            End If

            '''''''''''''''''''''''''------------------- tijdelijke backup map ----------------''''''''''''
            If AutoMatischeBackup = False And MailToSend Then
                ' With no automatic backup but a mail to send, only the progress popup is shown,
                ' and the zip is built in the temporary folder.
                My.Forms.Popup.Dispose()
                My.Forms.Popup.PopupOff = True
                My.Forms.Popup.Width = 300
                My.Forms.Popup.Label1.Text = "Back-up maken"
                System.Windows.Forms.Application.DoEvents()
                My.Forms.Popup.PopupOff = True
                System.Windows.Forms.Application.DoEvents()
                My.Forms.Popup.Show()
                If MailToSend = False Then Exit Sub
            End If

            Try
                ' Every staged file has its read-only and other attributes cleared before
                ' deletion, so the recursive folder delete is not blocked. A failure is reported
                ' but does not stop the backup.
                If System.IO.Directory.Exists(TempBackupMap) Then
                    Dim TempFiles = System.IO.Directory.GetFiles(TempBackupMap, "*.*", SearchOption.AllDirectories)
                    For i = 0 To TempFiles.Length - 1
                        Dim item = My.Computer.FileSystem.GetFileInfo(TempFiles(i))
                        item.IsReadOnly = False
                        item.Attributes = 0
                        item.Delete()
                    Next
                    System.IO.Directory.Delete(TempBackupMap, True)
                End If
            Catch
                My.Forms.Popup.Dispose()
                My.Forms.Dialog1.Label1.Text = "kan " & TempBackupMap & " niet verwijderen"
                My.Forms.Dialog1.ShowDialog()
                My.Forms.Dialog1.Dispose()
            End Try
            ' The staging layout is fixed: Settings and WedstrijdData subfolders, and the zip
            ' mirrors this layout.
            If System.IO.Directory.Exists(TempBackupMap) = False Then IO.Directory.CreateDirectory(TempBackupMap)
            If System.IO.Directory.Exists(TempBackupMap & "\Settings") = False Then IO.Directory.CreateDirectory(TempBackupMap & "\Settings")
            If System.IO.Directory.Exists(TempBackupMap & "\WedstrijdData") = False Then IO.Directory.CreateDirectory(TempBackupMap & "\WedstrijdData")

            Application.DoEvents()

            Try
                If IO.File.Exists(TempBackupMap & "\" & TempBackupFile) Then
                    File.SetAttributes(TempBackupMap & "\" & TempBackupFile, FileAttributes.Normal)
                    IO.File.Delete(TempBackupMap & "\" & TempBackupFile)
                End If
            Catch
                My.Forms.Popup.Dispose()
                My.Forms.Dialog1.Label1.Text = "kan " & TempBackupMap & "\" & TempBackupFile & " niet verwijderen"
                My.Forms.Dialog1.ShowDialog()
                My.Forms.Dialog1.Dispose()
            End Try

            ' CopyDirectory with overwrite True copies the settings folder and the match storage
            ' folder into the staging area.
            My.Computer.FileSystem.CopyDirectory(SettingMap, TempBackupMap & "\Settings\", True)
            My.Computer.FileSystem.CopyDirectory(WedstrijdOpslagMap, TempBackupMap & "\WedstrijdData\", True)

            If System.IO.Directory.Exists(TempBackupMap) Then
                Dim CopiedFiles = System.IO.Directory.GetFiles(TempBackupMap, "*.*", SearchOption.AllDirectories)
                For i = 0 To CopiedFiles.Length - 1
                    Dim item = My.Computer.FileSystem.GetFileInfo(CopiedFiles(i))
                    item.IsReadOnly = False
                    item.Attributes = 0
                Next
            End If
            '''''''''----------------------------- Backup dag datum opslaan -------------------------'''''''''''''''''''
            SetAttribNormal(TempBackupMap & "\Settings\BackupDate")
            Application.DoEvents()
            ' The backup date is written into the staged Settings folder so that the archive
            ' records when it was made.
            Using writer As New StreamWriter(TempBackupMap & "\Settings\BackupDate")
                writer.Write(BestandsDatum)
            End Using
            Application.DoEvents()
            Files = System.IO.Directory.GetFiles(TempBackupMap, "*.*", SearchOption.AllDirectories)
            If Files.Length > 0 Then
                For Counter As Integer = 0 To Files.Length - 1
                    Dim item As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(Files(Counter))
                    item.IsReadOnly = False
                    ' Thanks to Option Compare Text, this also matches the Icon.ico and
                    ' Desktop.ini files that SetFolderIcon writes, so folder-icon files stay out
                    ' of the archive.
                    If item.Name = "icon.ico" Or item.Name = "desktop.ini" Then
                        item.Delete()
                    End If
                Next
            End If

            ' ZipFile.CreateFromDirectory throws if the target file exists, so any previous
            ' temporary zip is removed first.
            If File.Exists(TempMap & "BiljartScorebord-Backup.zip") = True Then
                File.Delete(TempMap & "BiljartScorebord-Backup.zip")
            End If
            System.Windows.Forms.Application.DoEvents()

            System.IO.Compression.ZipFile.CreateFromDirectory(TempBackupMap, TempMap & "BiljartScorebord-Backup.zip")
            System.Windows.Forms.Application.DoEvents()

            ' Without sending, the zip is moved to the drive and the temporary copy is gone. With
            ' sending, it is copied only for automatic backups, and the temporary zip stays in
            ' TempMap.
            If SendBackup = False Then
                If IO.File.Exists(TempMap & "BiljartScorebord-Backup.zip") = True Then
                    ' File.Move throws when the destination exists, so a same-named archive is
                    ' deleted first.
                    If File.Exists(destinatieMap) = True Then IO.File.Delete(destinatieMap)
                    System.Windows.Forms.Application.DoEvents()
                    IO.File.Move(TempMap & "BiljartScorebord-Backup.zip", destinatieMap)
                    System.Windows.Forms.Application.DoEvents()
                End If
            Else
                If AutoMatischeBackup And IO.File.Exists(TempMap & "BiljartScorebord-Backup.zip") = True Then
                    If File.Exists(destinatieMap) = True Then IO.File.Delete(destinatieMap)
                    System.Windows.Forms.Application.DoEvents()
                    IO.File.Copy(TempMap & "BiljartScorebord-Backup.zip", destinatieMap)
                End If
                System.Windows.Forms.Application.DoEvents()
            End If

            BackupCreated = True


            ' The chosen backup folder is remembered in BackupPath.dat only when a drive was used.
            If backupmap <> "" Then
                SetAttribNormal(TempBackupMap & "\Settings\BackupDate")
                Application.DoEvents()
                Using writer As New StreamWriter(SettingMap & "BackupPath.dat")
                    writer.Write(backupmap)
                End Using
            End If
            ' The two-second pause keeps the "Back-up maken" popup readable before it closes.
            System.Threading.Thread.Sleep(2000)
            My.Forms.Popup.Close()
            My.Forms.Popup.Dispose()
            Exit Sub
        Catch ex As Exception
            ' Any exception in the backup path ends here with BackupCreated still False. The form
            ' drops TopMost so the error dialog can appear in front of it.
            System.Threading.Thread.Sleep(2000)
            My.Forms.Popup.Close()
            My.Forms.Popup.Dispose()
            My.Forms.Dialog1.Label1.Text = "Fout bij het maken van de backup"
            TopMost = False
            My.Forms.Dialog1.ShowDialog()
            My.Forms.Dialog1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Windows sends the registered QueryCancelAutoPlay message to the foreground window, and a
    ''' nonzero result cancels AutoPlay. This keeps the shell's AutoPlay prompt away when a backup
    ''' drive is plugged in.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)   '''''' Functie met opdrachten die gelezen uit het register aan seintjes koppelt. 
        MyBase.WndProc(m)
        ' RegisterWindowMessage returns the same message number for the same string across the
        ' session, so comparing against it on each message is enough.
        If m.Msg = RegisterWindowMessage(System.Convert.ToString("QueryCancelAutoPlay")) Then
            m.Result = New System.IntPtr(1)
        End If
    End Sub

    ''' <summary>
    ''' Every error is swallowed, so a folder without write access just keeps its current look.
    ''' </summary>
    Private Sub SetFolderIcon(ByVal folder$, ByVal ico As Icon, Optional ByVal tip$ = "")
        If Directory.Exists(folder) Then
            Try
                'resolve icon path
                Dim iconPath = Path.Combine(folder, "Icon.ico")

                'write icon to folder
                If Not File.Exists(iconPath) Or Not File.Exists(folder & "\Desktop.ini") Then
                    ' Icon.ico and Desktop.ini are treated as a pair. If either is missing, the
                    ' other is removed, so both get rewritten together.
                    If File.Exists(folder & "\Desktop.ini") Then
                        File.SetAttributes(folder & "\Desktop.ini", FileAttributes.Normal)
                        File.Delete(folder & "\Desktop.ini")
                    End If
                    If File.Exists(iconPath) Then
                        File.SetAttributes(iconPath, FileAttributes.Normal)
                        File.Delete(iconPath)
                    End If
                End If
                ' A read-only Icon.ico stops the method and leaves the folder's current icon setup
                ' unchanged. Any other existing icon is deleted so the one passed in replaces it.
                If File.Exists(iconPath) Then
                    Dim item = New System.IO.FileInfo(iconPath)
                    Application.DoEvents()
                    If item.IsReadOnly = True Then
                        Exit Sub
                    Else
                        File.Delete(iconPath)
                    End If
                End If
                If Not File.Exists(iconPath) Then
                    Using fs = New FileStream(iconPath, FileMode.Create)
                        ico.Save(fs)
                    End Using
                End If
                Dim fi As New FileInfo(iconPath)
                ' The icon file is saved and then marked hidden and system so it does not show up
                ' in normal folder listings.
                fi.Attributes = fi.Attributes Or FileAttributes.Hidden Or FileAttributes.System

                'place folder icon here: [FolderPath]\Desktop.ini: 
                'make desktop ini
                Dim desktopIni$ = Path.Combine(folder, "Desktop.ini")
                ' The read-only flag is cleared before deleting, because File.Delete fails on a
                ' read-only file.
                If File.Exists(desktopIni) Then
                    File.SetAttributes(desktopIni, File.GetAttributes(desktopIni) And Not FileAttributes.ReadOnly)
                    Application.DoEvents()
                    File.Delete(desktopIni)
                End If

                'write desktop.ini content
                If tip <> "" Then
                    ' The ShellClassInfo section points Explorer at Icon.ico, index 0. InfoTip is
                    ' added only when a tip text is given.
                    Dim lines$() = {"[.ShellClassInfo]", "IconFile=Icon.ico", _
                      "IconIndex=0", "InfoTip=" + tip}
                    File.WriteAllLines(desktopIni, lines)
                Else
                    Dim lines$() = {"[.ShellClassInfo]", "IconFile=Icon.ico", _
                      "IconIndex=0"}
                    File.WriteAllLines(desktopIni, lines)
                End If
                Dim fi2 As New FileInfo(desktopIni)
                fi2.Attributes = fi2.Attributes Or FileAttributes.System Or FileAttributes.Hidden

                'make desktop ini hidden and system

                Dim di As New DirectoryInfo(folder)

                ' Explorer reads a folder's Desktop.ini only when the folder has the System or
                ' ReadOnly attribute, so System is added if it is missing.
                If (di.Attributes And FileAttributes.System) <> FileAttributes.System Then
                    di.Attributes = di.Attributes Or FileAttributes.System
                End If

            Catch ex As Exception

            End Try
        End If

    End Sub
End Class
