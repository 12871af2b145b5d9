Option Compare Text
Imports System.IO

Partial Public Class Settings
    Inherits System.Windows.Forms.Form

#Region "Laden, Okay en Annuleren"
    ''' <summary>
    ''' Shows the settings in force (as Spelers read them from Settings.dat and KlokBeep.dat): each picture beside its
    ''' label shows Vinkje when the setting is on and Uit when it is off.
    ''' </summary>
    Private Sub Settings_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Each field below is loaded from Spelers, so the dialog starts from the settings now in
        ' force. AutoStart, Winafsluiten and AutmB are not copied here; they are shown from this
        ' form's own fields as they stand.
        Cursor = Spelers.cur
        NotatiePPA = Spelers.MultiInput
        Balk = Spelers.ProgresBar
        AfstootTimerSet = Spelers.MeetAfstoottijd
        ' Keeps the timer setting as it was when the form opened, separate from AfstootTimerSet,
        ' which the click handlers change.
        AfstootWasSet = AfstootTimerSet
        BeepSOn = Spelers.BeepOn
        Ting10sec = Spelers.Bel10secTimeout
        TOAuto = Spelers.TimerAutoStart
        ResetKnop = Spelers.WedstrijdReset
        Inf = Spelers.WedstrijdInfo
        RelatGem = Spelers.RelatiefGem
        BlockOmschakelen = Spelers.BlockNotatieOmschakelen
        BelIsAan = Spelers.BellOn
        InspeeltijdBeeper = Spelers.KlokBeep
        AfdrukkenInDubbel = Spelers.AfdrukDubbel
        DoAutoMail = Spelers.AutoMail
        BackupSend = Spelers.SendBackup
        ' Each pair is a picture and the flag it shows. P1 and P2 get opposite values, so exactly
        ' one of the two notation pictures shows Vinkje.
        For Each paar In {(P1, NotatiePPA), (P2, Not NotatiePPA), (P3, Balk), (P4, AfstootTimerSet), (PBeep, BeepSOn),
                          (P10Sec, Ting10sec), (PTimeoutAutostart, TOAuto), (Resetwedstrijd, ResetKnop), (P5, AutoStart),
                          (WinsluitenP, Winafsluiten), (Info, Inf), (RelatP, RelatGem), (BlockPuntenP, BlockOmschakelen),
                          (PBell, BelIsAan), (InspeelBeep, InspeeltijdBeeper), (PAfdr, AfdrukkenInDubbel), (AutoB, AutmB),
                          (AutoEm, DoAutoMail), (BackupSturen, BackupSend)}
            Vink(paar.Item1, paar.Item2)
        Next
        ' The picture of the automatic mail stands beside its label.
        AutoEm.Top = AutoEmail.Top
        ' Scaled to the screen's width, and less where the form would be taller than the screen.
        Dim schaal As Single = Math.Min(Spelers.Verhh, Spelers.ResV / Height)
        ' Scale resizes and moves the controls but leaves fonts alone, so the loop below scales
        ' them by the same factor. For example, Verhh 1.5 with ResV 1080 and Height 800 gives
        ' Min(1.5, 1.35) = 1.35.
        Scale(New SizeF(schaal, schaal))
        ' Only top-level controls are visited, so controls inside containers keep their font size.
        For Each c As Control In Controls
            c.Font = New Font(c.Font.Name, c.Font.Size * schaal)
        Next
        ' Centres the form on the screen: ResH 1920 and Width 600 give Left = 960 - 300 = 660.
        Left = Spelers.ResH / 2 - Width / 2
        Top = Spelers.ResV / 2 - Height / 2
        ' DMelding is set before Timer1 starts, the same order AutoBackup_Click uses.
        DMelding = True
        Timer1.Start()
        Timer2.Start()
    End Sub

    Private Shared Sub Vink(beeld As PictureBox, aan As Boolean)
        If aan Then beeld.Image = My.Resources.Vinkje Else beeld.Image = My.Resources.Uit
    End Sub

    ''' <summary>
    ''' Puts the settings in force in Spelers and writes them where Spelers reads them at its start: Settings.dat (a tag
    ''' line, then ON or Off; the tag Audio with two lines) and KlokBeep.dat.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Copies every edited flag back into Spelers before anything is written, so the running
        ' program follows the new settings even if a write below throws.
        Spelers.MultiInput = NotatiePPA
        Spelers.ProgresBar = Balk
        Spelers.MeetAfstoottijd = AfstootTimerSet
        Spelers.BeepOn = BeepSOn
        Spelers.Bel10secTimeout = Ting10sec
        Spelers.TimerAutoStart = TOAuto
        Spelers.WedstrijdReset = ResetKnop
        Spelers.ClosewindowsWhenClosed = Winafsluiten
        Spelers.WedstrijdInfo = Inf
        Spelers.RelatiefGem = RelatGem
        Spelers.BlockNotatieOmschakelen = BlockOmschakelen
        Spelers.BellOn = BelIsAan
        Spelers.KlokBeep = InspeeltijdBeeper
        Spelers.AfdrukDubbel = AfdrukkenInDubbel
        Spelers.AutoMatischeBackup = AutmB
        Spelers.AutoMail = DoAutoMail
        Spelers.SendBackup = BackupSend
        Dim Tekst As String = ""
        ' Tags are written in this fixed order, each on its own line followed by ON or Off. For
        ' example, Inf = True adds "<WedstrijdInfo>", CRLF, "ON", CRLF. InspeeltijdBeeper is not
        ' in this list; it goes to KlokBeep.dat instead.
        For Each instelling In {("WedstrijdInfo", Inf), ("WindowsSluiten", Winafsluiten), ("RelatiefGemiddelde", RelatGem),
                                ("BlokkeerOmschakelen", BlockOmschakelen), ("ResetButtons", ResetKnop), ("SendBackup", BackupSend),
                                ("AutomatischeEmail", DoAutoMail), ("AutomatischeBackup", AutmB), ("TimeoutWaarschuwing", Ting10sec),
                                ("TimeoutAutoStart", TOAuto), ("WedstrijdbladInDubbel", AfdrukkenInDubbel),
                                ("Afstoottimer", AfstootTimerSet), ("InputMethode", NotatiePPA), ("ProgresBar", Balk)}
            Tekst &= "<" & instelling.Item1 & ">" & vbCrLf & If(instelling.Item2, "ON", "Off") & vbCrLf
        Next
        Tekst &= "<Audio>" & vbCrLf & If(BelIsAan, "Bel On", "Bel Off") & vbCrLf & If(BeepSOn, "Beep On", "Beep Off") & vbCrLf
        ' SetAttribNormal is called on each file just before StreamWriter truncates and rewrites
        ' it.
        Spelers.SetAttribNormal(Spelers.SettingMap & "Settings.dat")
        Using SW As New StreamWriter(Spelers.SettingMap & "Settings.dat")
            SW.Write(Tekst)
        End Using
        Spelers.SetAttribNormal(Spelers.SettingMap & "KlokBeep.dat")
        Using SW As New StreamWriter(Spelers.SettingMap & "KlokBeep.dat")
            ' KlokBeep.dat holds a single word with no line break, written as On or Off in mixed
            ' case, unlike the ON/Off values in Settings.dat.
            SW.Write(If(InspeeltijdBeeper, "On", "Off"))
        End Using
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
#End Region

#Region "Aan en uit"
    Private Sub Notatie_Click(sender As Object, e As EventArgs) Handles PPA.Click, P1.Click, PPP.Click, P2.Click
        ' The text label and its picture share this handler. PPA or P1 sets NotatiePPA to True,
        ' and PPP or P2 sets it to False.
        NotatiePPA = sender Is PPA Or sender Is P1
        ' The timeout timer only works with point-by-point entry.
        If NotatiePPA And AfstootTimerSet Then
            AfstootTimerSet = False
            Vink(P4, False)
            Melding("Timeout timer werkt enkel met de instelling Punt per punt noteren")
        End If
        Vink(P1, NotatiePPA)
        Vink(P2, Not NotatiePPA)
    End Sub

    Private Sub Voortgang_Click(sender As Object, e As EventArgs) Handles Voortgang.Click, P3.Click
        Balk = Not Balk
        Vink(P3, Balk)
    End Sub

    Private Sub Afstoottimer_Click(sender As Object, e As EventArgs) Handles Afstoottimer.Click, P4.Click
        AfstootTimerSet = Not AfstootTimerSet
        Vink(P4, AfstootTimerSet)
        ' The mirror of the rule in Notatie_Click: switching the timer on moves the notation to
        ' the other choice, so the two settings are never both on.
        If AfstootTimerSet And NotatiePPA Then
            NotatiePPA = False
            Vink(P1, False)
            Vink(P2, True)
            Melding("Timeout timer werkt enkel met de instelling Punt per punt noteren")
        End If
        ' The warning beep and the autostart need the timer.
        If Not AfstootTimerSet Then
            Ting10sec = False
            TOAuto = False
            Vink(P10Sec, False)
            Vink(PTimeoutAutostart, False)
        End If
    End Sub

    Private Sub Beep_Click(sender As Object, e As EventArgs) Handles Beep.Click, PBeep.Click
        BeepSOn = Not BeepSOn
        Vink(PBeep, BeepSOn)
    End Sub

    Private Sub Ting10Seconden_Click(sender As Object, e As EventArgs) Handles Ting10Seconden.Click, P10Sec.Click
        ' Popup is disposed inside Melding, so the red background lasts for this one message. The
        ' next use of Popup gets a new default instance.
        If Not AfstootTimerSet Then
            Popup.BackColor = Color.Red
            Melding("Beep kan niet aan met Timeout timer uit")
            Exit Sub
        End If
        Ting10sec = Not Ting10sec
        Vink(P10Sec, Ting10sec)
        ' Turning the warning on forces the beep on as well. Turning it off leaves the beep as it
        ' was.
        If Ting10sec Then
            BeepSOn = True
            Vink(PBeep, True)
        End If
    End Sub

    Private Sub TimeoutAutostart_Click(sender As Object, e As EventArgs) Handles TimeoutAutostart.Click, PTimeoutAutostart.Click
        If Not AfstootTimerSet Then
            Melding("Timeout autostart kan niet aan met Timeout timer uit")
            Exit Sub
        End If
        TOAuto = Not TOAuto
        Vink(PTimeoutAutostart, TOAuto)
    End Sub

    ''' <summary>Only the picture and this form's field follow it: nothing in the program reads or stores it.</summary>
    Private Sub Opstart_Click(sender As Object, e As EventArgs) Handles Opstart.Click, P5.Click
        AutoStart = Not AutoStart
        Vink(P5, AutoStart)
    End Sub

    Private Sub Winsluiten_Click(sender As Object, e As EventArgs) Handles Winsluiten.Click, WinsluitenP.Click
        ' Winsluiten, AutoBackup, AutoEmail and Maken all ask for the password first. A wrong
        ' entry leaves the setting unchanged.
        If Not Wachtwoord() Then Exit Sub
        Winafsluiten = Not Winafsluiten
        Vink(WinsluitenP, Winafsluiten)
    End Sub

    Private Sub InfoL_Click(sender As Object, e As EventArgs) Handles InfoL.Click, Info.Click
        Inf = Not Inf
        Vink(Info, Inf)
    End Sub

    Private Sub Bell_Click(sender As Object, e As EventArgs) Handles Bell.Click, PBell.Click
        BelIsAan = Not BelIsAan
        Vink(PBell, BelIsAan)
    End Sub

    Private Sub Inspeeltijd_Click(sender As Object, e As EventArgs) Handles Inspeeltijd.Click, InspeelBeep.Click
        InspeeltijdBeeper = Not InspeeltijdBeeper
        Vink(InspeelBeep, InspeeltijdBeeper)
    End Sub

    Private Sub DubbelAfdruk_Click(sender As Object, e As EventArgs) Handles DubbelAfdruk.Click, PAfdr.Click
        AfdrukkenInDubbel = Not AfdrukkenInDubbel
        Vink(PAfdr, AfdrukkenInDubbel)
    End Sub

    Private Sub AutoBackup_Click(sender As Object, e As EventArgs) Handles AutoBackup.Click, AutoB.Click
        If Not Wachtwoord() Then Exit Sub
        AutmB = Not AutmB
        Vink(AutoB, AutmB)
        DMelding = True
        Timer1.Start()
    End Sub

    Private Sub AutoEmail_Click(sender As Object, e As EventArgs) Handles AutoEmail.Click, AutoEm.Click
        If Not Wachtwoord() Then Exit Sub
        DoAutoMail = Not DoAutoMail
        Vink(AutoEm, DoAutoMail)
        ' Sending the backup goes with the automatic mail.
        If Not DoAutoMail Then
            BackupSend = False
            Vink(BackupSturen, False)
        End If
    End Sub

    ''' <summary>The management password, when one is set; False when it is wrong.</summary>
    Private Function Wachtwoord() As Boolean
        ' Without a management password, every guarded action goes ahead. With one, the typed text
        ' in PWText is compared with UserCode.
        If Spelers.UserPW = True Then
            UserPasw.ShowDialog()
            ' Under Option Compare Text this comparison ignores case.
            If UserPasw.PWText.Text <> Spelers.UserCode Then
                ' The dialog is disposed on both paths, so the next call shows a new instance with
                ' an empty text box.
                UserPasw.Dispose()
                Melding("Fout wachtwoord")
                Return False
            End If
            UserPasw.Dispose()
        End If
        Return True
    End Function

    Private Sub Melding(tekst As String)
        Popup.Label1.Text = tekst
        ' Every message is shown 900 pixels wide, whatever its length.
        Popup.Width = 900
        Popup.ShowDialog()
        Popup.Dispose()
    End Sub
#End Region

#Region "E-mail, geluid en back-up"
    Private Sub Emailsetting_Click(sender As Object, e As EventArgs) Handles Emailsetting.Click
        Emailsettings.ShowDialog()
        Emailsettings.Dispose()
    End Sub

    ''' <summary>The scoreboard's sound volume (0 to 100), set on the sound device and kept in the file Volume at exit.</summary>
    Private Sub Geluid_Click(sender As Object, e As EventArgs) Handles Geluid.Click
        ' The current volume is offered as the default answer.
        Dim antwoord As String = InputBox("Geluidsvolume (0 - 100)", "Geluidsvolume instellen", Spelers.ScorebordSoundVolume)
        ' Cancel returns an empty string, so cancelling, like a non-numeric answer, leaves the
        ' volume unchanged.
        If antwoord = "" Or Not IsNumeric(antwoord) Then Exit Sub
        ' Val reads the leading number, CInt rounds it, and the result is clamped to 0 to 100.
        ' "150" becomes 100, "-5" becomes 0, "42.6" becomes 43, and "42,6" becomes 42 because Val
        ' stops at the comma.
        Spelers.ScorebordSoundVolume = Math.Max(0, Math.Min(100, CInt(Val(antwoord))))
        ' A failure in SetVol is ignored. The new volume stays stored in Spelers either way.
        Try
            Spelers.SetVol()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Makes a backup now, laid out as the restore (Terug) and the automatic backup have it: Settings\ (the settings
    ''' folder, with BackupDate) and WedstrijdData\ (the results), zipped into the file the user chooses.
    ''' </summary>
    Private Sub Maken_Click(sender As Object, e As EventArgs) Handles Maken.Click
        If Not Wachtwoord() Then Exit Sub
        Dim dialog As New SaveFileDialog With {.Filter = "Zip Bestand|*.zip", .FileName = Spelers.TempBackupFile}
        ' Opens in the folder where the last successful backup was saved, which is recorded
        ' further down.
        If File.Exists(Spelers.SettingMap & "BackupPath.dat") Then dialog.InitialDirectory = File.ReadAllText(Spelers.SettingMap & "BackupPath.dat")
        If dialog.ShowDialog() <> DialogResult.OK Then
            dialog.Dispose()
            Exit Sub
        End If
        Try
            ' Emptying the temporary folder first keeps files from an earlier backup out of this
            ' one.
            If Directory.Exists(Spelers.TempBackupMap) Then Directory.Delete(Spelers.TempBackupMap, True)
            Directory.CreateDirectory(Spelers.TempBackupMap & "\Settings")
            Directory.CreateDirectory(Spelers.TempBackupMap & "\WedstrijdData")
            My.Computer.FileSystem.CopyDirectory(Spelers.SettingMap, Spelers.TempBackupMap & "\Settings\", True)
            My.Computer.FileSystem.CopyDirectory(Spelers.WedstrijdOpslagMap, Spelers.TempBackupMap & "\WedstrijdData\", True)
            ' Attributes are reset in the copy so the next run's Directory.Delete can remove
            ' read-only files. icon.ico and desktop.ini are dropped, matched without regard to
            ' case.
            For Each bestand In Directory.GetFiles(Spelers.TempBackupMap, "*.*", SearchOption.AllDirectories)
                File.SetAttributes(bestand, FileAttributes.Normal)
                If Path.GetFileName(bestand) = "icon.ico" Or Path.GetFileName(bestand) = "desktop.ini" Then File.Delete(bestand)
            Next
            ' BackupDate holds today's date as day-month-year with dashes.
            File.WriteAllText(Spelers.TempBackupMap & "\Settings\BackupDate", Date.Today.ToString("dd-MM-yyyy"))
            ' CreateFromDirectory throws when the target file exists, so an existing file the user
            ' chose to overwrite is deleted first.
            If File.Exists(dialog.FileName) Then File.Delete(dialog.FileName)
            ' This overload leaves out the base folder, so Settings\ and WedstrijdData\ sit at the
            ' root of the zip.
            IO.Compression.ZipFile.CreateFromDirectory(Spelers.TempBackupMap, dialog.FileName)
            File.WriteAllText(Spelers.SettingMap & "BackupPath.dat", Path.GetDirectoryName(dialog.FileName))
            BackupNotMade = False
            Melding("Back-up gemaakt")
        Catch
            ' Any failure along the way sets BackupNotMade and leaves the temporary folder as it
            ' was. BackupPath.dat is updated only after a successful backup.
            BackupNotMade = True
            Dialog1.Label1.Text = "Fout bij het maken van de backup"
            Dialog1.ShowDialog()
            Dialog1.Dispose()
        End Try
        dialog.Dispose()
    End Sub
#End Region
End Class
