' Watches for USB and external drives to use as a backup target, and handles a set of on/off
' buttons on the settings form. WndProc cancels AutoPlay and, when a volume arrives or is removed,
' updates LastDrive and starts Timer1. Timer1_Tick then runs CheckDrive, which scans WMI and
' DriveInfo, picks a backup drive, checks its free space and writes the result to DriveConnected
' and BackupMelding. DMelding is cleared on removal and decides whether a drive that is too small
' raises a dialog. The click handlers come in picture/label pairs that flip the same shared flag,
' and some of them first ask for the user password.
Option Compare Text
Imports Microsoft.Win32
Imports System.IO
Imports System.Printing
Imports System.Net.Mail
Imports System.Management
Imports System.Runtime.InteropServices

Partial Public Class Settings
    Inherits System.Windows.Forms.Form


#Region "Meldingen over vrije ruimte en verwijderbare schijven"
    ''' <summary>
    ''' Common header at the start of a WM_DEVICECHANGE broadcast. Its device type is read first to
    ''' decide whether the longer volume layout applies. The field order must match the native
    ''' layout for PtrToStructure.
    ''' </summary>
    Structure DEV_BROADCAST_HDR
        Dim dbch_size As Integer
        Dim dbch_devicetype As Integer
        Dim dbch_reserved As Integer
    End Structure
    ''' <summary>
    ''' Volume form of the broadcast. Its dbcv_unitmask is passed to GetDriveLetterFromMask to get
    ''' the drive letter.
    ''' </summary>
    Private Structure DEV_BROADCAST_VOLUME
        Dim dbcv_size As Integer
        Dim dbcv_devicetype As Integer
        Dim dbcv_reserved As Integer
        Dim dbcv_unitmask As Integer
        Dim dbcv_flags As Short
    End Structure
    ''' <summary>
    ''' The base handler runs first, so normal message handling is unchanged and this method only
    ''' adds to it. Every exception in the device handling is swallowed inside the message handler.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' Set the result to 1 if AutoPlay will be cancelled.
        If m.Msg = RegisterWindowMessage(Convert.ToString("QueryCancelAutoPlay")) Then
            m.Result = New IntPtr(1)
        End If
        Try
            ' check to see whether a device was removed
            If m.Msg = WM_DEVICECHANGE Then
                If m.WParam.ToInt32 = DBT_DEVICEREMOVECOMPLETE Then
                    ' A device was removed Get the Drive letter of the device
                    Dim str As DEV_BROADCAST_HDR
                    ' Only the header is read at first, because LParam can point to a structure
                    ' that is not a volume. Device type 2 is the volume type.
                    str = CType(Marshal.PtrToStructure(m.LParam, str.GetType()), DEV_BROADCAST_HDR)

                    If str.dbch_devicetype = 2 Then
                        Dim vol As DEV_BROADCAST_VOLUME
                        vol = CType(Marshal.PtrToStructure(m.LParam, vol.GetType()), DEV_BROADCAST_VOLUME)
                        Dim curDrive As String = GetDriveLetterFromMask(vol.dbcv_unitmask) & ":\"
                        ' Clearing LastDrive makes the next CheckDrive start without a remembered
                        ' drive.
                        LastDrive = ""
                    End If
                    ' Clearing DMelding keeps the free-space dialog from appearing on the check
                    ' after a removal. The arrival branch leaves DMelding unchanged.
                    DMelding = False
                    ' The drive scan runs later in Timer1_Tick, not inside the message handler.
                    Timer1.Start()
                End If
            End If
            ' a device attached
            If m.Msg = WM_DEVICECHANGE AndAlso m.WParam.ToInt32 = DBT_DEVICEARRIVAL Then
                Dim curDrive As String = ""
                Dim str As DEV_BROADCAST_HDR
                str = CType(Marshal.PtrToStructure(m.LParam, str.GetType()), DEV_BROADCAST_HDR)
                If str.dbch_devicetype = 2 Then
                    Dim vol As DEV_BROADCAST_VOLUME
                    vol = CType(Marshal.PtrToStructure(m.LParam, vol.GetType()), DEV_BROADCAST_VOLUME)
                    curDrive = GetDriveLetterFromMask(vol.dbcv_unitmask) & ":\"
                    ' LastDrive takes the form "F:\", the same form as DriveInfo.Name and the
                    ' DriveL entries compared in CheckDrive.
                    LastDrive = curDrive
                    Timer1.Start()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds DriveL, a list of candidate drives counted by HD: external hard disks first, then
    ''' ready removable drives. From it, it chooses ZoekDrive, puts its free space in FreeSp, and
    ''' sets DriveConnected and the BackupMelding text and colour. Any exception shows a generic
    ''' error dialog and reports that no USB drive is connected.
    ''' </summary>
    Sub CheckDrive()
        Try
            Dim VasteDisk As Boolean = False
            Dim Vaste As Byte = 0

            Dim FreeSp As Int64 = 0
            Dim LaatsteSp As Int64 = 0
            Dim ZoekDrive As String = ""
            ' Both arrays are filled from index 1, so index 0 stays Nothing.
            Dim DriveBaseL(30) As String
            Dim Base As Byte = 0
            Dim DriveL(30) As String
            Dim HD As Byte = 0
            ' Starts from the drive recorded by WndProc. An empty value lets a later step choose
            ' the drive.
            ZoekDrive = LastDrive
            Dim QueryCol = GetObject("Winmgmts:").ExecQuery("Select * from Win32_LogicalDisk")
            For Each objItem In QueryCol
                ' MediaType 12 is WMI's fixed hard disk media. A network or optical drive may have
                ' none.
                If (CStr(objItem.MediaType) = "12") Then
                    If (objItem.Caption <> "") Then
                        Base += 1
                        DriveBaseL(Base) = objItem.Caption
                    End If
                End If
            Next

            QueryCol = GetObject("Winmgmts:").ExecQuery("Select * from Win32_DiskDrive")
            For Each objItem In QueryCol
                ' With Option Compare Text, the InStr and <> tests here ignore case.
                If InStr(CStr(objItem.MediaType), "External hard disk media") And objItem.Caption <> "" Then
                    Dim ExtDrive As String = ""
                    ' Backslashes in the DeviceID are doubled because WQL string literals treat
                    ' the backslash as an escape character. The two ASSOCIATORS queries go from
                    ' the physical disk to its partitions, then to their logical disks.
                    For Each Part In GetObject("Winmgmts:").ExecQuery("ASSOCIATORS OF {Win32_DiskDrive.DeviceID='" & objItem.DeviceID.ToString().Replace("\", "\\") & "'} WHERE AssocClass = Win32_DiskDriveToDiskPartition")
                        For Each LogDisk In GetObject("Winmgmts:").ExecQuery("ASSOCIATORS OF {Win32_DiskPartition.DeviceID='" & Part.DeviceID.ToString() & "'} WHERE AssocClass = Win32_LogicalDiskToPartition")
                            If ExtDrive = "" Then ExtDrive = LogDisk.Caption.ToString() & "\"
                        Next
                    Next
                    If ExtDrive <> "" Then
                        VasteDisk = True
                        HD = HD + 1
                        Vaste = HD
                        ' This takes the first logical disk on a partition of this physical drive.
                        DriveL(HD) = ExtDrive
                        ' With several external disks, ZoekDrive and Vaste both end on the last
                        ' one found.
                        ZoekDrive = ExtDrive
                    End If
                End If
            Next
            For Each driveap As System.IO.DriveInfo In My.Computer.FileSystem.Drives
                If driveap.IsReady Then
                    ' Free space is counted in units of 1,000,000 bytes, so 2,500,000,000 bytes
                    ' gives 2500. FreeSp holds the space of the drive looked for; the space of the
                    ' last removable drive listed is kept in LaatsteSp.
                    If driveap.Name = ZoekDrive Then FreeSp = CLng(driveap.AvailableFreeSpace / 1000000)
                    If driveap.DriveType = DriveType.Removable Then
                        HD += 1
                        DriveL(HD) = driveap.Name
                        LaatsteSp = CLng(driveap.AvailableFreeSpace / 1000000)
                    End If
                    ' Only when no drive has been chosen yet does the first ready removable drive
                    ' become the target, together with its own free space.
                    If ZoekDrive = "" And driveap.DriveType = DriveType.Removable Then
                        ZoekDrive = driveap.Name
                        FreeSp = CLng(driveap.AvailableFreeSpace / 1000000)
                    End If
                End If
            Next
            ' Array.IndexOf compares with Equals, so this match is case-sensitive despite Option
            ' Compare Text.
            Dim Keuze As Integer = Array.IndexOf(DriveL, ZoekDrive)
            ' If the target is not in the list, the last listed candidate is used with LaatsteSp.
            ' With no candidates, HD is 0 and DriveL(0) is Nothing, which the later = "" tests
            ' treat as empty.
            If Keuze < 1 Then
                Keuze = HD
                FreeSp = LaatsteSp
            End If
            ZoekDrive = DriveL(Keuze)
            Dim TeKlein As Boolean = False
            ' Less than 500 units free (about 500,000,000 bytes) counts as too small. An empty
            ' target never does.
            If FreeSp < 500 And ZoekDrive <> "" Then TeKlein = True
            If DMelding Then
                If TeKlein Then
                    Dialog1.Label1.Text = "De vrije ruimte op een aangesloten USB schijf is te klein"
                    Dialog1.ShowDialog()
                    ' Disposing the default instance makes the next use of Dialog1 create a fresh
                    ' form.
                    Dialog1.Dispose()
                End If
            End If
            ' With enough space and more than one candidate, an external hard disk is preferred
            ' over the drive found above.
            If Not TeKlein And HD > 1 Then
                ' Example: external disk E:\ at index 1 and removable F:\ at index 2 give HD = 2,
                ' so E:\ is chosen even when Keuze pointed at F:\.
                If VasteDisk Then
                    ZoekDrive = DriveL(Vaste)
                Else
                    ZoekDrive = DriveL(Keuze)
                End If
            Else
                ZoekDrive = DriveL(Keuze)
            End If
            ' DriveConnected becomes true only above 2000 units and false only for an empty
            ' target. Between 500 and 2000 units it keeps its earlier value.
            If Not ZoekDrive = "" And FreeSp > 2000 Then DriveConnected = True
            If ZoekDrive = "" Then DriveConnected = False
            If TeKlein Then
                BackupMelding.Text = "Vrije ruimte voor Back-up te klein"
                BackupMelding.BackColor = Color.LightSalmon
            Else
                If DriveConnected Then
                    BackupMelding.BackColor = AutoBackup.BackColor
                    BackupMelding.Text = "Back-up schijf = schijf  " + ZoekDrive.Replace(":\", "")
                Else
                    BackupMelding.Text = "Geen USB schijf aangesloten"
                    BackupMelding.BackColor = Color.LightSkyBlue
                End If
            End If
        Catch ex As Exception
            Dialog1.Label1.Text = "Onbekende fout"
            BackupMelding.Text = "Geen USB schijf aangesloten"
            BackupMelding.BackColor = Color.LightSkyBlue
            Dialog1.ShowDialog()
            Dialog1.Dispose()
        End Try
    End Sub
#End Region
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Stopping first makes each Start from WndProc lead to one CheckDrive call.
        Timer1.Stop()
        CheckDrive()
        Application.DoEvents()
    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Stop()
        ' Puts the cursor at mid-height, 32 * Spelers.Verhh to the right of the horizontal centre
        ' of the ResH by ResV screen, then stops Scorebord.Mousetimer.
        SetCursorPos(Spelers.ResH / 2 + 32 * Spelers.Verhh, Spelers.ResV / 2)
        Scorebord.Mousetimer.Stop()
    End Sub
    Private Sub BackupSturen_Click(sender As Object, e As EventArgs) Handles BackupSturen.Click
        ' The password is read from UserPasw before the form is disposed. A mismatch shows a popup
        ' and ends the handler.
        If Spelers.UserPW = True Then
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
        ' The backup toggle takes effect only when DoAutoMail is set.
        If DoAutoMail Then
            BackupSend = Not BackupSend
            If BackupSend Then BackupSturen.Image = My.Resources.Vinkje Else BackupSturen.Image = My.Resources.Uit
        End If
    End Sub
    ''' <summary>
    ''' Does the same check and toggle as BackupSturen_Click for clicks on the label, and updates
    ''' the BackupSturen picture.
    ''' </summary>
    Private Sub SendBackupL_Click(sender As Object, e As EventArgs) Handles BackupSturenL.Click
        If Spelers.UserPW = True Then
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
        If DoAutoMail Then
            BackupSend = Not BackupSend
            If BackupSend Then BackupSturen.Image = My.Resources.Vinkje Else BackupSturen.Image = My.Resources.Uit
        End If
    End Sub
    Private Sub Resetwedstrijd_Click(sender As Object, e As EventArgs) Handles Resetwedstrijd.Click
        ' The picture and label handlers share ResetKnop, and only the picture's image shows the
        ' state.
        ResetKnop = Not ResetKnop
        If ResetKnop Then Resetwedstrijd.Image = My.Resources.Vinkje Else Resetwedstrijd.Image = My.Resources.Uit
    End Sub
    Private Sub ResetWedstrijdL_Click(sender As Object, e As EventArgs) Handles ResetWedstrijdL.Click
        ResetKnop = Not ResetKnop
        If ResetKnop Then Resetwedstrijd.Image = My.Resources.Vinkje Else Resetwedstrijd.Image = My.Resources.Uit
    End Sub
    Private Sub BlockPuntenP_Click(sender As Object, e As EventArgs) Handles BlockPuntenP.Click
        ' Both handlers flip BlockOmschakelen, so a click on either one reverses the other's last
        ' change.
        BlockOmschakelen = Not BlockOmschakelen
        If BlockOmschakelen Then BlockPuntenP.Image = My.Resources.Vinkje Else BlockPuntenP.Image = My.Resources.Uit
    End Sub
    Private Sub BlockPuntenL_Click(sender As Object, e As EventArgs) Handles BlockPuntenL.Click
        BlockOmschakelen = Not BlockOmschakelen
        If BlockOmschakelen Then BlockPuntenP.Image = My.Resources.Vinkje Else BlockPuntenP.Image = My.Resources.Uit
    End Sub
    Private Sub Remote_Click(sender As Object, e As EventArgs) Handles Remote.Click
        RemoteSetting.ShowDialog()
        RemoteSetting.Dispose()
    End Sub
    Private Sub RelatP_Click(sender As Object, e As EventArgs) Handles RelatP.Click
        ' RelatP and Relat share RelatGem, and the state is shown on RelatP only.
        RelatGem = Not RelatGem
        If RelatGem Then RelatP.Image = My.Resources.Vinkje Else RelatP.Image = My.Resources.Uit
    End Sub
    Private Sub Relat_Click(sender As Object, e As EventArgs) Handles Relat.Click
        RelatGem = Not RelatGem
        If RelatGem Then RelatP.Image = My.Resources.Vinkje Else RelatP.Image = My.Resources.Uit
    End Sub
    Private Sub Spelersbeheer_Click(sender As Object, e As EventArgs) Handles Spelersbeheer.Click
        ' The password is asked only for list numbers below 9, and only when UserPW is on.
        If Spelers.LijstNummer < 9 And Spelers.UserPW Then
            UserPasw.ShowDialog()
            If UserPasw.PWText.Text <> Spelers.UserCode Then
                UserPasw.Dispose()
                Popup.Label1.Text = "Fout wachtwoord"
                Application.DoEvents()
                Popup.ShowDialog()
                Popup.Dispose()
                Exit Sub
            Else
                UserPasw.Dispose()
            End If
        End If
        If File.Exists(IO.Path.Combine(Application.StartupPath, "Spelerslijsten_Beheer.exe")) Then
            ' The list number is passed as the external program's argument, and
            ' ExternBeheerGebruikt records that the program was started.
            Spelers.ExternBeheerGebruikt = True
            Process.Start(IO.Path.Combine(Application.StartupPath, "Spelerslijsten_Beheer.exe"), Spelers.LijstNummer)
        Else
            Popup.Label1.Text = "Bestand niet gevonden"
            Popup.ShowDialog()
            Popup.Dispose()
        End If
    End Sub
    Private Sub Printer_Click(sender As Object, e As EventArgs) Handles Printer.Click
        ' Shown modally, then disposed so that the next click opens a fresh instance.
        SetDefaultPrinter.ShowDialog()
        SetDefaultPrinter.Dispose()
    End Sub

End Class
