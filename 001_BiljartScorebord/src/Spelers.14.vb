' Sends the day's match results by e-mail when the program exits, and handles small chores for the
' player list: opening the head-to-head view for a selected player, flagging duplicate names,
' bringing windows to the front, clearing timer-driven flags and checking Wi-Fi. SendMailAtExits
' reads the mail settings and tests the server. It then collects each game-type folder's results
' for BestandsDatum into a temporary "Verzonden" folder, attaches them, sends, and deletes the
' temporary files. The player list is thirty numbered controls (textBoxN, TSPN, LabelN, LabelNN)
' looked up by name through Controls, so the loops need every index from 1 to 30 to exist. Option
' Compare Text makes every = and <> between strings here case-insensitive, including the "V3"
' header and "SSL" flag checks.
Option Compare Text
Imports Microsoft.Win32
Imports System.Threading
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports System.Printing
Imports System.Management
Imports System.Text
Imports System.Net
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.IO.Compression
Imports NAudio.CoreAudioApi
Partial Public Class Spelers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The outcome is reported through shared fields rather than a return value. DoNotClose is left
    ''' True when the settings are unusable or the send fails. It is left False when no files are
    ''' found or when sending succeeds.
    ''' </summary>
    Public Sub SendMailAtExits()

        Dim IsSet As Boolean = False
        Dim ThisFI As FileInfo
        Dim OpslagmapU As String
        Dim Naamstring As String
        Dim ReadString As String
        Dim I As Integer

        Try
            ' Any ping failure counts as having no internet. The mouse timer is stopped, the
            ' cursor is made visible, and a dialog explains the situation before returning. This
            ' happens before DoNotClose is touched.
            My.Computer.Network.Ping("www.microsoft.com")
        Catch
            '==========================

            Scorebord.Mousetimer.Stop()                  'Mousetimer tijdelijk stoppen
            Application.DoEvents()
            ' With the two loops, the cursor display count held in MouseStatus ends between 0 and
            ' 1. That is the range where the cursor is visible for the dialog.
            While MouseStatus > 1
                MouseStatus = ShowCursor(0) 'Muis verbergen
            End While
            While MouseStatus < 0
                MouseStatus = ShowCursor(-1) 'Muis tonen
            End While
            Application.DoEvents()
            Dialog2.Label1.Text = "Geen internet verbinding, uitslagen kunnen niet verstuurd worden"
            Dialog2.Label2.Text = "De uitslagen van vandaag kunnen enkel nog via het blad Uitslagen verstuurd worden"
            Dialog2.ShowDialog()
            Dialog2.Dispose()
            Exit Sub
            '==========================
        End Try


        ' File layout: the "V3" header, then server, sender address, port, an "SSL" line, and
        ' seven recipients read into Toadres(2) to Toadres(8). A wrong header or any read error
        ' keeps the defaults: an empty server and sender, port 25 and no SSL.
        Dim EmailSettingsPath As String = SettingMap & "Email_Settings.dat"
        ' Emailsettings.Dnr becomes Pnr, which is later passed to AES_Decrypt as the key for the
        ' stored password.
        Emailsettings.GetPNR()
        Dim Pnr As String = Emailsettings.Dnr
        Dim MailServer As String = ""
        Dim Mailadress As String = ""
        Dim MailPort As Integer = 25
        Dim SSL As Boolean = False
        Dim Toadres(8) As String
        Dim encryptedString As String = ""
        Dim PasswordRead As Boolean
        If File.Exists(EmailSettingsPath) Then
            Try
                Using Reader As New StreamReader(EmailSettingsPath)
                    Naamstring = "V3"
                    ReadString = Reader.ReadLine
                    If ReadString = Naamstring Then
                        MailServer = Reader.ReadLine
                        Mailadress = Reader.ReadLine
                        ' Val turns a non-numeric line into 0, which falls back to 25. For
                        ' example, "587" gives 587 and an empty line gives 25.
                        MailPort = Val(Reader.ReadLine)
                        If MailPort = 0 Then MailPort = 25
                        If Reader.ReadLine = "SSL" Then
                            SSL = True
                        Else
                            SSL = False
                        End If
                        For I = 2 To 8
                            Toadres(I) = Reader.ReadLine
                        Next
                    End If
                End Using

                ' The encrypted password is read only when the settings file exists. A missing
                ' file leaves encryptedString empty.
                Using ReaderP As New StreamReader(Crmp & "4kxfkfh6xn")
                    encryptedString = ReaderP.ReadLine
                End Using
            Catch

            End Try
        End If


        ' PasswordRead is used here as a "server reachable" flag. Any exception from Connect,
        ' including one caused by the default empty server, clears it.
        PasswordRead = True
        Using ClientWeb As New TcpClient
            Try
                ClientWeb.Connect(MailServer, MailPort)
                Application.DoEvents()
            Catch ex As Exception
                PasswordRead = False
            End Try
            ClientWeb.Close()
        End Using

        ' Rejects an empty sender and any port and SSL mismatch. Plain mail must use port 25, and
        ' SSL must not. For example, 587 with SSL passes, but 587 without SSL or 25 with SSL is
        ' rejected.
        If Mailadress = "" Or (SSL = False And Not MailPort = 25) Or (SSL = True And MailPort = 25) Or Not PasswordRead Then
            IsSet = True
        End If

        Application.DoEvents()
        ' Clears any selection left in the thirty name boxes before the mail work starts.
        For I = 1 To 30
            Ttextboxstring = "textBox" + I.ToString
            TtextBox = CType(Controls(Ttextboxstring), TextBox)
            TtextBox.SelectionLength = 0
        Next

        DoNotClose = False
        ' An unusable configuration disposes the popup and leaves DoNotClose True, without sending
        ' anything.
        If IsSet = True Then
            IsSet = False
            Popup.Dispose()
            DoNotClose = True
            Exit Sub
        End If

        Try

            Dim SmtpMail As New SmtpClient()
            SmtpMail.Host = MailServer
            SmtpMail.Port = Val(MailPort)
            If SSL = True Then
                SmtpMail.EnableSsl = True
            Else
                SmtpMail.EnableSsl = False
            End If

            Dim Attachment As System.Net.Mail.Attachment
            Dim MeMail As New MailMessage()
            MeMail.From = New MailAddress(Mailadress)
            MeMail.Body = "In de bijlage de automatisch gestuurde uitslagen van Biljart Scorebord " & Club & vbCrLf
            MeMail.Subject = "Automatisch verstuurde scorebord uitslagen " & Club & " " & BestandsDatum

            Toadres(1) = Mailadress

            ' Email Attachment
            Dim linkstring(0) As String
            ' Deleting and recreating Verzonden ensures it holds only the files gathered for this
            ' send.
            OpslagmapU = TempMap & "Verzonden"

            Dim Bron As String = WedstrijdOpslagMap + "Excel\Uitslagen\"

            Dim directGek(0) As String
            Dim dir As DirectoryInfo = New DirectoryInfo(WedstrijdOpslagMap)
            Dim subdirs() As DirectoryInfo = dir.GetDirectories
            Dim teller As Integer = 0

            If Directory.Exists(OpslagmapU) = True Then Directory.Delete(OpslagmapU, True)
            Application.DoEvents()
            Directory.CreateDirectory(OpslagmapU)

            ' Every subfolder except Excel and Wedstrijdbladen is treated as a game-type folder.
            ' directGek starts with one empty slot, which the first kept folder overwrites, and
            ' each later one grows the array by one.
            For Each subdir In subdirs
                If Not UCase(subdir.Name) = "EXCEL" And Not UCase(subdir.Name) = UCase("Wedstrijdbladen") Then
                    teller += 1
                    ReDim Preserve directGek(teller - 1)
                    directGek(teller - 1) = subdir.Name
                End If
            Next
            Dim DatumBestandR As String = ""
            Dim OpslagBestandR As String = ""
            Dim BodyText As String = vbCrLf & "Alle wedstrijden gespeeld op " & BestandsDatum & vbCrLf
            ' A folder holding "<BestandsDatum>.txt" has it copied to Verzonden as "<folder> -
            ' <BestandsDatum>.txt". The copy's contents are then added to the body under the
            ' folder's name.
            For I = 0 To directGek.Length - 1
                If File.Exists(WedstrijdOpslagMap & directGek(I) & "\" & BestandsDatum & ".txt") Then
                    DatumBestandR = WedstrijdOpslagMap & directGek(I) & "\" & BestandsDatum & ".txt"
                    OpslagBestandR = OpslagmapU & "\" & directGek(I) & " - " & BestandsDatum & ".txt"
                    If Not File.Exists(OpslagBestandR) Then
                        File.Copy(DatumBestandR, OpslagBestandR, True)
                    End If
                    Using Reader As New StreamReader(OpslagBestandR)
                        BodyText = BodyText & vbCrLf + directGek(I) & vbCrLf & Reader.ReadToEnd & vbCrLf
                    End Using
                    DatumBestandR = ""
                End If
            Next

            ' Non-breaking spaces (U+00A0) in the collected results become ordinary spaces in the
            ' mail body.
            BodyText = BodyText.Replace(ChrW(160), " ")
            MeMail.Body = MeMail.Body & BodyText
            DatumBestandR = ""
            ' The matching .csv files from Excel\Uitslagen\<folder>\ are copied the same way. They
            ' are sent only as attachments, not added to the body.
            For I = 0 To directGek.Length - 1
                If File.Exists(Bron & directGek(I) & "\" & BestandsDatum & ".csv") Then
                    DatumBestandR = Bron & directGek(I) & "\" & BestandsDatum & ".csv"
                    OpslagBestandR = OpslagmapU & "\" & directGek(I) & " - " & BestandsDatum & ".csv"
                    If Not File.Exists(OpslagBestandR) Then
                        File.Copy(DatumBestandR, OpslagBestandR, True)
                    End If
                    DatumBestandR = ""
                End If
            Next

            ' Every file in Verzonden becomes an attachment path. The read-only flag is cleared so
            ' the later recursive Directory.Delete does not fail on these files. ctr is a Byte, so
            ' more than 255 files overflows into the outer Catch.
            Dim files() As String = Directory.GetFiles(OpslagmapU, "*.*", SearchOption.TopDirectoryOnly)
            Dim ctr As Byte = 0
            If files.Length > 0 Then
                For m As Integer = 0 To files.Length - 1

                    ThisFI = My.Computer.FileSystem.GetFileInfo(files(m)) 'We krijgen hiermee de documenten die gebruikt moeten worden
                    ThisFI.IsReadOnly = False

                    ReDim Preserve linkstring(m)
                    linkstring(m) = ThisFI.FullName
                    ctr = m + 1
                Next
                ' When SendBackup is set and the zip exists, it is added one slot past the last
                ' result file, at index ctr.
                If SendBackup = True Then
                    If File.Exists(TempMap & "BiljartScorebord-Backup.zip") Then

                        ReDim Preserve linkstring(ctr)
                        If File.Exists(TempMap & "BiljartScorebord-Backup.zip") Then
                            linkstring(ctr) = TempMap & "BiljartScorebord-Backup.zip"
                        End If
                    End If
                End If

            Else
                ' Finding no result files removes the folder and disposes the message, then
                ' returns without sending. DoNotClose stays False.
                Try
                    Directory.Delete(OpslagmapU, True)
                    Application.DoEvents()

                    MeMail.Attachments.Dispose()
                    MeMail.Dispose()
                    Exit Sub
                Catch ex As Exception

                End Try
            End If
            Popup.PopupOff = True
            Popup.Label1.Text = "Uitslagen versturen"
            Application.DoEvents()
            Popup.Show()

            ' The sender, stored in Toadres(1), is always a recipient, and blank recipient slots
            ' are skipped. An address Add cannot parse throws into the outer Catch.
            For I = 1 To 8
                If Not Toadres(I) = "" Then
                    MeMail.To.Add(Toadres(I))
                End If
            Next

            Application.DoEvents()

            ' The first attachment that fails to load ends the loop and sets MaxAttach. Nothing
            ' here clears MaxAttach, so it must already be False on entry for the mail to go out.
            Try
                For m As Integer = 0 To linkstring.Length - 1
                    If Not linkstring(m) = "" Then
                        Attachment = New System.Net.Mail.Attachment(linkstring(m))
                        MeMail.Attachments.Add(Attachment)
                    End If
                Next
            Catch
                MaxAttach = True
            End Try

            If MaxAttach = False Then
                Try
                    ' The login uses the sender address with the password decrypted using Pnr. A
                    ' failed send only sets DoNotClose, and the cleanup below still runs.
                    SmtpMail.Credentials = New Net.NetworkCredential(Mailadress, Emailsettings.AES_Decrypt(encryptedString, Pnr))
                    SmtpMail.Send(MeMail)


                Catch
                    DoNotClose = True
                End Try
            Else
                ' The pause keeps the "Uitslagen versturen" popup visible before it is replaced by
                ' the error dialog. The temporary folder is removed, but the backup zip is kept.
                Thread.Sleep(2000)
                Popup.Dispose()
                Dialog2.Label1.Text = "Aantal te versturen uitslagen is te hoog"
                Dialog2.Label2.Text = "Uitslagen zijn niet verzonden"
                Dialog2.ShowDialog()
                Dialog2.Dispose()
                SmtpMail.Credentials = Nothing
                SmtpMail.Dispose()
                MeMail.Attachments.Dispose()
                MeMail.Dispose()
                Application.DoEvents()
                If Directory.Exists(OpslagmapU) = True Then Directory.Delete(OpslagmapU, True)

                Exit Sub
            End If

            ' After a send attempt, the client and message are disposed, and the popup is held for
            ' two seconds. The temporary folder and backup zip are then removed.
            SmtpMail.Credentials = Nothing
            SmtpMail.Dispose()
            MeMail.Attachments.Dispose()
            MeMail.Dispose()
            System.Threading.Thread.Sleep(2000)
            Popup.Dispose()

            '==========================

            If Directory.Exists(OpslagmapU) = True Then Directory.Delete(OpslagmapU, True)

            If File.Exists(TempMap & "BiljartScorebord-Backup.zip") Then File.Delete(TempMap & "BiljartScorebord-Backup.zip")

        Catch ex As Exception
            ' An unexpected error only closes the popup. Verzonden and the backup zip may remain
            ' until the next run recreates the folder.
            Thread.Sleep(2000)
            Popup.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' One-shot timer: each start allows a single tick.
    ''' </summary>
    Private Sub EnterTimer_Tick(sender As Object, e As EventArgs) Handles EnterTimer.Tick
        EnterTimer.Stop()
    End Sub

    ''' <summary>
    ''' The focused name box among the thirty supplies SelectedNaam, and every caret is hidden. A
    ''' selected name opens WieTegenWie for the current game type. If that game type has no results
    ''' folder yet, a popup is shown instead. Afterwards the cursor is centred, for example at
    ''' 960,540 on a 1920×1080 screen.
    ''' </summary>
    Public Sub WieNogTegenWie()
        'Geselecteerde speler
        For I = 1 To 30
            TTSPBoxstring = "TSP" + I.ToString
            TTSPbox = CType(Controls(TTSPBoxstring), TextBox)
            Ttextboxstring = "textBox" + I.ToString
            TtextBox = CType(Controls(Ttextboxstring), TextBox)
            If TtextBox.Focused Then
                SelectedNaam = TtextBox.Text
            End If
            TtextBox.Select(0, 0)
            TtextBox.SelectionLength = 0
            HideCaret(TtextBox.Handle.ToInt32) 'Cursor verbergen
            HideCaret(TTSPbox.Handle.ToInt32) 'Cursor verbergen
        Next
        If Not SelectedNaam = "" Then
            If Not Directory.Exists(WedstrijdOpslagMap + SpelsoortNaam + "\") Then
                Popup.Label1.Text = "Nog geen wedstrijd gespeeld"
                Application.DoEvents()
                Popup.ShowDialog()
                Popup.Dispose()
                ' Setting TopMost to True and then back to False, with DoEvents between, raises
                ' the form to the front without keeping it pinned above other windows.
                TopMost = True
                Application.DoEvents()
                TopMost = False
                Exit Sub

            End If
            Application.DoEvents()
            WieTegenWie.Speler.Text = SelectedNaam
            WieTegenWie.Spelsoort.Text = CurrentList.Text
            WieTegenWie.ShowDialog()
            WieTegenWie.Dispose()
            SelectedNaam = ""
            SetCursorPos(ResH / 2, ResV / 2)
            TopMost = True
            Application.DoEvents()
            TopMost = False
            For I = 1 To 30
                TTSPBoxstring = "TSP" + I.ToString
                TTSPbox = CType(Controls(TTSPBoxstring), TextBox)
                Ttextboxstring = "textBox" + I.ToString
                TtextBox = CType(Controls(Ttextboxstring), TextBox)
                Labelstring = "Label" + I.ToString
                Labelbox = CType(Controls(Labelstring), Label)
                TtextBox.Select(0, 0)
                TtextBox.SelectionLength = 0
                TTSPbox.Select(0, 0)
                HideCaret(TtextBox.Handle.ToInt32) 'Cursor verbergen
                HideCaret(TTSPbox.Handle.ToInt32) 'Cursor verbergen
            Next
            ' Raises the cursor display count until it is at least 0, so the cursor is shown again
            ' after the dialog.
            While MouseStatus < 0
                MouseStatus = ShowCursor(-1) 'Muis tonen
            End While
        End If
    End Sub

    ''' <summary>
    ''' This is a two-stage wait. Wachten clears on this tick, which starts TussentijdTimer, and
    ''' Wachttijd clears one interval later.
    ''' </summary>
    Private Sub WaitTimer_Tick(sender As Object, e As EventArgs) Handles WaitTimer.Tick
        WaitTimer.Stop()
        TussentijdTimer.Start()

        Wachten = False
    End Sub

    Private Sub TussentijdTimer_Tick(sender As Object, e As EventArgs) Handles TussentijdTimer.Tick
        TussentijdTimer.Stop()
        Wachttijd = False
    End Sub

    Private Sub ScorebordOnTopTimer_Tick(sender As Object, e As EventArgs) Handles ScorebordOnTopTimer.Tick
        ScorebordOnTopTimer.Stop()
        Application.DoEvents()
        Scorebord.TopMost = True
        ' Opacity takes a fraction between 0 and 1, so 100 leaves the board fully opaque.
        Scorebord.Opacity = 100
        Application.DoEvents()
        Scorebord.TopMost = False

    End Sub
    ''' <summary>
    ''' Raises this form to the front with the same TopMost toggle, then disposes Scorebord.
    ''' </summary>
    Friend Sub SetSpelersOnTop()

        Application.DoEvents()
        Opacity = 100
        Application.DoEvents()
        TopMost = True

        Application.DoEvents()
        TopMost = False
        Scorebord.Dispose()
        ' Under Mono no control has the keyboard once the board is gone: the list takes it back.
        Focus()

    End Sub

    ''' <summary>
    ''' The values match the Win32 SetThreadExecutionState flags. ES_CONTINUOUS is the high bit,
    ''' which is negative as an Integer.
    ''' </summary>
    Private Enum EXECUTION_STATE As Integer
        ES_SYSTEM_REQUIRED = &H1
        ES_DISPLAY_REQUIRED = &H2
        ES_CONTINUOUS = &H80000000
    End Enum

    ''' <summary>
    ''' One-shot: SingleKeyPressed is cleared once the interval after a key press has passed.
    ''' </summary>
    Private Sub DubbelClickTime_Tick(sender As Object, e As EventArgs) Handles DubbelClickTime.Tick
        DubbelClickTime.Stop()
        SingleKeyPressed = False
    End Sub
    ''' <summary>
    ''' Resets all colours to white and trims each name, then compares it with all twenty-nine other
    ''' boxes. The first duplicate pair turns yellow, and its name is shown in the dialog with
    ''' TextMode set. Rows after that pair keep their old colour and untrimmed text.
    ''' </summary>
    Friend Sub CheckDoubleNames()
        BackColorA = False
        For I = 1 To 30

            Labelstring = "Label" + I.ToString
            Labelbox = CType(Controls(Labelstring), Label)
            Labelnummerstring = "LabelN" + I.ToString
            LabelNr = CType(Controls(Labelnummerstring), Label)

            Ttextboxstring = "textBox" + I.ToString
            TtextBox = CType(Controls(Ttextboxstring), TextBox)

            TTSPBoxstring = "TSP" + I.ToString
            TTSPbox = CType(Controls(TTSPBoxstring), TextBox)
            TtextBox.BackColor = Color.White
            Labelbox.BackColor = Color.White
            TtextBox.Text = TtextBox.Text.TrimStart()
            TtextBox.Text = TtextBox.Text.TrimEnd()
            ' The pairwise check runs while no duplicate is known (DubbeleNaam False), as in
            ' CheckLijst; the first pair found sets DubbeleNaam and ends the check.
            If Not DubbeleNaam Then
                DubbeleNaam = False
                For Y = 1 To 30
                    If Not I = Y Then
                        Ttextboxstring2 = "textBox" + Y.ToString
                        TtextBox2 = CType(Controls(Ttextboxstring2), TextBox)
                        ' Names differing only in letter case count as equal, and empty boxes
                        ' never match.
                        If UCase(TtextBox.Text) = UCase(TtextBox2.Text) And Not TtextBox.Text = "" Then
                            TextMode = True
                            DubbeleNaam = True
                            Dialog2.Label1.Text = "Identieke spelersnamen"
                            Dialog2.Label2.Text = TtextBox2.Text
                            TtextBox.BackColor = Color.Yellow
                            TtextBox2.BackColor = Color.Yellow
                            Dialog2.ShowDialog()
                            Dialog2.Dispose()
                            TopMost = True
                            Application.DoEvents()
                            TopMost = False
                            Exit Sub
                        End If
                    End If
                Next
            End If


        Next
    End Sub
    ''' <summary>
    ''' WifiConnected becomes True as soon as one interface's current connection yields an SSID,
    ''' built from the first SSIDLength bytes as ASCII. Any exception ends the scan, and the flag
    ''' keeps whatever value it had reached.
    ''' </summary>
    Friend Sub CheckWifi()
        WifiConnected = False
        Try
            Dim client As New NativeWifi.WlanClient
            Dim connectedSSIDs As New ObjectModel.Collection(Of String)
            For Each wlanIface As NativeWifi.WlanClient.WlanInterface In client.Interfaces
                Dim ssid As NativeWifi.Wlan.Dot11Ssid = wlanIface.CurrentConnection.wlanAssociationAttributes.dot11Ssid
                connectedSSIDs.Add(New String(System.Text.Encoding.ASCII.GetChars(ssid.SSID, 0, CInt(ssid.SSIDLength))))
                For Each item In connectedSSIDs
                    WifiConnected = True

                Next
            Next
        Catch
        End Try
    End Sub

End Class
