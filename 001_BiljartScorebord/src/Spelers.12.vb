' Handles closing and restarting of the player list form and checks its thirty rows of names and
' points. On a real program close, the closing handler turns each discipline's match file for the
' current date into a semicolon-separated file under Excel\Uitslagen. It writes that file once and
' marks it read-only, may send mail, and then sets attributes on the stored match and settings
' files. On any close that goes ahead, it saves the sound volume, restores the PC volume, mute and
' Num Lock, and may hand over to PCAfsluiten. HerstartTimer_Tick sets the shared flags so that the
' closing handler takes the restart path before Application.Restart. Option Compare Text makes
' every "=" and Select Case string test in this file case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Threading.Thread

Partial Public Class Spelers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' There are three paths. With ProgrammaRestart set, only the sound and Num Lock restore and
    ''' the optional shutdown run. Without Programclose, the close is refused. Otherwise all ten
    ''' discipline folders are exported before the restore.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ExcelfileO As String

        If Not ProgrammaRestart Then
            If Not Programclose Then
                ' The caret goes to the end of TextBox1 with nothing selected, so after the
                ' dialog, typing continues where the text ends.
                TextBox1.Select(TextBox1.TextLength, 0)
                Me.TopMost = True
                ' Cancel is set before the modal dialog, so the form stays open whatever the
                ' dialog returns.
                e.Cancel = True
                Dialog1.KeepOntop = True
                Dialog1.Label1.Text = "Scorebord afsluiten door de muis in de linkeronderhoek te plaatsen"
                Dialog1.ShowDialog()
                ' Disposing the default instance makes the next use of Dialog1 create a fresh
                ' form.
                Dialog1.Dispose()
                TextBox1.Focus()
                Exit Sub
            Else

                ' Slots 1 to 10 are refilled on each close, and slot 0 is unused. The order must
                ' match the indexes in SetUsed. Slot 9 takes its name from AndereLijstNaam.
                Disiplines(1) = "Klein-Vrijspel"
                Disiplines(2) = "Klein-Band"
                Disiplines(3) = "Klein-Kader"
                Disiplines(4) = "Klein-Drieband"
                Disiplines(5) = "Matchtafel-Vrijspel"
                Disiplines(6) = "Matchtafel-Band"
                Disiplines(7) = "Matchtafel-Kader"
                Disiplines(8) = "Matchtafel-Drieband"
                Disiplines(9) = AndereLijstNaam
                Disiplines(10) = "Sets"

                Dim FileString As String
                Dim Hpnt As Boolean
                Dim ttext As Boolean
                Dim LineTeller As Integer
                Dim FirstWord As String
                Dim FileOpslag As String
                Dim FileText As String
                Dim BeurtTeller As String
                Dim Speler1Score As String
                Dim Speler2Score As String
                Dim Spelers1Beurt As String
                Dim Spelers2Beurt As String
                Dim FirstTime As Boolean
                Dim ExcelfileString As String
                Dim DisiplineNr As Integer

                ' The loop test comes after the increment, so DisiplineNr runs from 1 through 10.
                DisiplineNr = 1
                Do
                    FileString = ""
                    ExcelfileString = ""
                    LineTeller = 0
                    FirstWord = ""
                    BeurtTeller = ""
                    Speler1Score = ""
                    Speler2Score = ""
                    Spelers1Beurt = ""
                    Spelers2Beurt = ""
                    FirstTime = False
                    ' SetUsed depends only on SpelsoortNaam, so every pass sets the same single
                    ' flag.
                    SetUsed()
                    ' For example, with discipline 6 the file
                    ' WedstrijdOpslagMap\Matchtafel-Band\<WedstrijdDatum> is read and
                    ' WedstrijdOpslagMap\Excel\Uitslagen\Matchtafel-Band\<ExcelOpslagFile> is
                    ' written.
                    ExcelfileO = WedstrijdOpslagMap + "Excel\Uitslagen\" + Disiplines(DisiplineNr) + "\" + ExcelOpslagFile
                    FileOpslag = WedstrijdOpslagMap + Disiplines(DisiplineNr) + "\" + WedstrijdDatum
                    ' The output folder is created only when there is a source file to export.
                    If File.Exists(FileOpslag) And Not Directory.Exists(WedstrijdOpslagMap + "Excel\Uitslagen\" + Disiplines(DisiplineNr)) Then Directory.CreateDirectory(WedstrijdOpslagMap + "Excel\Uitslagen\" + Disiplines(DisiplineNr))
                    ' An existing export is never rewritten, so a second close on the same day
                    ' skips that discipline.
                    If File.Exists(FileOpslag) And Not File.Exists(ExcelfileO) Then

                        Try
                            ' Hpnt and ttext are re-armed by each match header. They make the
                            ' first cell of the next rows 3 and 4 take the player parts parsed
                            ' from a score field instead of the field's own text.
                            Hpnt = False
                            ttext = False
                            Using FileReader As StreamReader = New StreamReader(FileOpslag)
                                Do While FileReader.Peek > -1
                                    FileText = FileReader.ReadLine
                                    LineTeller += 1
                                    ' The match header is recognised when characters two to eleven
                                    ' read "Wedstrijd" followed by a no-break space. A line of
                                    ' ten characters or fewer leaves FirstWord at its previous
                                    ' value.
                                    If FileText.Length > 10 Then FirstWord = FileText.Substring(1, 10)
                                    If FirstWord = "Wedstrijd" & ChrW(160) Then
                                        Spelers1Beurt = ""
                                        Spelers2Beurt = ""
                                        Speler1Score = ""
                                        Speler2Score = ""
                                        If Not FirstTime Then ExcelfileString &= "Clubnaam;" & Club & vbNewLine & "Speelwijze;" & Disiplines(DisiplineNr) & vbNewLine & "Wedstrijddatum;" & BestandsDatum & ";" & vbNewLine & vbNewLine
                                        Dim LineS() As String

                                        ' The header contains a no-break space, so LineS(1) always
                                        ' exists. For example, a header with "Wedstrijd", a
                                        ' no-break space and " 3" produces the row "Wedstrijd;3".
                                        LineS = FileText.Split(ChrW(160))
                                        LineS(1) = LineS(1).Trim(" ")
                                        ExcelfileString &= "Wedstrijd;" & LineS(1) & vbNewLine
                                        ' The header becomes row 0, so the lines after it count 1,
                                        ' 2, 3 and so on for the row tests below.
                                        LineTeller = 0
                                        Hpnt = True
                                        ttext = True
                                        Speler1Score = ""
                                        Speler2Score = ""
                                    End If

                                    ' FirstTime turns True after any line. The club, discipline
                                    ' and date block is therefore written only when the very first
                                    ' line of the file is a header.
                                    FirstTime = True
                                    If LineTeller > 0 Then

                                        ' Each tab-separated field becomes one output cell. Each
                                        ' field is also checked for a score field made of three
                                        ' no-break-space parts.
                                        Dim FileTekst As String() = FileText.Split(vbTab)
                                        For Each txt As String In FileTekst
                                            Dim txt2 As String() = txt.Split(ChrW(160))
                                            ' For example, "Jan", a no-break space, "  Piet", a
                                            ' no-break space and "25 - 30" give Jan and Piet (the
                                            ' first two characters are removed) with scores 25 and
                                            ' 30. A third part without "-" throws, which ends
                                            ' reading through the Catch below.
                                            If txt2.Length > 2 Then
                                                Spelers1Beurt = txt2(0)
                                                Spelers2Beurt = txt2(1)
                                                Spelers2Beurt = Spelers2Beurt.Remove(0, 2)
                                                Dim txt3 As String() = txt2(2).Split("-")
                                                txt3(0) = txt3(0).Trim(" ")
                                                txt3(1) = txt3(1).Trim(" ")
                                                Speler1Score = txt3(0)
                                                Speler2Score = txt3(1)
                                            End If
                                            ' No-break spaces become ordinary spaces and trailing
                                            ' padding is trimmed, so the cells carry clean text.
                                            txt = txt.Replace(ChrW(160), " ")
                                            txt = txt.TrimEnd(" ")
                                            If LineTeller = 3 Then
                                                If Hpnt Then
                                                    Hpnt = False
                                                    ExcelfileString &= Spelers1Beurt & ";"
                                                Else
                                                    ExcelfileString &= txt & ";"
                                                End If
                                            End If
                                            If LineTeller = 4 Then
                                                If ttext Then
                                                    ttext = False
                                                    ExcelfileString &= Spelers2Beurt & ";"
                                                Else
                                                    ExcelfileString &= txt & ";"
                                                End If
                                            End If
                                            ' Only row 2 passes this test, because row 1 and the
                                            ' header row 0 are left out. "Gem" gets an extra
                                            ' "Mpnt" cell after it.
                                            If LineTeller < 3 And LineTeller <> 1 Then
                                                If txt = "Gem" Then txt &= ";Mpnt"
                                                ExcelfileString &= txt & ";"
                                            End If
                                        Next
                                        ' The parsed score becomes the last cell of row 3 for
                                        ' player 1 and row 4 for player 2.
                                        If LineTeller = 3 Then ExcelfileString &= Speler1Score & ";"
                                        If LineTeller = 4 Then ExcelfileString &= Speler2Score & ";"
                                        ' Every line from row 2 onwards ends with a line break.
                                        ' Rows 5 and later write no cells, so each of them adds an
                                        ' empty line.
                                        If LineTeller <> 1 Then ExcelfileString &= vbNewLine
                                    End If
                                Loop
                            End Using
                        Catch ex As Exception

                        End Try
                        SetAttribNormal(ExcelfileO)
                        Application.DoEvents()
                        ' StreamWriter on a path creates the file, or overwrites it, as UTF-8.
                        ' Whatever was gathered before a read failure is still written.
                        Using FileWriter As StreamWriter = New StreamWriter(ExcelfileO)
                            FileWriter.Write(ExcelfileString)
                        End Using
                        If File.Exists(ExcelfileO) Then
                            File.SetAttributes(ExcelfileO, FileAttributes.ReadOnly)
                        End If
                    End If
                    DisiplineNr += 1
                Loop Until DisiplineNr = 11
                ' The jump skips mail, the popup, the attribute pass, the sound and Num Lock
                ' restore, and PCAfsluiten. The close still goes ahead because Cancel stays False.
                If ResNotokay Then GoTo EndFormClose
                If AutoMail And MailToSend Then
                    SendMailAtExits()
                End If
                Application.DoEvents()
                ' When DoNotClose is set, answering OK opens the email settings, cancels the close
                ' and shows AfsluitClicker again so the user can retry. Any other answer lets
                ' closing continue.
                If DoNotClose Then
                    DoNotClose = False
                    Dialog3.Width = 1100
                    Dialog3.Label1.Text = "Fout in Email configuratie, uitslagen zijn niet verzonden"
                    Dialog3.Label2.Text = "Email instellingen openen?"
                    Dialog3.ShowDialog()
                    If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                        Dialog3.Dispose()
                        Emailsettings.ShowDialog()
                        AfsluitClicker.BackColor = Color.Transparent
                        AfsluitClicker.Visible = True
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
                Popup.Width = 300
                Popup.Label1.Text = "Afsluiten"
                Application.DoEvents()
                Popup.ShowDialog()
                Popup.Dispose()
                Try


                    Application.DoEvents()
                    Dim MyFiles() As String
                    Dim Bestand As FileInfo
                    Dim mySettingFiles() As String

                    ' Assigning Attributes replaces every earlier flag. Desktop.ini and Icon.ico
                    ' are also hidden. If an exception occurs, the pass stops and the remaining
                    ' files keep their attributes.
                    MyFiles = Directory.GetFiles(WedstrijdOpslagMap, "*.*", SearchOption.AllDirectories)
                    ' Loop through each file
                    If MyFiles.Length > 0 Then
                        For CountNumber As Integer = 0 To MyFiles.Length - 1
                            Bestand = My.Computer.FileSystem.GetFileInfo(MyFiles(CountNumber))
                            If Not UCase(Bestand.Name) = UCase("Desktop.ini") And Not UCase(Bestand.Name) = UCase("Icon.ico") Then
                                Bestand.Attributes = FileAttributes.ReadOnly Or FileAttributes.System
                            Else
                                Bestand.Attributes = FileAttributes.ReadOnly Or FileAttributes.Hidden Or FileAttributes.System
                            End If
                        Next
                    End If

                    ' Every file under SettingMap, in all subfolders, becomes ReadOnly and System.
                    mySettingFiles = Directory.GetFiles(SettingMap, "*.*", SearchOption.AllDirectories)
                    ' Loop through each file

                    If mySettingFiles.Length > 0 Then
                        For CountNumber As Integer = 0 To mySettingFiles.Length - 1
                            Bestand = My.Computer.FileSystem.GetFileInfo(mySettingFiles(CountNumber))
                            Bestand.Attributes = FileAttributes.ReadOnly Or FileAttributes.System
                        Next
                    End If
                Catch

                End Try
            End If
        End If

        ' This block runs on the restart path and on the program-close path, but not after a
        ' refused close or the ResNotokay jump.
        Try
            Dim Gemutet As Boolean = False

            ' The mute state is read before SetVol changes anything, so the test further down
            ' compares the state the scoreboard left.
            If Getmute() Then Gemutet = True

            Application.DoEvents()
            ' The volume is clamped to 0 to 100 and saved as a single line in the extensionless
            ' file SettingMap\Volume.
            ScorebordSoundVolume = GetVol()
            If ScorebordSoundVolume < 0 Then ScorebordSoundVolume = 0
            If ScorebordSoundVolume > 100 Then ScorebordSoundVolume = 100
            SetAttribNormal(SettingMap & "Volume")
            Application.DoEvents()
            Using FileWriter As StreamWriter = New StreamWriter(SettingMap & "Volume")
                FileWriter.WriteLine(ScorebordSoundVolume)
            End Using
            Application.DoEvents()
            ' The scoreboard volume is saved first, then the variable is reused to hand
            ' PCSoundVolume to SetVol.
            ScorebordSoundVolume = PCSoundVolume
            SetVol()
            ' "And" binds tighter than "Or", so this reads as Muted Xor Gemutet. The single
            ' message is sent only when the current mute state differs from Muted.
            If Not Muted And Gemutet Or Muted And Not Gemutet Then
                Dim result As IntPtr
                result = SendMessageW(Me.Handle, MsgNo, Me.Handle, New IntPtr(VolMu))
            End If

            ' In Win32 GetKeyState results, bit 0 is the toggle and the sign bit means the key is
            ' held: 1 means on, 0 off, -127 on and held, -128 off and held. Num Lock is pressed
            ' once when its state differs from NumlockState, or when it is held while on.
            If (Not NumlockState And GetKeyState(VK_NUMLOCK) = 1) Or GetKeyState(VK_NUMLOCK) = -127 Or (NumlockState And (GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128)) Then
                keybd_event(VK_NUMLOCK, 0, 0, 0)
                keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
            End If

        Catch ex As Exception

        End Try
        ' Shown modal: the program ends with this form, so its timer must run the shutdown before Spelers closes.
        If ClosewindowsWhenClosed Then PCAfsluiten.ShowDialog()
' This is the target of the ResNotokay jump, placed after all restore steps.
EndFormClose:
    End Sub
    ''' <summary>
    ''' The current SpelsoortNaam is mapped to its slot in UsedDisiplines. An unknown name sets
    ''' nothing. AndereLijstNaam is compared at run time, and if it equals a fixed name, the first
    ''' matching Case wins.
    ''' </summary>
    Sub SetUsed()
        Select Case SpelsoortNaam
            Case "Klein-Vrijspel"
                UsedDisiplines(1) = True
                Exit Sub
            Case "Klein-Band"
                UsedDisiplines(2) = True
                Exit Sub
            Case "Klein-Kader"
                UsedDisiplines(3) = True
                Exit Sub
            Case "Klein-Drieband"
                UsedDisiplines(4) = True
                Exit Sub
            Case "Matchtafel-Vrijspel"
                UsedDisiplines(5) = True
                Exit Sub
            Case "Matchtafel-Band"
                UsedDisiplines(6) = True
                Exit Sub
            Case "Matchtafel-Kader"
                UsedDisiplines(7) = True
                Exit Sub
            Case "Matchtafel-Drieband"
                UsedDisiplines(8) = True
                Exit Sub
            Case AndereLijstNaam
                UsedDisiplines(9) = True
                Exit Sub
            Case "Sets"
                UsedDisiplines(10) = True
                Exit Sub

        End Select

    End Sub

    Public Sub HerstartTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles HerstartTimer.Tick

        ' The timer is stopped first, so no further tick fires while the modal popup is open.
        HerstartTimer.Stop()

        Application.DoEvents()

        Popup.Label1.Text = "Scorebord wordt herstart"
        Popup.BackColor = Color.Blue
        Popup.Tijd = 5000
        Popup.ShowDialog()
        Popup.Dispose()

        ' With ProgrammaRestart set, the closing handler skips export and mail and runs only the
        ' sound and Num Lock restore.
        ProgrammaRestart = True
        PreventClosing = False
        MailToSend = False
        AutoMatischeBackup = False
        AutoMail = False
        Programclose = True
        ' Opacity 0 hides the form before it closes, so it disappears before Application.Restart
        ' starts the new program.
        Me.Opacity = 0
        Application.DoEvents()
        Me.Close()
        Me.Dispose()
        ' No DoEvents here: under Mono it takes the end of the message loop, and the old program would stay open.
        Application.Restart()
    End Sub

    ''' <summary>
    ''' Each of the thirty rows is checked for a non-empty name that duplicates another row and for
    ''' points that are not numeric. Both cases open the form for editing. The first duplicate ends
    ''' the method; bad points only mark their row.
    ''' </summary>
    Private Sub CheckLijst()

        Dim Show As Boolean
        BackColorA = False
        Show = False
        DubbeleNaam = False
        ' Each row's controls are looked up by name: Label, LabelN, textBox and TSP followed by
        ' the row number. The shared fields keep the last row looked up.
        For tel As Integer = 1 To 30 'TAFELNUMMER
            Labelstring = "Label" & tel
            Labelbox = Controls.Item(Labelstring)
            Labelnummerstring = "LabelN" & tel
            LabelNr = Controls.Item(Labelnummerstring)
            Ttextboxstring = "textBox" & tel
            TtextBox = Controls.Item(Ttextboxstring)
            TTSPBoxstring = "TSP" & tel
            TTSPbox = Controls.Item(TTSPBoxstring)
            If Opgestart Then
                TtextBox.BackColor = Color.White
                Labelbox.BackColor = Color.White
            End If
            ' Only the current box is trimmed. Every pair is compared from both sides, so " Jan"
            ' in row 5 and "Jan" in row 1 still match once tel reaches 5.
            TtextBox.Text = TtextBox.Text.TrimStart()
            If Not DubbeleNaam Then
                For X As Integer = 1 To 30 'TAFELNUMMER
                    If tel <> X And Not Show Then
                        Ttextboxstring2 = "textBox" & X 'TAFELNUMMER
                        TtextBox2 = Controls.Item(Ttextboxstring2)
                        If UCase(TtextBox.Text) = UCase(TtextBox2.Text) And TtextBox.Text <> "" Then
                            ' Setting TopMost on and then off brings the form to the front without
                            ' keeping it above other windows.
                            Me.TopMost = True
                            Application.DoEvents()
                            Me.TopMost = False
                            If SplashScreen.SPLtime < 3 Then Sleep(1000)
                            SplashScreen.Dispose()
                            Application.DoEvents()
                            ' Opacity ranges from 0 to 1, and WinForms clamps 100 to fully opaque.
                            Me.Opacity = 100
                            Application.DoEvents()
                            Me.TopMost = True
                            Application.DoEvents()
                            Me.TopMost = False
                            Application.DoEvents()
                            Show = True
                            TextMode = True
                            DubbeleNaam = True
                            Dialog2.Label1.Text = "Identieke spelersnamen"
                            Dialog2.Label2.Text = TtextBox2.Text
                            TtextBox.BackColor = Color.Yellow
                            TtextBox2.BackColor = Color.Yellow
                            Dialog2.ShowDialog()
                            Dialog2.Dispose()
                            TextModeKnop.BackColor = Color.Red
                            TextModeKnop.ForeColor = Color.White
                            TextModeKnop.Text = "Lijst bewerken uitschakelen"
                            Me.TopMost = True
                            Application.DoEvents()
                            Me.TopMost = False
                            ' Returning here skips the remaining rows, the points checks and the
                            ' Num Lock step at the end.
                            If DubbeleNaam Then
                                For Teller As Integer = 1 To 30 'TAFELNUMMER
                                    Ttextboxstring2 = "textBox" & Teller 'TAFELNUMMER
                                    TtextBox2 = Controls.Item(Ttextboxstring2)
                                    TtextBox2.ReadOnly = False
                                    TTSPBoxstring = "TSP" & Teller
                                    TTSPbox = Controls.Item(TTSPBoxstring)
                                    TTSPbox.ReadOnly = False
                                    ' The caret goes to the end of each box, so edits append to
                                    ' the existing text.
                                    TTSPbox.SelectionStart = TTSPbox.TextLength
                                Next
                                Exit Sub
                            End If

                        End If
                    End If
                Next
            End If
            ' IsNumeric("") is False, so an empty points box passes. "12a" fails and "15" passes.
            If Not IsNumeric(TTSPbox.Text) And TTSPbox.Text <> "" Then

                ' ShowCursor with a nonzero argument raises the Win32 display count by one.
                ' Looping until the count is no longer negative makes the cursor visible.
                Do While (MouseStatus < 0)
                    MouseStatus = Spelers.ShowCursor(-1)
                Loop

                If SplashScreen.SPLtime < 3 Then Sleep(1000)
                SplashScreen.Dispose()
                Application.DoEvents()

                Me.Opacity = 100

                Application.DoEvents()
                Me.TopMost = True
                Application.DoEvents()
                Me.TopMost = False
                Application.DoEvents()
                Popup.Label1.Text = "Te spelen punten fout!"
                Application.DoEvents()
                Popup.ShowDialog()
                Popup.Dispose()
                ' The loop goes on after marking this row, so several bad points boxes can be
                ' marked, each with its own popup.
                TTSPbox.Select()
                TTSPbox.BackColor = Color.Aqua
                TTSPbox.ForeColor = Color.Black
                LabelNr.BackColor = Color.Aqua
                TextMode = True
                TextModeKnop.BackColor = Color.Red
                TextModeKnop.ForeColor = Color.White
                TextModeKnop.Text = "Lijst bewerken uitschakelen"
                SwitchToTextMode = True
                For Teller As Integer = 1 To 30 'TAFELNUMMER
                    Ttextboxstring2 = "textBox" & Teller 'TAFELNUMMER
                    TtextBox2 = Controls.Item(Ttextboxstring2)
                    TTSPBoxstring = "TSP" & Teller
                    TTSPbox = Controls.Item(TTSPBoxstring)
                    TtextBox2.ReadOnly = False
                    TTSPbox.ReadOnly = False
                    TTSPbox.SelectionStart = TTSPbox.TextLength
                Next
                Scorebord.Mousetimer.Stop()
                Do While (MouseStatus < 0)
                    MouseStatus = Spelers.ShowCursor(-1)
                Loop
            End If
        Next
        ' "And" binds tighter than "Or", so a held Num Lock that is off (-128) triggers the press
        ' even without SwitchToTextMode.
        If SwitchToTextMode And GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
            keybd_event(VK_NUMLOCK, 0, 0, 0)
            keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
        End If


    End Sub
End Class
