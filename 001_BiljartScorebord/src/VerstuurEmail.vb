' Sends either one match result or a totals report by email from the scoreboard, after checking
' the data, the internet connection, the stored SMTP settings and the server port. At each click,
' the settings and a stored password are read from files into form-level fields. A MailMessage
' with two attachments and a text body is then built and handed to SmtpClient, and the sender is
' always added as a recipient. SendTotal is read at load and at every click; it chooses between
' the totals data on TotalenScherm and the result data on Uitslagen, and it sets the button
' labels. Failures are shown in the FoutMelding or EmailWarning dialogs before the handler
' returns, and Option Compare Text makes every string comparison with = case-insensitive.
Option Compare Text
Imports System.Runtime.InteropServices
Imports System.Net.Mail
Imports System.Threading
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The Versturen button text also holds state: after a successful send it reads "Email is
''' verzonden", and the click handler checks for that label before doing anything else.
''' </summary>
Public Class VerstuurEmail
    ' Deze module wordt opgestart als er een uitslag wordt verzonden 
    ' Hier kan tevens de instellingen voor verzenden van een email worden gedaan

    ' Declareren van API; deze worden gebruikt om de internetstatus op te vragen
    Private Declare Function InternetGetConnectedState Lib "wininet" (ByRef conn As Long, ByVal val As Long) As Boolean
    ' API voor het verplaatsen van de muis naar een positie. Deze voert geen click uit
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer

    Private WedstrijdBladenOpslagMap As String = Spelers.Wedstrijdbladenmap & Spelers.SpelsoortNaam & "\" & Uitslagen.ComboBox1.Text & "\"
    ''' <summary>
    ''' True sends the totals from TotalenScherm and False sends the single result from Uitslagen;
    ''' the caller sets it before the form is shown.
    ''' </summary>
    Friend SendTotal As Boolean = False
    ''' <summary>
    ''' SSLon and Poort are overwritten from the settings file at each click, and a port that reads
    ''' as 0 becomes 25.
    ''' </summary>
    Friend SSLon As Boolean = False
    Friend Poort As Short = 0
    Private WWoord As String = "" ' Wachtwoord email
    Private SMTPServer As String = ""
    Private Afzender As String = ""
    ''' <summary>
    ''' Slots 2 to 8 are filled from the settings file, and slot 1 is set to the sender just before
    ''' sending, so a mail can have up to eight addresses.
    ''' </summary>
    Private Email(8) As String
    Private UitslagVerzonden As Boolean = False
    ''' <summary>
    ''' Taken from Emailsettings.Dnr after GetPNR and passed with WWoord to AES_Decrypt when the
    ''' credentials are built.
    ''' </summary>
    Private Drinf As String = ""
    Private EVersie As String
    Private Dosend As Boolean = False
    Private Bticks As Byte = 0
    Private Noclick As Boolean = False

    Private Sub VerstuurEmail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Every size is scaled by Spelers.Verhh; for example, 1.5 gives a font size of Floor(45) =
        ' 45, a Versturen top and left of 15 and a button height of 81.
        Me.Width *= Spelers.Verhh
        Cursor = Spelers.cur
        Dim h As Integer = Math.Floor(30 * Spelers.Verhh)
        With Versturen
            .Top = 10 * Spelers.Verhh
            .Left = .Top
            .Width = Width - 20 * Spelers.Verhh
            .Height = 54 * Spelers.Verhh
            .Font = New Font(Versturen.Font.Name, h, FontStyle.Regular)
            .Cursor = Spelers.cur
            If SendTotal Then
                .Text = "Totaal versturen"
            Else
                .Text = "Uitslag versturen"
            End If
        End With
        With Sluiten
            .Top = Versturen.Bottom + 10 * Spelers.Verhh
            .Left = Versturen.Left
            .Width = Versturen.Width
            .Height = Versturen.Height
            .Font = Versturen.Font
            .Cursor = Spelers.cur
        End With

        With EmailConfig
            ' EmailConfig sits 100 scaled units below Sluiten and is centred horizontally; the
            ' form height then ends 5 scaled units below it.
            .Top = Sluiten.Bottom + 100 * Spelers.Verhh
            .Width = 150 * Spelers.Verhh
            .Left = (Width / 2) - (EmailConfig.Width / 2)
            .Height = 25 * Spelers.Verhh
            .Font = New Font(EmailConfig.Font.Name, EmailConfig.Font.Size * Spelers.Verhh, FontStyle.Regular)
            .Cursor = Spelers.cur
        End With
        Height = EmailConfig.Bottom + 5 * Spelers.Verhh
        ' Centres the form on the screen size held in Spelers.ResH and ResV; a 1920-wide screen
        ' and a 600-wide form give Left = 660.
        Left = Spelers.ResH / 2 - Width / 2
        Top = Spelers.ResV / 2 - Height / 2
        ' The screen position is computed from the form's Left and Top plus Sluiten's client-area
        ' bottom, so the pointer lands beside the close button.
        SetCursorPos(Left + Width / 2, Top + Sluiten.Bottom + Sluiten.Height / 2)

    End Sub

    Private Sub EmailConfig_Click(sender As Object, e As EventArgs) Handles EmailConfig.Click
        ' The settings dialog is modal; disposing the default instance makes the next click open a
        ' fresh one.
        Emailsettings.ShowDialog()
        Emailsettings.Dispose()
    End Sub

    Private Sub Sluiten_Click(sender As Object, e As EventArgs) Handles Sluiten.Click
        Close()
    End Sub

    Private Sub Versturen_Click(sender As Object, e As EventArgs) Handles Versturen.Click
        ' Hier wordt alles gedaan m.b.t. het verzenden van uitslagen
        If Versturen.Text = "Email is verzonden" Then
            If SendTotal Then
                Versturen.Text = "Totaal versturen"
            Else
                Versturen.Text = "Uitslag versturen"
            End If

            Versturen.BackColor = Color.Yellow
            Exit Sub
        End If
        Dim Verzend As String = Versturen.Text
        ' And binds tighter than Or, so this fails when totals are chosen with fewer than 5
        ' characters of totals text, when Uitslagen.Openfile is missing or when Uitslagen.Noresult
        ' is set; the last two apply in totals mode as well.
        If SendTotal And TotalenScherm.TextBox1.TextLength < 5 Or Not File.Exists(Uitslagen.Openfile) Or Uitslagen.Noresult Then
            FoutMelding.Width = 400
            If SendTotal Then
                FoutMelding.Label1.Text = "Data is niet volledig"
            Else
                FoutMelding.Label1.Text = "Geen uitslag gevonden"
            End If
            ' Opacity 0 hides this form while the modal message is up, and the form is made
            ' visible again afterwards.
            Opacity = 0
            FoutMelding.ShowDialog()
            FoutMelding.Dispose()
            Versturen.BackColor = Color.Yellow
            If SendTotal Then
                Versturen.Text = "Totaal versturen"
            Else
                Versturen.Text = "Uitslag versturen"
            End If
            Opacity = 100
            Exit Sub
        Else
            ' Check op internet-verbinding
            Versturen.BackColor = Color.Aqua
            Versturen.Text = "Bezig met verbinden..."
            ' DoEvents repaints the button with the new text before the blocking ping runs.
            Application.DoEvents()
            Try
                ' Only an exception from Ping leads to the no-internet message and an early exit.
                My.Computer.Network.Ping("www.microsoft.com")
            Catch
                FoutMelding.Width = 1030
                FoutMelding.Label1.Text = "Geen internet verbinding!"
                Opacity = 0
                FoutMelding.ShowDialog()
                FoutMelding.Dispose()
                Opacity = 100
                If SendTotal Then
                    Versturen.Text = "Totaal versturen"
                Else
                    Versturen.Text = "Uitslag versturen"
                End If
                Versturen.BackColor = Color.Yellow
                Exit Sub
            End Try
        End If

        Noclick = True ' om te voorkomen dat er tweemaal start
        ' Email_configuratie
        Dim Emdat As String = Spelers.SettingMap & "Email_Settings.dat"

        ' GetPNR has to run first so that Dnr holds a value when it is copied.
        Emailsettings.GetPNR() ' krijgt nummer terug van Drinf
        Drinf = Emailsettings.Dnr

        ' With no settings file the fields keep whatever they held before, which is blank on the
        ' first click, so the sender check below stops the send.
        If System.IO.File.Exists(Emdat) Then
            Try
                Using sw As New StreamReader(Emdat)
                    ' Version V3 lays the file out as server, sender, port, an SSL flag, then
                    ' seven addresses; any other version leaves the fields as they were.
                    EVersie = sw.ReadLine()
                    If EVersie = "V3" Then
                        SMTPServer = sw.ReadLine()
                        Afzender = sw.ReadLine()
                        ' Val reads the leading number, so "587" gives 587 while a blank or text
                        ' line gives 0 and so 25; a value above 32767 cannot fit the Short, and
                        ' the empty Catch then stops reading.
                        Poort = Val(sw.ReadLine())
                        If Poort = 0 Then Poort = 25
                        ' Only a line reading SSL (in any case, under Option Compare Text) turns
                        ' SSL on.
                        If sw.ReadLine() = "SSL" Then ' poort 465
                            SSLon = True
                        Else
                            SSLon = False
                        End If
                        For i = 2 To 8
                            Email(i) = sw.ReadLine
                        Next
                    End If
                End Using
                ' The password is kept in its stored form and is decrypted only when the
                ' credentials are built; any read error in this block is ignored, leaving the
                ' fields read so far.
                Using swe As New StreamReader(Spelers.Crmp & "4kxfkfh6xn")
                    WWoord = swe.ReadLine
                End Using
            Catch
            End Try
        End If
        If Afzender = "" Then
            FoutMelding.Width = 1030
            FoutMelding.Label1.Text = "Geen afzender, mail is niet verstuurd!"
            Opacity = 0
            FoutMelding.ShowDialog()
            FoutMelding.Dispose()
            Opacity = 100
            If SendTotal Then
                Versturen.Text = "Totaal versturen"
            Else
                Versturen.Text = "Uitslag versturen"
            End If
            Versturen.BackColor = Color.Orange
            Noclick = False
            Exit Sub
        ElseIf Not SSLon And Not Poort = 25 Then
            EmailWarning.Label1.Text = "Beveiligde verbinding (SSL) niet ingeschakeld!"
            EmailWarning.Label2.Text = "Email is niet verstuurd."
            EmailWarning.ShowDialog()
            EmailWarning.Dispose()
            Versturen.BackColor = Color.Yellow
            Noclick = False
            Exit Sub
        ElseIf SSLon And Poort = 25 Then
            Opacity = 0
            EmailWarning.Label1.Text = "Beveiligde verbinding (SSL) kan niet met poortnummer 25!"
            EmailWarning.Label2.Text = "Email is niet verstuurd."
            EmailWarning.ShowDialog()
            EmailWarning.Dispose()
            Opacity = 100
            Versturen.BackColor = Color.Yellow
            If SendTotal Then
                Versturen.Text = "Totaal versturen"
            Else
                Versturen.Text = "Uitslag versturen"
            End If
            Noclick = False
            Exit Sub
        End If

        ' Start verzenden
        Application.DoEvents()
        ' Blocks the UI thread for three seconds before the connection test.
        Thread.Sleep(3000) ' geeft scorebord wat ruimte

        '------------------------------------------------------------------------------------

        ' SendMail SSL
        Dim vvv As Boolean = True
        ' Tests only whether the server accepts a TCP connection on the port; the socket is closed
        ' at once, and any failure leads to a message that names the port.
        Using Tcp As New TcpClient
            Try
                Tcp.Connect(SMTPServer, Poort) ' TCP/IP server connectie
                Application.DoEvents()
            Catch ex As Exception
                vvv = False
            End Try
            Tcp.Close()
        End Using

        If vvv = False Then
            FoutMelding.Width = 1030
            FoutMelding.Label1.Text = "SMTP-Server op poort " & Poort & " niet gevonden"
            Opacity = 0
            FoutMelding.ShowDialog()
            FoutMelding.Dispose()
            Opacity = 100
            If SendTotal Then
                Versturen.Text = "Totaal versturen"
            Else
                Versturen.Text = "Uitslag versturen"
            End If
            Versturen.BackColor = Color.Yellow
            Noclick = False
            Exit Sub
        End If
        '------------
        Versturen.BackColor = Color.White
        Versturen.Text = "Bezig met versturen..."
        Application.DoEvents()

        ' Host, port and SSL come straight from the fields loaded from the settings file.
        Dim SmtpMail As New System.Net.Mail.SmtpClient()

        SmtpMail.Host = SMTPServer
        SmtpMail.Port = Val(Poort)
        If SSLon Then
            SmtpMail.EnableSsl = True
        Else
            SmtpMail.EnableSsl = False
        End If

        Dim repc As String
        Dim Att As System.Net.Mail.Attachment

        Dim A3 As String = ""

        ' Samenstelling bericht, laatste versie; incl. enter in string
        If SendTotal Then
            ' In totals mode Att is TotalenScherm's Excel file, and the text copy written below is
            ' attached further on; in result mode the text file becomes Att and the Excel result
            ' file is added. Each mode sends two attachments.
            Att = New System.Net.Mail.Attachment(TotalenScherm.ExcelSendFile)
            repc = vbCrLf & vbTab & "Clubnaam: " & Spelers.Club & vbCrLf & vbTab & "Wedstrijddatum : " & Uitslagen.ComboBoxText & "      Totalen " & Spelers.SpelsoortNaam & vbCrLf & vbCrLf & TotalenScherm.TextBox1.Text
            ' Non-breaking spaces (ChrW 160) in the screen text become ordinary spaces in the
            ' written file.
            repc = repc.Replace(ChrW(160), " ")
            Spelers.SetAttribNormal(Spelers.TempMap & Spelers.SpelsoortNaam & " totalen " & Uitslagen.ComboBoxText & ".txt")

            Application.DoEvents()
            Try
                Using sw As New StreamWriter(Spelers.TempMap & Spelers.SpelsoortNaam & " totalen " & Uitslagen.ComboBoxText & ".txt")
                    sw.Write(repc)
                End Using
            Catch
            End Try
            A3 = TotalenScherm.TextBox1.Text
            A3 = A3.Replace(ChrW(160), " ")

        Else
            repc = vbCrLf & vbTab & "Clubnaam: " & Spelers.Club & vbCrLf & vbTab & "Wedstrijddatum : " & Uitslagen.ComboBoxText & " " & Spelers.SpelsoortNaam & vbCrLf & vbCrLf & Uitslagen.TextBox1.Text
            repc = repc.Replace(ChrW(160), " ")
            Spelers.SetAttribNormal(Spelers.TempMap & Spelers.SpelsoortNaam & " " & Uitslagen.ComboBoxText & ".txt")
            Application.DoEvents()
            Try
                Using sw As New StreamWriter(Spelers.TempMap & Spelers.SpelsoortNaam & " " & Uitslagen.ComboBoxText & ".txt")
                    sw.Write(repc)
                End Using
            Catch
            End Try
            A3 = Uitslagen.TextBox1.Text
            A3 = A3.Replace(ChrW(160), " ")
            ' The Attachment opens the file written just above, so it has to come after the write.
            Att = New System.Net.Mail.Attachment(Spelers.TempMap & Spelers.SpelsoortNaam & " " & Uitslagen.ComboBoxText & ".txt")
        End If

        Dim mail As New MailMessage
        ' Uitslag(en) als bijlage meesturen
        If Not SendTotal Then
            mail.Attachments.Add(New Attachment(Uitslagen.ExcelUitslagbestand))
        Else
            mail.Attachments.Add(New Attachment(Spelers.TempMap & Spelers.SpelsoortNaam & " totalen " & Uitslagen.ComboBoxText & ".txt"))
        End If

        mail.From = New System.Net.Mail.MailAddress(Afzender)
        ' The sender always gets a copy; slot 1 is never loaded from the file.
        Email(1) = Afzender
        For i = 1 To 8 ' Email(0) is niet gebruikt; maar is toch toegevoegd
            If Not Email(i) = "" Then
                Dosend = True
                ' An address that is not valid is skipped, as the settings screen drops it.
                Try
                    mail.To.Add(Email(i))
                Catch ex As FormatException
                End Try
            End If
        Next
        Application.DoEvents()
        ' Samenstelling verzend bericht
        If SendTotal Then
            ' A selection of "Totaal" gives the all-matches subject with Spelers.BestandsDatum;
            ' any other selection is used as the match date in the subject and body.
            Dim bnd As String = TotalenScherm.ComboBox1.Text.Trim(" ")
            If bnd = "Totaal" Then
                mail.Subject = "Uitslagen totaal alle wedstrijden " & Spelers.Club & " " & Spelers.BestandsDatum
                mail.Body = "Clubnaam: " & Spelers.Club & vbCrLf & vbCrLf & vbTab & "In bijlage het totaal van  alle wedstrijden " & Spelers.SpelsoortNaam & " op " & Spelers.BestandsDatum & vbCrLf & vbCrLf & TotalenScherm.ExcelString
            Else
                mail.Subject = "Uitslagen totaal wedstrijden " & Spelers.Club & " van " & bnd
                mail.Body = "Clubnaam: " & Spelers.Club & vbCrLf & vbCrLf & vbTab & "In bijlage het totaal van " & Spelers.SpelsoortNaam & " gespeeld op " & bnd & vbCrLf & vbCrLf & TotalenScherm.ExcelString
            End If
        Else
            mail.Subject = "Uitslag wedstrijden " & Spelers.Club & " van " & Uitslagen.ComboBoxText
            mail.Body = "Clubnaam: " & Spelers.Club & vbCrLf & vbCrLf & vbTab & "In bijlage de uitslagen van " & Spelers.SpelsoortNaam & " van " & Uitslagen.ComboBoxText & vbCrLf & vbCrLf & A3
        End If
        ' Att is added after the other attachment, so it is second in the list.
        mail.Attachments.Add(Att)

        Dim geenafz As Boolean = False
        '---------------------------------

        SmtpMail.Credentials = New NetworkCredential(Afzender, Emailsettings.AES_Decrypt(WWoord, Drinf))
        ' Credentials are built just before the send and cleared after success and in the error
        ' handler.
        Try
            ' Send is synchronous, so the form stays unresponsive until the server answers or
            ' fails.
            SmtpMail.Send(mail) ' start verzenden
            UitslagVerzonden = True

            SmtpMail.Credentials = Nothing
            Thread.Sleep(2000)
        Catch exc As SmtpException
            ' VERWIJDER ALLES EN SLUIT AF!
            Try
                ' Both temp text files are deleted before any message is shown; the success path
                ' deletes them further down.
                If File.Exists(Spelers.TempMap & Spelers.SpelsoortNaam & " " & Uitslagen.ComboBoxText & ".txt") Then
                    System.IO.File.Delete(Spelers.TempMap & Spelers.SpelsoortNaam & " " & Uitslagen.ComboBoxText & ".txt")
                End If
            Catch
            End Try
            Try
                If File.Exists(Spelers.TempMap & Spelers.SpelsoortNaam & " totalen " & Uitslagen.ComboBoxText & ".txt") Then
                    System.IO.File.Delete(Spelers.TempMap & Spelers.SpelsoortNaam & " totalen " & Uitslagen.ComboBoxText & ".txt")
                End If
            Catch
            End Try
            ' Geef drie mogelijkheden; Drie losse meldingen terug
            SmtpMail.Credentials = Nothing

            Dim wwbe As Boolean = False
            ' Errors are sorted by the text of exc.Message and checked in order, and the first
            ' match shows its warning and returns. For "5.1.0", the text chosen depends on SSL,
            ' then on port 25, then on anything else.
            If InStr(exc.Message, "5.1.0") > 0 Then ' afzender, ww .dat of email adres ongeldig
                If SSLon Then
                    EmailWarning.Label1.Text = "Email van de afzender is ongeldig of fout in wachtwoord!"
                    EmailWarning.Label2.Text = "Uitslag is niet verstuurd."
                    EmailWarning.ShowDialog()
                    Versturen.Text = "Uitslag versturen"
                    Versturen.BackColor = Color.Yellow
                    Noclick = False
                    SmtpMail.Dispose()
                    mail.Attachments.Dispose()
                    mail.Dispose()
                    Exit Sub
                ElseIf Poort = 25 Then
                    EmailWarning.Label1.Text = "Email van de afzender is ongeldig of is niet van een internet provider!"
                    EmailWarning.Label2.Text = "Uitslag is niet verstuurd."
                    Opacity = 0
                    EmailWarning.ShowDialog()
                    EmailWarning.Dispose()
                    Opacity = 100
                    Versturen.Text = "Uitslag versturen"
                    Versturen.BackColor = Color.Yellow
                    Noclick = False
                    SmtpMail.Dispose()
                    mail.Attachments.Dispose()
                    mail.Dispose()
                    Exit Sub
                Else
                    EmailWarning.Label1.Text = "Afzender of wachtwoord is ongeldig of beveiligde verbinding niet ingeschakeld!"
                    EmailWarning.Label2.Text = "Uitslag is niet verstuurd."
                    Opacity = 0
                    EmailWarning.ShowDialog()
                    EmailWarning.Dispose()
                    Opacity = 100
                    If SendTotal Then
                        Versturen.Text = "Totaal versturen"
                    Else
                        Versturen.Text = "Uitslag versturen"
                    End If
                    UitslagVerzonden = False
                    mail.Attachments.Dispose()
                    mail.Dispose()
                    Versturen.Text = "Uitslag versturen"
                    Versturen.BackColor = Color.Yellow
                    Noclick = False
                    SmtpMail.Dispose()
                    mail.Attachments.Dispose()
                    mail.Dispose()
                    Exit Sub
                End If
            End If
            ' geenafz is False throughout this handler, so this branch depends only on the message
            ' mentioning sending or a recipient without a "5.1.1" code.
            If Not geenafz And InStr(exc.Message, "5.1.1") = 0 And (InStr(exc.Message, "verzenden") > 0 Or InStr(exc.Message, "send") > 0 Or InStr(exc.Message, "recipient") > 0) Then
                EmailWarning.Label1.Text = "Email van afzender is ongeldig of beveiligde verbinding niet ingeschakeld!"
                EmailWarning.Label2.Text = "Email is niet verstuurd."
                EmailWarning.ShowDialog()
                wwbe = True
                Versturen.Text = "Uitslag versturen"
                Versturen.BackColor = Color.Yellow
                Noclick = False
                SmtpMail.Dispose()
                mail.Attachments.Dispose()
                mail.Dispose()
                Exit Sub
            End If

            ' The text told to the user here is that the sender received the mail while one or
            ' more other addresses were refused.
            If InStr(exc.Message, "5.5.0") > 0 Or InStr(exc.Message, "5.1.1") > 0 Then ' een onjuiste email, soporteert afzender geen overige, maar afzender wel
                Thread.Sleep(2000)
                EmailWarning.ShortText = True
                EmailWarning.Label1.Text = "Email is verstuurd naar de afzender"
                EmailWarning.Label2.Text = "1 of meer van de overige emailadressen zijn ongeldig"
                Opacity = 0
                EmailWarning.ShowDialog()
                EmailWarning.Dispose()
                Opacity = 100
                Versturen.Text = "Uitslag versturen"
                Versturen.BackColor = Color.Yellow
                Noclick = False
                SmtpMail.Dispose()
                mail.Attachments.Dispose()
                mail.Dispose()
                Exit Sub
            End If
            ' wwbe is set only in the branch above, which returns, so here only the status code
            ' decides.
            If exc.StatusCode = SmtpStatusCode.GeneralFailure And Not wwbe Then ' verkeerde email adres in 'email' en 'selecteer email'
                If SSLon Then
                    EmailWarning.ShortText = True
                    EmailWarning.Label1.Text = "Beveiligde verbinding op poort 25 staat aan"
                    EmailWarning.Label2.Text = "of fout in afzender of in alle andere emailadressen!"
                    EmailWarning.ShowDialog()
                    EmailWarning.Dispose()
                    Versturen.Text = "Uitslag versturen"
                    Versturen.BackColor = Color.Yellow
                    Noclick = False
                    SmtpMail.Dispose()
                    mail.Attachments.Dispose()
                    mail.Dispose()
                    Exit Sub
                Else
                    EmailWarning.ShortText = True
                    EmailWarning.Label1.Text = "Fout in het emailadres van de afzender"
                    EmailWarning.Label2.Text = " of alle andere emailadressen!"
                    EmailWarning.ShowDialog()
                    EmailWarning.Dispose()
                    Versturen.Text = "Uitslag versturen"
                    Versturen.BackColor = Color.Yellow
                    Noclick = False
                    SmtpMail.Dispose()
                    mail.Attachments.Dispose()
                    mail.Dispose()
                    Exit Sub
                End If
            Else
                ' Unmatched SMTP errors fall through with UitslagVerzonden False, and after the
                ' cleanup below the "niet verzonden" message is shown.
                EmailWarning.Dispose()
                Opacity = 100
                UitslagVerzonden = False
            End If
        End Try

        ' Disposing the attachments releases their files, so the temp text files can be deleted
        ' next.
        SmtpMail.Dispose()
        mail.Attachments.Dispose()
        mail.Dispose()
        '---------

        Try
            If File.Exists(Spelers.TempMap & Spelers.SpelsoortNaam & " " & Uitslagen.ComboBoxText & ".txt") Then
                System.IO.File.Delete(Spelers.TempMap & Spelers.SpelsoortNaam & " " & Uitslagen.ComboBoxText & ".txt")
            End If
        Catch
        End Try
        Try
            If File.Exists(Spelers.TempMap & Spelers.SpelsoortNaam & " totalen " & Uitslagen.ComboBoxText & ".txt") Then
                System.IO.File.Delete(Spelers.TempMap & Spelers.SpelsoortNaam & " totalen " & Uitslagen.ComboBoxText & ".txt")
            End If
        Catch
        End Try
        ' Einde ----------------------------------------------------

        If UitslagVerzonden Then
            ' On success the button stays enabled, and its label switches the next click into the
            ' reset branch at the top of the handler.
            Versturen.BackColor = Color.Aqua
            Versturen.Text = "Email is verzonden"
            Application.DoEvents()
            UitslagVerzonden = True
            Versturen.Enabled = True
        Else
            ' Reached when the send failed without matching any of the handled error texts.
            Opacity = 0
            FoutMelding.Width = 400
            FoutMelding.Label1.Text = "Email is niet verzonden"
            FoutMelding.ShowDialog()
            FoutMelding.Dispose()
            Opacity = 100
            Versturen.BackColor = Color.Yellow
            If SendTotal Then
                Versturen.Text = "Totaal versturen"
            Else
                Versturen.Text = "Uitslag versturen"
            End If
        End If
        Noclick = False

    End Sub

End Class
