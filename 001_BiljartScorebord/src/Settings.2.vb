' Restores the scoreboard's data from a backup zip the user picks when the Terug button is
' clicked. The handler first checks an optional user password and asks before discarding an
' unfinished match. It then copies the zip into a temporary backup folder, extracts it and accepts
' it only if Settings\Clubnaam.dat and at least one match .txt file are present. After
' confirmation it copies most setting files into SettingMap, replaces the match folder and
' rewrites three automation flags in Settings.dat from current values. Finally it removes the
' temporary folders and starts Spelers.HerstartTimer. Option Compare Text makes every string = and
' <> here case-insensitive.
Option Compare Text

Partial Public Class Settings
    Inherits System.Windows.Forms.Form

    Private Sub Terug_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Terug.Click
        ' When Spelers.UserPW is set, the text typed in UserPasw must equal Spelers.UserCode,
        ' ignoring case. On a mismatch the handler returns before anything on disk is touched.
        ' UserPasw is disposed after PWText is read, so its next use starts from a new default
        ' instance.
        If Spelers.UserPW Then
            UserPasw.ShowDialog()
            If UserPasw.PWText.Text <> Spelers.UserCode Then
                UserPasw.Dispose()
                Popup.Label1.Text = "Fout wachtwoord"
                Popup.ShowDialog()
                Popup.Dispose()
                Exit Sub
            Else
                UserPasw.Dispose()
            End If
        End If

        ' GeenClub is captured before anything is imported. It is used only to let the backup's
        ' Clubnaam.dat be copied when this machine has no club name yet.
        Dim GeenClub As Boolean = False
        If Spelers.Club = "" Then
            GeenClub = True
        End If

        ' A WedstrijdNotEnded marker in TempMap means a match is still open, and the user must
        ' confirm twice before going on. The first question says a match is open and the second
        ' says its data will be erased. Either refusal returns with nothing changed. Dialog3 is
        ' disposed between the two questions, so its width, labels and SelectButtonNee are set
        ' again for the second one.
        If IO.File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then
            Dialog3.SelectButtonNee = True
            Dialog3.Label1.Text = "Er is een onafgewerkte wedstrijd"
            Dialog3.Label2.Text = "Doorgaan met terug zetten van een back-up?"
            Dialog3.Width = 900
            Dialog3.ShowDialog()
            If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                Dialog3.Dispose()
                Dialog3.SelectButtonNee = True
                Dialog3.Label1.Text = "De wedstrijd-gegevens van de onafgewerkte wedstrijd worden gewist"
                Dialog3.Label2.Text = "Doorgaan met terug zetten van een back-up?"
                Dialog3.Width = 1300
                Dialog3.ShowDialog()
                If Dialog3.DialogResult <> Windows.Forms.DialogResult.OK Then
                    Dialog3.Dispose()
                    Exit Sub
                Else
                    Dialog3.Dispose()
                End If
            Else
                Dialog3.Dispose()
                Exit Sub
            End If
        End If

        ' The three marker files are deleted before the file dialog opens, so they stay deleted
        ' even if the user then cancels the dialog.
        If IO.File.Exists(Spelers.TempMap & "WedstrijdNotEnded") Then IO.File.Delete(Spelers.TempMap & "WedstrijdNotEnded")
        If IO.File.Exists(Spelers.TempMap & "SetSerieNotEnded") Then IO.File.Delete(Spelers.TempMap & "SetSerieNotEnded")
        If IO.File.Exists(Spelers.TempMap & "FileNotSaved") Then IO.File.Delete(Spelers.TempMap & "FileNotSaved")

        Try
            Dim FD As New OpenFileDialog
            ' The folder of the last restored backup is kept as the first line of BackupPath.dat
            ' and reused as the dialog's start folder. The Replace collapses doubled backslashes
            ' in that stored path.
            If IO.File.Exists(Spelers.SettingMap & "BackupPath.dat") Then
                Using SR As New IO.StreamReader(Spelers.SettingMap & "BackupPath.dat")
                    FD.InitialDirectory = SR.ReadLine
                End Using
            End If
            FD.InitialDirectory = FD.InitialDirectory.Replace("\\", "\")
            FD.Filter = "Zip Bestand|*.zip"
            ' With AutmB True the file name box starts empty. Otherwise it is prefilled with the
            ' default backup name, and a queued Home key moves the caret to the start of that name
            ' once the dialog has focus.
            If AutmB = True Then
                FD.FileName = ""
            Else
                FD.FileName = "BiljartScorebord-Backup.zip"
                SendKeys.Send("{HOME}")
            End If
            If FD.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                FD.Dispose()
                Exit Sub
            End If
            ' Only after a file is chosen is its folder written to BackupPath.dat, replacing the
            ' previous contents. Attributes are first reset through Spelers.SetAttribNormal.
            Spelers.SetAttribNormal(Spelers.SettingMap & "BackupPath.dat")
            Application.DoEvents()
            Using SW As New IO.StreamWriter(Spelers.SettingMap & "BackupPath.dat")
                SW.Write(IO.Path.GetDirectoryName(FD.FileName))
            End Using
            Dim fdf As String = FD.FileName
            ' The wait popup is shown modeless with PopupOff set. The DoEvents calls and the
            ' two-second sleep give it time to paint before the blocking file work starts.
            Popup.PopupOff = True
            Popup.Label1.Text = "Even geduld..."
            Application.DoEvents()
            Popup.Show()
            Application.DoEvents()
            Threading.Thread.Sleep(2000)
            Try
                ' A leftover temporary backup folder is emptied file by file with the read-only
                ' flag cleared, because a recursive Directory.Delete fails on read-only files. A
                ' failure here only shows a message, and the restore continues.
                If IO.Directory.Exists(Spelers.TempBackupMap) Then
                    Dim files() As String = IO.Directory.GetFiles(Spelers.TempBackupMap, "*.*", IO.SearchOption.AllDirectories)
                    If files.Length > 0 Then
                        For j As Integer = 0 To files.Length - 1
                            Dim fi As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(files(j))
                            fi.IsReadOnly = False
                            fi.Delete()
                        Next
                    End If
                    IO.Directory.Delete(Spelers.TempBackupMap, True)
                End If
            Catch
                Dialog1.Label1.Text = "Kan " & Spelers.TempBackupMap & "\" & Spelers.TempBackupFile & " niet verwijderen"
                Dialog1.ShowDialog()
                Dialog1.Dispose()
            End Try
            If Not IO.Directory.Exists(Spelers.TempBackupMap) Then IO.Directory.CreateDirectory(Spelers.TempBackupMap)
            ' The same clearing is done for a BiljartScorebord-Backup folder directly under
            ' TempMap. Here there is no local Try, so a failure falls through to the outer
            ' "Onbekende fout" handler.
            If IO.Directory.Exists(Spelers.TempMap & "BiljartScorebord-Backup") Then
                Dim files() As String = IO.Directory.GetFiles(Spelers.TempMap & "BiljartScorebord-Backup", "*.*", IO.SearchOption.AllDirectories)
                If files.Length > 0 Then
                    For z As Integer = 0 To files.Length - 1
                        Dim fi As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(files(z))
                        fi.IsReadOnly = False
                        fi.Delete()
                    Next
                End If
                IO.Directory.Delete(Spelers.TempMap & "BiljartScorebord-Backup", True)
            End If

            Try
                ' A BiljartScorebord-Backup.zip left in TempMap is deleted after its attributes
                ' are set to Normal. A failure is reported but does not stop the restore.
                If IO.File.Exists(Spelers.TempMap & "BiljartScorebord-Backup.zip") Then
                    IO.File.SetAttributes(Spelers.TempMap & "BiljartScorebord-Backup.zip", IO.FileAttributes.Normal)
                    Application.DoEvents()
                    IO.File.Delete(Spelers.TempMap & "BiljartScorebord-Backup.zip")
                End If
            Catch
                Dialog1.Label1.Text = "Kan " & Spelers.TempMap & "BiljartScorebord-Backup niet verwijderen"
                Dialog1.ShowDialog()
                Dialog1.Dispose()
            End Try
            ' The chosen zip is copied rather than extracted in place, so this method only reads
            ' the user's file. File.Copy does not overwrite, so an existing target throws into the
            ' outer handler.
            IO.File.Copy(fdf, Spelers.TempBackupMap & "\" & Spelers.TempBackupFile)
            If IO.File.Exists(Spelers.TempBackupMap & "\" & Spelers.TempBackupFile) Then IO.File.SetAttributes(Spelers.TempBackupMap & "\" & Spelers.TempBackupFile, IO.FileAttributes.Normal)

            Application.DoEvents()
            Try
                ' The archive is extracted into a subfolder of TempBackupMap, which the code below
                ' calls DefaultMap2. If extraction throws, the popup is closed, a message is shown
                ' and the handler returns.
                IO.Compression.ZipFile.ExtractToDirectory(Spelers.TempBackupMap & "\" & Spelers.TempBackupFile, Spelers.TempBackupMap & "\BiljartScorebord-Backup")
            Catch ex As Exception
                Popup.Dispose()
                Dialog1.Label1.Text = "Uitpakken van het back-up bestand mislukt"
                Dialog1.ShowDialog()
                Dialog1.Dispose()
                Exit Sub
            End Try

            Dim MachineID As String = ""
            Dim BackupDayName As String = ""
            Dim BackupDate As String = ""
            Dim DefaultMap2 As String = ""
            If IO.Directory.Exists(Spelers.TempBackupMap & "\BiljartScorebord-Backup") Then
                ' The backup date is read from a BackupDate file inside the archive's Settings
                ' folder. That file is then deleted, so it is not copied into SettingMap with the
                ' other settings. Without it, the last-write date of a zip in TempBackupMap is
                ' used in short-date form.
                If IO.File.Exists(Spelers.TempBackupMap & "\BiljartScorebord-Backup\Settings\BackupDate") Then
                    Using SR As New IO.StreamReader(Spelers.TempBackupMap & "\BiljartScorebord-Backup\Settings\BackupDate")
                        BackupDate = SR.ReadLine
                    End Using
                    Application.DoEvents()
                    Try
                        IO.File.Delete(Spelers.TempBackupMap & "\BiljartScorebord-Backup\Settings\BackupDate")
                    Catch
                    End Try
                Else
                    BackupDate = IO.File.GetLastWriteTime(Spelers.TempBackupMap & "\BiljartScorebord-Backup.zip").ToShortDateString
                End If
                Application.DoEvents()
                ' The date string is parsed with the current culture, and the number of its
                ' DayOfWeek is mapped to a Dutch weekday. For a Wednesday, DayOfWeek is 3, which
                ' gives "3" and then "woensdag". A string that cannot be parsed throws into the
                ' outer handler. Slashes in the date are then turned into dashes for display.
                BackupDayName = CStr(CInt(Date.Parse(BackupDate).DayOfWeek))
                Application.DoEvents()
                If BackupDayName = "0" Then
                    BackupDayName = "zondag"
                Else
                    Select Case BackupDayName
                        Case "1"
                            BackupDayName = "maandag"
                        Case "2"
                            BackupDayName = "dinsdag"
                        Case "3"
                            BackupDayName = "woensdag"
                        Case "4"
                            BackupDayName = "donderdag"
                        Case "5"
                            BackupDayName = "vrijdag"
                        Case "6"
                            BackupDayName = "zaterdag"
                        Case "7"
                            BackupDayName = "zondag"
                    End Select
                End If
                BackupDate = BackupDate.Replace("/", "-")
            Else
                BackupDayName = ""
            End If
            DefaultMap2 = Spelers.TempBackupMap & "\BiljartScorebord-Backup"
            MachineID = ""

            ' Settings\Clubnaam.dat is the test of a valid archive, and its first line becomes
            ' MachineID, shown as the source scoreboard. Without that file the popup is closed,
            ' the extraction folder under TempMap and the copied zip are removed, and nothing is
            ' imported.
            If IO.File.Exists(DefaultMap2 & "\Settings\Clubnaam.dat") Then
                Using SR2 As New IO.StreamReader(DefaultMap2 & "\Settings\Clubnaam.dat")
                    MachineID = SR2.ReadLine
                End Using
            Else
                Popup.Dispose()
                Dialog1.Label1.Text = "Dit is geen geldig Biljart Scorebord backup bestand"
                Dialog1.ShowDialog()
                Dialog1.Dispose()

                If IO.Directory.Exists(Spelers.TempMap & "BiljartScorebord-Backup") Then
                    Dim oldFolders As String() = IO.Directory.GetDirectories(Spelers.TempMap & "BiljartScorebord-Backup")
                    For Each Fold In oldFolders
                        IO.Directory.Delete(Fold, True)
                    Next
                    Dim OldFiles As String() = IO.Directory.GetFiles(Spelers.TempMap & "BiljartScorebord-Backup")
                    For Each Fil In OldFiles
                        IO.File.Delete(Fil)
                    Next
                    IO.Directory.Delete(Spelers.TempMap & "BiljartScorebord-Backup", True)
                End If
                If IO.File.Exists(Spelers.TempBackupMap & "\" & Spelers.TempBackupFile) Then IO.File.Delete(Spelers.TempBackupMap & "\" & Spelers.TempBackupFile)
                Exit Sub
            End If
            If IO.File.Exists(DefaultMap2 & "\Settings\Clubnaam.dat") Then
                Using SR2 As New IO.StreamReader(DefaultMap2 & "\Settings\Clubnaam.dat")
                    MachineID = SR2.ReadLine
                End Using
            End If

            ' GetFiles throws into the outer handler if WedstrijdData is absent. If the folder
            ' exists but holds no .txt file at any depth, the restore stops with a message.
            Dim filesWedstrijd As String() = IO.Directory.GetFiles(DefaultMap2 & "\WedstrijdData", "*.txt", IO.SearchOption.AllDirectories)
            If filesWedstrijd.Length = 0 Then
                Popup.Dispose()
                Dialog1.Label1.Text = "Geen Backup bestanden gevonden"
                Dialog1.ShowDialog()
                Dialog1.Dispose()
                Exit Sub
            End If
            Popup.Dispose()
            ' The weekday and date are added to the message only when a backup date was read.
            If BackupDate = "" Then
                Dialog1.Label1.Text = "Backupbestand is backup van Scorebord:  " & MachineID
            Else
                Dialog1.Label1.Text = "Backupbestand is backup van Scorebord:  " & MachineID & " van " & BackupDayName & " " & BackupDate
            End If
            Dialog1.ShowDialog()
            Dialog1.Dispose()

            ' This is the last confirmation. Up to here only temporary folders, marker files and
            ' BackupPath.dat have been touched. Everything after it overwrites live settings and
            ' match data.
            Dialog3.Width = 900
            Dialog3.Label1.Text = "Uitslagen en instellingen worden overschreven"
            Dialog3.Label2.Text = "Doorgaan met importeren van de Backup?"
            Dialog3.ShowDialog()
            If Dialog3.DialogResult <> Windows.Forms.DialogResult.OK Then
                Dialog3.Dispose()
                Exit Sub
            End If
            Dialog3.Dispose()

            ' The backup's Settings\Temp folder is merged into TempMap, overwriting files of the
            ' same name, and CopyDirectory throws if that source is missing. Afterwards any
            ' BiljartScorebord-Backup folder under TempMap is removed, subfolders and files first.
            My.Computer.FileSystem.CopyDirectory(DefaultMap2 & "\Settings\Temp", Spelers.TempMap, True)
            If IO.Directory.Exists(Spelers.TempMap & "BiljartScorebord-Backup") Then
                Dim oldFolders As String() = IO.Directory.GetDirectories(Spelers.TempMap & "BiljartScorebord-Backup")
                For Each Fold In oldFolders
                    IO.Directory.Delete(Fold, True)
                Next
                Dim OldFiles As String() = IO.Directory.GetFiles(Spelers.TempMap & "BiljartScorebord-Backup")
                For Each Fil In OldFiles
                    IO.File.Delete(Fil)
                Next
                IO.Directory.Delete(Spelers.TempMap & "BiljartScorebord-Backup", True)
            End If

            ' Read-only is cleared on every extracted settings file, so the copies written into
            ' SettingMap are not read-only.
            Dim SettingFiles As String() = IO.Directory.GetFiles(DefaultMap2 & "\Settings", "*.*", IO.SearchOption.AllDirectories)
            For z As Integer = 0 To SettingFiles.Length - 1
                My.Computer.FileSystem.GetFileInfo(SettingFiles(z)).IsReadOnly = False
            Next

            FD.Dispose()

            Dim KlantNummer As String = ""
            Dim ErrorImport As Boolean = False
            Dim ErrorWedstrijdMap As Boolean = False
            Dim AmbiFile As String = ""
            Dim FileExcluded As Boolean = False
            Try
                If IO.File.Exists(Spelers.SettingMap & "ImportBackupPath.dat") = True Then IO.File.Delete(Spelers.SettingMap & "ImportBackupPath.dat")
                ' Each top-level file of the backup's Settings folder replaces the file of the
                ' same name in SettingMap. BackupPath.dat, Clubnaam.dat, Email_Settings.dat,
                ' Volume and Laatstewedstrijd.dat are skipped and keep their local values.
                ' Example: with GeenClub True, "clubnaam.dat" is copied because the name checks
                ' ignore case; with GeenClub False it is skipped. A failed copy sets ErrorImport,
                ' and the loop carries on with the next file.
                For Each File In IO.Directory.GetFiles(DefaultMap2 & "\Settings")
                    FileExcluded = False
                    KlantNummer = IO.Path.GetFileName(File)
                    AmbiFile = DefaultMap2 & "\Settings\" & KlantNummer

                    If UCase(KlantNummer) = UCase("BackupPath.dat") Or
                        UCase(KlantNummer) = UCase("Clubnaam.dat") Or
                        UCase(KlantNummer) = UCase("Email_Settings.dat") Or
                        UCase(KlantNummer) = UCase("Volume") Or
                        UCase(KlantNummer) = UCase("Laatstewedstrijd.dat") Then
                        FileExcluded = True
                    Else
                        FileExcluded = False
                    End If
                    If GeenClub = True And UCase(KlantNummer) = UCase("Clubnaam.dat") Then FileExcluded = False

                    Application.DoEvents()

                    If FileExcluded = False Then

                        'files kopieren 
                        Try
                            My.Computer.FileSystem.CopyFile(AmbiFile, Spelers.SettingMap & KlantNummer, True)
                        Catch
                            ErrorImport = True
                        End Try
                    ElseIf UCase(KlantNummer) <> UCase("BackupPath.dat") And UCase(KlantNummer) <> UCase("ImportBackupPath.dat") And UCase(KlantNummer) <> UCase("Clubnaam.dat") And UCase(KlantNummer) <> UCase("Email_Settings.dat") And UCase(KlantNummer) <> UCase("Volume") And UCase(KlantNummer) <> UCase("Laatstewedstrijd.dat") Then
                        'Alle ontbrekende / toegevooegde settings kopieren
                        Try
                            My.Computer.FileSystem.CopyFile(AmbiFile, Spelers.SettingMap & KlantNummer, True)
                        Catch
                            ErrorImport = True
                        End Try
                    End If

                    KlantNummer = ""
                    AmbiFile = ""
                Next
                Application.DoEvents()
                ' Match data is replaced as a whole. Attributes of the current WedstrijdOpslagMap
                ' files and of the extracted WedstrijdData files are set to zero so read-only
                ' flags do not block the delete or the copy. The old folder is then deleted, the
                ' backup's folder is copied in, and the new copies are reset too. Any exception in
                ' this block sets ErrorWedstrijdMap instead of ErrorImport.
                Try
                    'files instellen als "normal"
                    For Each File In IO.Directory.GetFiles(Spelers.WedstrijdOpslagMap, "*.*", IO.SearchOption.AllDirectories)
                        With My.Computer.FileSystem.GetFileInfo(File)
                            .IsReadOnly = False 'files instellen als "normal"
                            .Attributes = CType(0, IO.FileAttributes)
                        End With
                    Next
                    For Each File In IO.Directory.GetFiles(Spelers.WedstrijdOpslagMap, "*.*", IO.SearchOption.AllDirectories)
                        With My.Computer.FileSystem.GetFileInfo(File)
                            .IsReadOnly = False 'files instellen als "normal"
                            .Attributes = CType(0, IO.FileAttributes)
                        End With
                    Next
                    For Each File In IO.Directory.GetFiles(DefaultMap2 & "\WedstrijdData", "*.*", IO.SearchOption.AllDirectories)
                        With My.Computer.FileSystem.GetFileInfo(File)
                            .IsReadOnly = False 'files instellen als "normal"
                            .Attributes = CType(0, IO.FileAttributes)
                        End With
                    Next
                    If IO.Directory.Exists(Spelers.WedstrijdOpslagMap) Then IO.Directory.Delete(Spelers.WedstrijdOpslagMap, True)
                    My.Computer.FileSystem.CopyDirectory(DefaultMap2 & "\WedstrijdData", Spelers.WedstrijdOpslagMap, True)
                    Application.DoEvents()
                    For Each File In IO.Directory.GetFiles(Spelers.WedstrijdOpslagMap, "*.*", IO.SearchOption.AllDirectories)
                        With My.Computer.FileSystem.GetFileInfo(File)
                            .IsReadOnly = False 'files instellen als "normal"
                            .Attributes = CType(0, IO.FileAttributes)
                        End With
                    Next
                Catch
                    ErrorWedstrijdMap = True
                End Try

                ' Settings.dat is rebuilt so the three automation flags keep this machine's
                ' current values instead of the imported ones. A header built from AutmB,
                ' DoAutoMail and BackupSend as "ON" or "Off" comes first, then every other line in
                ' order. When one of the three tags is met, it and the value line after it are
                ' dropped. Example: "<SendBackup>", "ON", "<X>", "1" with BackupSend False becomes
                ' the header ending "<SendBackup>", "Off", followed by "<X>", "1".
                Dim Tekst As String = "<AutomatischeBackup>" & vbCrLf
                Dim Regels As String = ""
                If IO.File.Exists(Spelers.SettingMap & "Settings.dat") Then
                    Using SW As New IO.StreamReader(Spelers.SettingMap & "Settings.dat")
                        If AutmB = True Then
                            Tekst &= "ON" & vbCrLf
                        Else
                            Tekst &= "Off" & vbCrLf
                        End If
                        Tekst &= "<AutomatischeEmail>" & vbCrLf
                        If DoAutoMail = True Then
                            Tekst &= "ON" & vbCrLf
                        Else
                            Tekst &= "Off" & vbCrLf
                        End If
                        Tekst &= "<SendBackup>" & vbCrLf
                        If BackupSend = True Then
                            Tekst &= "ON" & vbCrLf
                        Else
                            Tekst &= "Off" & vbCrLf
                        End If
                        Do Until SW.EndOfStream
                            Regels = SW.ReadLine
                            If Regels <> "<AutomatischeBackup>" And Regels <> "<AutomatischeEmail>" And Regels <> "<SendBackup>" Then
                                Tekst &= Regels & vbCrLf
                            Else
                                SW.ReadLine()
                            End If
                        Loop
                    End Using
                    ' The reader has been closed by its Using block before the writer reopens
                    ' Settings.dat. If Settings.dat does not exist, nothing is written.
                    Spelers.SetAttribNormal(Spelers.SettingMap & "Settings.dat")
                    Application.DoEvents()
                    Using SW As New IO.StreamWriter(Spelers.SettingMap & "Settings.dat")
                        SW.Write(Tekst)
                    End Using
                End If

            Catch
                ErrorImport = True
            End Try

            ' The success popup is shown and the restart path reached only when both error flags
            ' are clear. On an error the message is shown, the form is disposed and closed, and
            ' the handler returns without the cleanup below or the restart timer. ErrorImport is
            ' checked first, so when both flags are set only the settings message appears.
            If Not ErrorImport And Not ErrorWedstrijdMap Then
                Popup.Label1.Text = "Backup geïmporteerd"
                Popup.ShowDialog()
                Popup.Dispose()
            Else
                If ErrorImport Then
                    Dialog2.Label1.Text = "Fout bij kopieren van settings"
                    Dialog2.Label2.Text = "Mogelijk is een bestand in gebruik of bestandeigenschap = alleen lezen"
                    Dialog2.ShowDialog()
                    Dialog2.Dispose()
                    Dispose()
                    Close()
                    Exit Sub
                End If
                If ErrorWedstrijdMap Then
                    Dialog2.Label1.Text = "Fout bij kopieren van wedstrijd bestanden"
                    Dialog2.Label2.Text = "Mogelijk is een bestand in gebruik of bestandeigenschap = alleen lezen"
                    Dialog2.ShowDialog()
                    Dialog2.Dispose()
                    Dispose()
                    Close()
                    Exit Sub
                End If
            End If

            ' The extraction folder is removed with its subfolders and top-level files first, then
            ' the folder itself. TrimEnd only strips trailing backslashes from the path.
            DefaultMap2 = DefaultMap2.TrimEnd("\"c)
            If IO.Directory.Exists(DefaultMap2) Then
                Dim Mappen As String() = IO.Directory.GetDirectories(DefaultMap2)
                For Each Folder In Mappen
                    IO.Directory.Delete(Folder, True)
                Next
                Dim RestFiles As String() = IO.Directory.GetFiles(DefaultMap2)
                For Each F1 In RestFiles
                    IO.File.Delete(F1)
                Next
                IO.Directory.Delete(DefaultMap2, True)
            End If
            ' A zip copy in TempMap and one in TempBackupMap are each deleted if present.
            If IO.File.Exists(Spelers.TempMap & "BiljartScorebord-Backup.zip") = True Then
                IO.File.Delete(Spelers.TempMap & "BiljartScorebord-Backup.zip")
            End If
            If IO.File.Exists(Spelers.TempBackupMap & "\BiljartScorebord-Backup.zip") = True Then
                IO.File.Delete(Spelers.TempBackupMap & "\BiljartScorebord-Backup.zip")
            End If
            Application.DoEvents()
            ' The form is closed (the caller disposes it) and HerstartTimer is started so the program
            ' restarts with the imported settings.
            Opacity = 0
            Close()
            Opacity = 0
            Application.DoEvents()
            Spelers.HerstartTimer.Start()
        Catch
            ' Any exception not handled inside ends here, such as a date that cannot be parsed, a
            ' missing WedstrijdData or Settings\Temp folder, or a File.Copy onto an existing file.
            ' The popup is disposed and a generic failure dialog is shown.
            Popup.Dispose()
            Application.DoEvents()
            Dialog2.Label1.Text = "Onbekende fout"
            Dialog2.Label2.Text = "Backup terug zetten mislukt"
            Dialog2.ShowDialog()
            Dialog2.Dispose()
            Application.DoEvents()
        End Try

    End Sub


End Class
