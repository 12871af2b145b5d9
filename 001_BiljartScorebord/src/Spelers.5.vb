' Prepares the player-entry form at start-up. It refuses to start when the screen is too small or
' a required font or library file is missing. Otherwise it builds a drawn red cursor, places the
' thirty player rows in two columns of fifteen, and makes sure the storage folders exist. It then
' reads the settings, password, list-name and last-list files into shared flags. When marker files
' in the temp folder show an unfinished or reopened match, it rebuilds that match's score state
' from the last-match file before Part2, CheckLijst and resetLijst run and the form is shown.
' Option Compare Text makes every = and Select Case string test here case-insensitive, so "ON" and
' "on" match alike.
Option Compare Text

Imports System.IO
Imports System.Threading
Imports System.Printing
Imports System.Drawing.Drawing2D

Partial Public Class Spelers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads and does all start-up work in sequence; the splash screen is
    ''' shown early and only disposed near the end, when the form becomes visible.
    ''' </summary>
    Private Sub Spelers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays fully transparent while it is laid out and the recovery files are read;
        ' it only becomes visible at one of the Opacity = 100 steps further down.
        Opacity = 0
        ' Each start-up check follows the same pattern: show the reason, set ResNotokay and
        ' Programclose, clear PreventClosing, then close and dispose the form and leave, so no
        ' layout or file work runs. The threshold is lower than the 1024 x 768 in the message, so
        ' a 1000 x 700 screen still passes.
        If ResH < 1000 Or ResV < 700 Then
            MsgBox("Beeldresolutie is te laag" & vbCrLf & "minimaal 1024 x 768 is vereist")
            ResNotokay = True
            PreventClosing = False
            Programclose = True
            Me.Close()
            Dispose()
            Exit Sub
        End If
        ' The font is checked because every button, the list caption and the row fonts built below
        ' are created from this family.
        If IsFontInstalled("Microsoft Sans Serif") = False Then
            MsgBox("Microsoft Sans Serif" & vbCrLf & "Is niet geïnstaleerd")
            ResNotokay = True
            PreventClosing = False
            Programclose = True
            Me.Close()
            Dispose()
            Exit Sub
        End If
        ' The library files are looked up next to the executable (Application.StartupPath); only
        ' their presence is tested, not whether they load.
        If Not File.Exists(Application.StartupPath & "\NAudio.dll") Then
            MsgBox("NAudio.dll ontbreekt")
            ResNotokay = True
            PreventClosing = False
            Programclose = True
            Me.Close()
            Dispose()
            Exit Sub
        End If
        If Not File.Exists(Application.StartupPath & "\System.IO.Compression.dll") Then
            MsgBox("System.IO.Compression.dll ontbreekt")
            ResNotokay = True
            PreventClosing = False
            Programclose = True
            Me.Close()
            Dispose()
            Exit Sub
        End If
        If Not File.Exists(Application.StartupPath & "\ManagedWifi.dll") Then
            MsgBox(" ManagedWifi.dll ontbreekt")
            ResNotokay = True
            PreventClosing = False
            Programclose = True
            Me.Close()
            Dispose()
            Exit Sub
        End If
        Opacity = 0
        Application.DoEvents()
        ' The splash screen covers the transparent form while the rest of this handler runs.
        SplashScreen.Show()
        Application.DoEvents()
        TopMost = True
        Application.DoEvents()
        ' While the form is TopMost, the taskbar window found by its class name is hidden and then
        ' shown again through SetWindowPos, using the Win32 hide-window (&H80) and show-window
        ' (&H40) flags.
        If IsTaskbarVisible() = True Then
            Dim TaskbarHandle As IntPtr = FindWindow("Shell_traywnd", "")
            SetWindowPos(TaskbarHandle, 0, 0, 0, 0, 0, &H80)
            SetWindowPos(TaskbarHandle, 0, 0, 0, 0, 0, &H40)
            Application.DoEvents()
        End If
        TopMost = False
        '---Numlock----
        If GetKeyState(VK_NUMLOCK) = 1 Or GetKeyState(VK_NUMLOCK) = -127 Then
            ' GetKeyState's low bit is the toggle state and its sign bit is set while the key is
            ' held, so 1 and -127 both mean Num Lock is on; NumlockState records that it was on at
            ' start.
            NumlockState = True
        End If
        ' 0 and -128 mean Num Lock is off, so a synthetic press and release switches it on and the
        ' keypad types digits.
        If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
            keybd_event(VK_NUMLOCK, &H0, 0, 0) '-> Numlock key down
            keybd_event(VK_NUMLOCK, &H0, KEYEVENTF_KEYUP, 0) '-> Numlock key up
        End If
        ' Borderless and maximized, the form covers the primary screen; the layout below measures
        ' from Me.Height and the screen bounds.
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' Mono has no window manager here to maximize the form: it gets the screen's size before it is laid out.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Bounds = Screen.PrimaryScreen.Bounds
        ' Pending jobs on the default printer are deleted at start. Any failure, such as lacking
        ' the rights to administer the print server or having no default printer, is swallowed so
        ' start-up continues.
        Try
            Using Ps As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
            Using Pq As New PrintQueue(Ps, Ps.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
            If Pq.NumberOfJobs > 0 Then
                Pq.Purge()
            End If
            End Using
            End Using
        Catch
        End Try

        No_Sleep()
        SetDatum()
        '------------CURSOR ------------------

        CG = 60 * Verhh
        ' CG is the cursor bitmap's side in pixels, scaled by Verhh and made even. The ring
        ' diameters below are kept even too, so (CG - rd) / 2 is a whole offset and every ring is
        ' centred.
        If Not isEven(CG) Then
            CG += 1
        End If
        ' Cd is each ring's offset from the top-left corner and rd its diameter; both are Byte,
        ' holding 0 to 255.
        Dim Cd As Byte = 0
        Dim rd As Byte = 0
        Dim Circle As New Bitmap(CG, CG)

        Dim g As Graphics = Graphics.FromImage(Circle)
        g.CompositingQuality = CompositingQuality.HighSpeed
        g.FillRectangle(Brushes.Transparent, 0, 0, CG, CG)
        ' With Verhh = 1: CG = 60, and rd = Ceiling(57) = 57 is made even to 58 at offset 1. The
        ' four steps of 2 that follow give rings of 56, 54, 52 and 50 at offsets 2, 3, 4 and 5,
        ' drawing one thick outer circle from five thin ones.
        rd = Math.Ceiling(CG * 0.95)
        If Not isEven(rd) Then
            rd += 1
        End If
        Cd = (CG - rd) / 2
        g.DrawEllipse(Pens.Red, Cd, Cd, rd, rd)
        rd -= 2
        Cd = (CG - rd) / 2
        g.DrawEllipse(Pens.Red, Cd, Cd, rd, rd)
        rd -= 2
        Cd = (CG - rd) / 2
        g.DrawEllipse(Pens.Red, Cd, Cd, rd, rd)
        rd -= 2
        Cd = (CG - rd) / 2
        g.DrawEllipse(Pens.Red, Cd, Cd, rd, rd)
        rd -= 2
        Cd = (CG - rd) / 2
        g.DrawEllipse(Pens.Red, Cd, Cd, rd, rd)
        Cd = (CG - rd) / 2
        ' The inner circle is 17% of CG, made even: for CG = 60, Ceiling(10.2) = 11 becomes 12 at
        ' offset 24, then a second ring of 10 at offset 25.
        rd = Math.Ceiling(CG * 0.17)
        If Not isEven(rd) Then
            rd += 1
        End If
        Cd = (CG - rd) / 2
        g.DrawEllipse(Pens.Red, Cd, Cd, rd, rd)
        rd -= 2
        Cd = (CG - rd) / 2
        g.DrawEllipse(Pens.Red, Cd, Cd, rd, rd)
        ' A 1-pixel ellipse at the centre (offset 30 for CG = 60) marks the middle of the cursor.
        rd = 1
        Cd = Math.Ceiling(CG / 2)
        g.DrawEllipse(Pens.Red, Cd, Cd, rd, rd)

        ' The bitmap becomes an icon handle kept in ptrCur after the bitmap and Graphics are
        ' disposed; the cursor made from it is assigned to the form and to every row control
        ' below.
        ptrCur = Circle.GetHicon()
        g.Dispose()
        Circle.Dispose()
        cur = New Cursor(ptrCur)
        Cursor = cur

        Application.DoEvents()
        ' FontD scales the 20.25-point size by Verhh and is shared by the top-row buttons,
        ' TextModeKnop and CurrentList.
        Dim FontD = New Font("Microsoft Sans Serif", CSng(20.25 * Verhh))
        OpenScore.Font = FontD
        Help_Button.Font = FontD
        UitslagenKnop.Font = FontD
        ' Mono draws no text in a label whose inside is not higher than its font's Height, and sizes an AutoSize label
        ' lower than that: there the buttons keep their width and get one pixel more than that height inside.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            For Each knop In {Help_Button, OpenScore, UitslagenKnop}
                knop.AutoSize = False
                knop.Height += FontD.Height + 1 - knop.ClientSize.Height
            Next
        End If
        ' Horizontal positions are design units times Verhh and vertical ones times Verhv;
        ' UitslagenKnop starts 50 units after OpenScore ends, on the same top as Help_Button.
        Help_Button.Left = 10 * Verhh
        Help_Button.Top = 12 * Verhv
        OpenScore.Left = 150 * Verhh
        OpenScore.Top = Help_Button.Top
        UitslagenKnop.Left = OpenScore.Right + 50 * Verhh
        UitslagenKnop.Top = Help_Button.Top

        Dim H1 As Integer
        ' H1 is the row height: the space below the buttons, less a 30-unit bottom margin, split
        ' into 15 rows per column. For a 768-pixel form, Help_Button.Bottom = 50 and Verhv = 1, it
        ' is (768 - 50 - 30) / 15 = 45.87, stored as 46 in the Integer.
        H1 = ((Me.Height - Help_Button.Bottom) - (30 * Verhv)) / 15
        Application.DoEvents()

        Dim MinLeft As Integer = 0
        Dim ActiveTop As Integer = 0

        ' TextModeKnop is right-aligned to the screen edge with a 10-unit gap and takes
        ' Help_Button's top and height.
        With TextModeKnop
            .Width = 368 * Verhh
            .Font = FontD
            .Left = Screen.PrimaryScreen.Bounds.Width - TextModeKnop.Width - 10 * Verhh
            .Top = Help_Button.Top
            .Height = Help_Button.Height
        End With

        CurrentList.Font = FontD

        Dim Normalfontsize As Integer
        ' Names use 30 units on a 720-pixel-high screen and the floor of 31 units otherwise; in
        ' the first case the Integer receives the product rounded.
        If Screen.PrimaryScreen.Bounds.Height = 720 Then
            Normalfontsize = 30 * Verhh
        Else
            Normalfontsize = Math.Floor(31 * Verhh)
        End If

        Dim Nfont = New Font(TextBox1.Font.Name, CSng(Normalfontsize), FontStyle.Bold)
        ' Label1, TextBox1, LabelN1 and TSP1 form the first left-column row, and every later row
        ' copies their left edges and widths; Label1 is half the screen wide less 123 units.
        With Label1
            .Left = Help_Button.Left
            .Width = (Screen.PrimaryScreen.Bounds.Width / 2) - (123 * Verhh)
            .Top = Math.Floor(Help_Button.Bottom + (14 * Verhh))
            .Height = H1
            .Cursor = cur
        End With


        ' MinLeft holds the top of the next row; each row starts where the previous row's label
        ' ends.
        MinLeft = Label1.Bottom

        With TextBox1
            .Left = Label1.Left + 3
            .Width = Label1.Width - 4
            .Font = Nfont
            ' The name box is centred vertically inside its label and then moved one pixel down.
            .Top = Math.Round(Label1.Top + ((Label1.Height / 2) - (TextBox1.Height / 2)) + 1)
            .Select(TextBox1.TextLength, 0)
            .Cursor = cur
        End With
        ' ActiveTop is measured while TextBox1 still has its border and its size follows the bold
        ' font. Less 4 pixels, it becomes the fixed height of the borderless boxes whose AutoSize
        ' is turned off.
        ActiveTop = TextBox1.Height - 4
        TextBox1.BorderStyle = BorderStyle.None

        With LabelN1
            .Left = Label1.Right
            .Width = 108 * Verhh
            .Top = Label1.Top
            .Height = Label1.Height
            .Cursor = cur
        End With


        Dim num As Integer = 2

        ' TSP1 sits one pixel inside LabelN1 on each side and shares TextBox1's top, so the number
        ' box lines up with the name box.
        With TSP1
            .AutoSize = False
            .Font = Nfont
            .Left = LabelN1.Left + 1
            .Top = TextBox1.Top
            .Width = LabelN1.Width - 2
            .Cursor = cur
            .Height = ActiveTop
        End With

        ' Label16 starts 5 units right of the screen centre and heads the right column, level with
        ' Label1.
        With Label16
            .Left = (Screen.PrimaryScreen.Bounds.Width / 2) + (5 * Verhh)
            .Width = Label1.Width
            .Top = Label1.Top
            .Height = H1
            .Cursor = cur
        End With
        With TextBox16
            .Left = Label16.Left + 3
            .Width = TextBox1.Width
            .Font = Nfont
            .Top = TextBox1.Top
            .AutoSize = False
            .Height = ActiveTop
            .Select(TextBox16.TextLength, 0)
            .Cursor = cur
            .BorderStyle = BorderStyle.None
        End With

        With LabelN16
            .Left = Label16.Right
            .Width = LabelN1.Width
            .Top = Label1.Top
            .Height = Label1.Height
            .Cursor = cur
        End With

        With TSP16
            .AutoSize = False
            .Width = TSP1.Width
            .Font = Nfont
            .Left = LabelN16.Left + 1
            .Top = TextBox1.Top
            .Cursor = cur
            .BorderStyle = BorderStyle.None
            .Height = ActiveTop
        End With

        ' Rows 2 to 15 are looked up by name in Controls, so controls named textBox, TSP, Label
        ' and LabelN followed by the row number must exist directly on the form. A name that is
        ' not found yields Nothing, and the With block then fails.
        While num <= 15
            Ttextboxstring = "textBox" & num
            TtextBox = Controls(Ttextboxstring)
            TTSPBoxstring = "TSP" & num
            TTSPbox = Controls(TTSPBoxstring)
            Labelstring = "Label" & num
            Labelbox = Controls(Labelstring)
            Labelnummerstring = "LabelN" & num
            LabelNr = Controls(Labelnummerstring)
            With Labelbox
                .Left = Label1.Left
                .Top = MinLeft
                .Height = H1
                .Width = Label1.Width
                .Cursor = Me.cur
            End With

            MinLeft = Labelbox.Bottom()

            With TtextBox
                .Left = TextBox1.Left
                .Width = TextBox1.Width
                .Font = Nfont
                ' Each box is centred in its label as TextBox1 is, using the box's height before
                ' it is reset to ActiveTop.
                .Top = Labelbox.Top + (Labelbox.Height / 2) - (TtextBox.Height / 2)
                .Cursor = Me.cur
                .Select(TtextBox.TextLength, 0)
                .Cursor = Me.cur
                .BorderStyle = BorderStyle.None
                .AutoSize = False
                .Height = ActiveTop
            End With

            With LabelNr
                .Width = LabelN1.Width
                .Left = LabelN1.Left
                .Top = Labelbox.Top
                .Height = H1
                .Cursor = Me.cur
            End With

            With TTSPbox
                .Left = TSP1.Left
                .Top = TtextBox.Top
                .Font = Nfont
                .Width = TSP1.Width
                .Cursor = Me.cur
                .BorderStyle = BorderStyle.None
                .AutoSize = False
                .Height = ActiveTop
            End With

            num += 1
        End While
        ' The right column restarts at Label1.Bottom, so row 17 lines up with row 2; rows 17 to 30
        ' are aligned under Label16, TextBox16, LabelN16 and TSP16.
        MinLeft = Label1.Bottom
        num = 17
        While num <= 30
            Ttextboxstring = "textBox" & num
            TtextBox = Controls(Ttextboxstring)
            TTSPBoxstring = "TSP" & num
            TTSPbox = Controls(TTSPBoxstring)
            Labelstring = "Label" & num
            Labelbox = Controls(Labelstring)
            Labelnummerstring = "LabelN" & num
            LabelNr = Controls(Labelnummerstring)

            With Labelbox
                .Left = Label16.Left
                .Top = MinLeft
                .Height = H1
                ' Label13 and TSP13 were sized by the left-column loop, so that loop must run
                ' first for these widths to be right.
                .Width = Label13.Width
                .Cursor = Me.cur
            End With

            MinLeft = Labelbox.Bottom

            With TtextBox
                .Left = TextBox16.Left
                .Width = TextBox16.Width
                .Font = Nfont
                .Top = Labelbox.Top + (Labelbox.Height / 2) - (TtextBox.Height / 2)
                .Cursor = Me.cur
                .Select(TtextBox.TextLength, 0)
            End With

            With LabelNr
                .Left = LabelN16.Left
                .Top = Labelbox.Top
                .Height = H1
                .Cursor = Me.cur
                .Width = LabelN1.Width
            End With

            With TTSPbox
                .Left = TSP16.Left
                .Top = TtextBox.Top
                .Font = Nfont
                .Width = TSP13.Width
                .Cursor = Me.cur
            End With
            num += 1
        End While

        ' CurrentList spans from the number column's left edge to 10 units before TextModeKnop, on
        ' the button row.
        With CurrentList
            .Left = TSP1.Left
            .Top = Help_Button.Top
            .Height = Help_Button.Height
            .Width = TextModeKnop.Left - TSP1.Left - (10 * Verhh)
        End With

        With SettingsKnop
            .Height = CurrentList.Height
            .Width = CurrentList.Height
            ' SettingsKnop is a square as high as CurrentList, centred in the gap between
            ' UitslagenKnop and CurrentList.
            .Left = UitslagenKnop.Right + ((CurrentList.Left - UitslagenKnop.Right) / 2) - (SettingsKnop.Width / 2)
            .Top = CurrentList.Top
        End With
        Me.Cursor = cur
        OpenScore.Cursor = cur
        Help_Button.Cursor = cur
        TextModeKnop.Cursor = cur

        ' Afsluiten starts hidden in the bottom-left corner, and the small transparent
        ' AfsluitClicker in the same corner is brought in front of it.
        With Afsluiten
            .Font = New Font(Afsluiten.Font.Name, CSng(Afsluiten.Font.Size * Verhh))
            .Visible = 0
            .Left = -2
            .Top = ResV - .Height
            .BringToFront()
        End With

        With AfsluitClicker
            .Height = 10 * Verhv
            .Width = 20 * Verhh
            .Top = ResV - .Height
            .Left = 0
            .BackColor = Color.Transparent
            .BringToFront()
        End With
        ' Each storage folder is created if absent before any file in it is read or written below.
        If Not Directory.Exists(Crmp) Then
            Directory.CreateDirectory(Crmp)
        End If

        If Not Directory.Exists(WedstrijdOpslagMap) Then
            Directory.CreateDirectory(WedstrijdOpslagMap)
        End If
        SetFolderIcon(WedstrijdOpslagMap, My.Resources.Biljartballen, WedstrijdOpslagMap)
        If Not Directory.Exists(SettingMap) Then
            Directory.CreateDirectory(SettingMap)
        End If
        If Not Directory.Exists(TempMap) Then
            Directory.CreateDirectory(TempMap)
        End If
        If Not Directory.Exists(Wedstrijdbladenmap) Then
            Directory.CreateDirectory(Wedstrijdbladenmap)
        End If

        ' The read-only flag and every other attribute are cleared on all files under the settings
        ' and match folders, subfolders included, so later writes to them are not refused.
        For Each sFile As String In Directory.GetFiles(SettingMap, "*.*", System.IO.SearchOption.AllDirectories)
            With My.Computer.FileSystem.GetFileInfo(sFile)
                .IsReadOnly = False
                .Attributes = 0
            End With
        Next

        For Each sFile As String In Directory.GetFiles(WedstrijdOpslagMap, "*.*", System.IO.SearchOption.AllDirectories)
            With My.Computer.FileSystem.GetFileInfo(sFile)
                .IsReadOnly = False
                .Attributes = 0
            End With
        Next


        ' Settings.dat is a series of tag lines, each followed by a value line. A tag sets its
        ' flag True only when the next line is ON and False for any other value; tags that are
        ' absent leave their flags unchanged.
        Dim SettingLine As String = ""
        If File.Exists(SettingMap & "Settings.dat") Then
            Using SR As New StreamReader(SettingMap & "Settings.dat")

                While Not SR.EndOfStream

                    ' All the If blocks test the same variable in turn, so after a tag's value
                    ' line is read, the later tests in the same pass compare that value line
                    ' rather than a new line.
                    SettingLine = SR.ReadLine
                    If SettingLine = "<WedstrijdInfo>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "ON" Then
                            WedstrijdInfo = True
                        Else
                            WedstrijdInfo = False
                        End If
                    End If

                    If SettingLine = "<WindowsSluiten>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "ON" Then
                            ClosewindowsWhenClosed = True
                        Else
                            ClosewindowsWhenClosed = False
                        End If
                    End If

                    If SettingLine = "<RelatiefGemiddelde>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "ON" Then
                            RelatiefGem = True
                        Else
                            RelatiefGem = False
                        End If

                    End If
                    If SettingLine = "<BlokkeerOmschakelen>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "ON" Then
                            BlockNotatieOmschakelen = True
                        Else
                            BlockNotatieOmschakelen = False
                        End If
                    End If
                    If SettingLine = "<ResetButtons>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "ON" Then
                            WedstrijdReset = True
                        Else
                            WedstrijdReset = False
                        End If
                    End If

                    If SettingLine = "<SendBackup>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "ON" Then
                            SendBackup = True
                        Else
                            SendBackup = False
                        End If
                    End If

                    If SettingLine = "<AutomatischeEmail>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "ON" Then
                            AutoMail = True
                        Else
                            AutoMail = False
                        End If
                    End If

                    If SettingLine = "<AutomatischeBackup>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "ON" Then
                            AutoMatischeBackup = True
                        Else
                            AutoMatischeBackup = False
                        End If
                    End If

                    If SettingLine = "<TimeoutWaarschuwing>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "ON" Then
                            Bel10secTimeout = True
                        Else
                            Bel10secTimeout = False
                        End If
                    End If

                    If SettingLine = "<TimeoutAutoStart>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "ON" Then
                            TimerAutoStart = True
                        Else
                            TimerAutoStart = False
                        End If
                    End If

                    If SettingLine = "<WedstrijdbladInDubbel>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "ON" Then
                            AfdrukDubbel = True
                        Else
                            AfdrukDubbel = False
                        End If
                    End If


                    If SettingLine = "<Afstoottimer>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "ON" Then
                            MeetAfstoottijd = True
                        Else
                            MeetAfstoottijd = False
                        End If
                    End If


                    If SettingLine = "<InputMethode>" Then
                        SettingLine = SR.ReadLine

                        If SettingLine = "ON" Then
                            MultiInput = True
                        Else
                            MultiInput = False
                        End If
                    End If

                    If SettingLine = "<ProgresBar>" Then
                        SettingLine = SR.ReadLine

                        If SettingLine = "ON" Then
                            ProgresBar = True
                        Else
                            ProgresBar = False
                        End If
                    End If

                    ' The audio tag is followed by two value lines, the bell state and then the
                    ' beep state.
                    If SettingLine = "<Audio>" Then
                        SettingLine = SR.ReadLine
                        If SettingLine = "Bel On" Then
                            BellOn = True
                        Else
                            BellOn = False
                        End If
                        SettingLine = SR.ReadLine
                        If SettingLine = "Beep On" Then
                            BeepOn = True
                        Else
                            BeepOn = False
                        End If

                    End If

                End While
            End Using
        End If

        ' The password file holds one encrypted line, decrypted with Emailsettings.AES_Decrypt;
        ' UserPW records whether the file was found.
        If File.Exists(Crmp & "podckdryml") Then
            Using SR As New StreamReader(Crmp & "podckdryml")
                UserCode = SR.ReadLine()
            End Using
            UserCode = Emailsettings.AES_Decrypt(UserCode, "KEY_PLACEHOLDER")
            UserPW = True

        Else
            UserCode = ""
            UserPW = False
        End If

        '-----------------Klokbeep-----------
        If IO.File.Exists(SettingMap & "KlokBeep.dat") Then
            ' KlokBeep only changes when this file exists: a first line of On turns it on and
            ' anything else turns it off.
            Using SR As New StreamReader(SettingMap & "KlokBeep.dat")

                If SR.ReadLine = "On" Then
                    KlokBeep = True
                Else
                    KlokBeep = False
                End If
            End Using
        End If
        '----------Andere Lijstnaam--------
        If File.Exists(SettingMap & "ListName.dat") Then
            ' A missing file or an empty first line leaves the name Andere.
            Using SR As New StreamReader(SettingMap & "ListName.dat")
                AndereLijstNaam = SR.ReadLine()
            End Using
            If AndereLijstNaam = "" Then
                AndereLijstNaam = "Andere"
            End If
        Else
            AndereLijstNaam = "Andere"
        End If
        ' The per-list maximum turns and TSP selections are reset before LastList.dat is read, so
        ' any value the file lacks stays 0 or False.
        For num2 As Integer = 1 To 10 Step 1
            SELTSPBoard(num2) = False
        Next
        For num2 As Integer = 0 To 10 Step 1
            MaximumTSBeurten(num2) = 0
        Next
        Kleurwissel = False

        Dim tempstr As String = ""

        ' LastList.dat has two layouts. A first line of ListVersion-1 is followed by the list
        ' name, ten maximum-turn lines, the number of sets, an Ongelijk line, ten TSP flags, ten
        ' ignored lines, the colour-swap flag and the BelOn5 flag. Any other first line is itself
        ' the list name and is followed by nine maximum-turn lines, nine TSP flags, nine ignored
        ' lines and BelOn5.
        If File.Exists(SettingMap & "LastList.dat") Then
            Using SR As New StreamReader(SettingMap & "LastList.dat")
                Dim num2 As Integer


                tempstr = SR.ReadLine
                If tempstr = "ListVersion-1" Then
                    Lijst = SR.ReadLine
                    For num2 = 1 To 10 Step 1   '-----Maximum beurten-------------
                        ' Val turns a non-numeric line into 0.
                        MaximumTSBeurten(num2) = Val(SR.ReadLine)
                    Next
                    AantalSets = Val(SR.ReadLine)
                    ' This read can only set OngelijkeBeurten to True; any other text leaves it as
                    ' it was.
                    If SR.ReadLine = "Ongelijk" Then
                        OngelijkeBeurten = True
                    End If

                    For num2 = 1 To 10 Step 1
                        If SR.ReadLine() = "TSP" Then
                            SELTSPBoard(num2) = True
                        Else
                            SELTSPBoard(num2) = False
                        End If
                    Next


                    For num2 = 1 To 10 Step 1
                        SR.ReadLine()
                    Next

                    If SR.ReadLine() = "Balkleur-On" Then
                        Kleurwissel = True
                    Else
                        Kleurwissel = False
                    End If

                    If SR.ReadLine() = "BelOn5" Then
                        BelOn5 = True
                    Else
                        BelOn5 = False
                    End If
                Else
                    ' Only the older layout sets element 0 to 11; for the newer layout the reset
                    ' loop above leaves it 0.
                    MaximumTSBeurten(0) = 11
                    Lijst = tempstr
                    For num2 = 1 To 9 Step 1    '-----Maximum beurten-------------
                        MaximumTSBeurten(num2) = Val(SR.ReadLine)
                    Next
                    For num2 = 1 To 9 Step 1
                        If SR.ReadLine = "TSP" Then
                            SELTSPBoard(num2) = True
                        Else
                            SELTSPBoard(num2) = False
                        End If
                    Next

                    For num2 = 1 To 9 Step 1
                        SR.ReadLine()
                    Next
                    Kleurwissel = False
                    If SR.ReadLine() = "BelOn5" Then
                        BelOn5 = True
                    Else
                        BelOn5 = False
                    End If
                End If
            End Using

        End If
        Application.DoEvents()
        ' When no list name was read, the default list is used with every maximum cleared, and
        ' LijstOphalen then loads the chosen list.
        If Lijst = "" Then
            Lijst = "KLVrijspel"
            For num2 As Integer = 1 To 10 Step 1
                MaximumTSBeurten(num2) = 0
            Next
        End If
        Application.DoEvents()
        LijstOphalen()
        Application.DoEvents()

        '---------Herstelbestand--------
        Dim Linetext As String = ""
        ' Recovery is driven by marker files in TempMap. Any of the three unfinished-match
        ' markers, or F8Start, sets RecoverF8; F8Start also sets WedstrijdRecover, and the reopen
        ' marker together with IsnotLast sets ReopenNotAllowed.
        LaatsteLijst = ""
        If IO.File.Exists(TempMap & "WedstrijdNotEnded") Or IO.File.Exists(TempMap & "SetSerieNotEnded") Or IO.File.Exists(TempMap & "FileNotSaved") Then
            RecoverF8 = True
        End If

        If IO.File.Exists(TempMap & "F8Start") Then
            WedstrijdRecover = True
            RecoverF8 = True
        End If
        If IO.File.Exists(TempMap & "HeropenWedstrijd") And IO.File.Exists(TempMap & "IsnotLast") Then
            ReopenNotAllowed = True
        End If
        Application.DoEvents()
        ' The score state is only rebuilt when recovery is flagged and the last-match file exists.
        ' LastList.dat is first scanned in full for an Ongelijk line, which gives the saved
        ' uneven-turns setting whichever layout the file has.
        If RecoverF8 = True And IO.File.Exists(LastMatchData) Then
            If File.Exists(SettingMap & "LastList.dat") Then
                Using SR As New StreamReader(SettingMap & "LastList.dat")
                    While Not SR.EndOfStream
                        If SR.ReadLine = "Ongelijk" Then
                            OngelijkeBeurtenSetting = True
                        End If
                    End While
                End Using
            End If
            If IO.File.Exists(LastMatchData) Then
                Dim Recoverline As String = ""
                Dim Recoversets As Boolean = False
                Try

                    ' LastMatchData is read in order: list name, a semicolon settings line, date,
                    ' player A's name and target, player B's name and target, then one line per
                    ' turn for each player until <SETS> or the end of the file.
                    Using SR As New StreamReader(LastMatchData)

                        LaatsteLijst = SR.ReadLine

                        Recoverline = SR.ReadLine
                        Try

                            ' The fields are: 0 the set mode, 1 the maximum turns, 2 OB for uneven
                            ' turns, 3 and 4 the players' won sets, 5 the sets played. For
                            ' SetTSP;25;OB;1;0;2 this gives mode SetTSP, maximum 25, uneven turns,
                            ' wins 1 and 0, and two sets played. With fewer than six fields only
                            ' the mode is kept and the maximum becomes 0.
                            Dim recoversetmax As String() = Recoverline.Split(New Char() {";"c})
                            recoversetmax(1) = recoversetmax(1).Trim(";")
                            RecoverSetMaxBeurten = recoversetmax(0)
                            RecoveredMaxBeurten = Val(recoversetmax(1))
                            If recoversetmax.Length > 2 Then
                                If recoversetmax(2) = "OB" Then
                                    Recoversets = True
                                Else
                                    Recoversets = False
                                End If
                            End If
                            If recoversetmax.Length > 5 Then
                                RecoveredWinsA = Val(recoversetmax(3))
                                RecoveredWinsB = Val(recoversetmax(4))
                                GespSets = Val(recoversetmax(5))
                            Else
                                If InStr(Recoverline, ";") > 0 Then
                                    RecoverSetMaxBeurten = Recoverline.Remove(InStr(Recoverline, ";", CompareMethod.Text) - 1)
                                End If

                                RecoveredMaxBeurten = 0
                            End If
                        Catch
                            ' The same fallback runs when the split fails, for instance when the
                            ' line has no second field; without any semicolon RecoverSetMaxBeurten
                            ' keeps its earlier value.
                            If InStr(Recoverline, ";") > 0 Then
                                RecoverSetMaxBeurten = Recoverline.Remove(InStr(Recoverline, ";", CompareMethod.Text) - 1)
                            End If

                            RecoveredMaxBeurten = 0
                        End Try


                        ' When the saved match belongs to another game list, its name is mapped to
                        ' the internal list name, the name shown when switching, and LijstNummer 1
                        ' to 10. Select Case tries the cases in order with text comparison, so a
                        ' custom list name equal to a fixed name takes the earlier case, and an
                        ' unknown name leaves LijstNummer unchanged.
                        If UCase(LaatsteLijst) <> UCase(SpelsoortNaam) Then
                            LijstIsAndere = True
                            LastMatchCorrection = False
                            Dim tStr As String = ""
                            tStr = LaatsteLijst

                            Select Case tStr
                                Case "Klein-Vrijspel"
                                    LaatsteWedstrijdLijst = "KLVrijspel"
                                    OmschakelLijstNaam = "Kleine tafel Vrijspel"
                                    LijstNummer = 1
                                Case "Klein-Band"
                                    LaatsteWedstrijdLijst = "KLBand"
                                    OmschakelLijstNaam = "Kleine tafel Band"
                                    LijstNummer = 2
                                Case "Klein-Kader"
                                    LaatsteWedstrijdLijst = "KLKader"
                                    OmschakelLijstNaam = "Kleine tafel Kader"
                                    LijstNummer = 3
                                Case "Klein-Drieband"
                                    LaatsteWedstrijdLijst = "KLDrieband"
                                    OmschakelLijstNaam = "Kleine tafel Drieband"
                                    LijstNummer = 4
                                Case "Matchtafel-Vrijspel"
                                    LaatsteWedstrijdLijst = "MTVrijspel"
                                    OmschakelLijstNaam = "Matchtafel-Vrijspel"
                                    LijstNummer = 5
                                Case "Matchtafel-Band"
                                    LaatsteWedstrijdLijst = "MTBand"
                                    OmschakelLijstNaam = "Matchtafel-Band"
                                    LijstNummer = 6
                                Case "Matchtafel-Kader"
                                    LaatsteWedstrijdLijst = "MTKader"
                                    OmschakelLijstNaam = "Matchtafel-Kader"
                                    LijstNummer = 7
                                Case "Matchtafel-Drieband"
                                    LaatsteWedstrijdLijst = "MTDrieband"
                                    OmschakelLijstNaam = "Matchtafel-Drieband"
                                    LijstNummer = 8
                                Case AndereLijstNaam
                                    LaatsteWedstrijdLijst = "Andere"
                                    OmschakelLijstNaam = AndereLijstNaam
                                    LijstNummer = 9
                                Case "Sets"
                                    LaatsteWedstrijdLijst = "Sets"
                                    OmschakelLijstNaam = "Sets"
                                    OngelijkeBeurten = Recoversets
                                    LijstNummer = 10
                            End Select
                            ' Ring5 is cleared for every list except the first.
                            If LijstNummer > 1 Then
                                Ring5 = False
                            End If
                        Else
                            ' For the same list the match counts as played, and for the sets list
                            ' the uneven-turns flag comes from the OB field.
                            LijstIsAndere = False
                            If UCase(LaatsteLijst) = UCase(SpelsoortNaam) Then
                                WedstrijdGespeeld = True
                            End If
                            If LijstNummer = 10 Then
                                OngelijkeBeurten = Recoversets
                            End If
                        End If
                        HerOpenDatum = SR.ReadLine()
                        ' RecoverDatum is the saved match's file name: the date line plus .txt.
                        RecoverDatum = HerOpenDatum & ".txt"
                        PlayerNaamA = SR.ReadLine()
                        RecoverTSPA = SR.ReadLine
                        PlayerNaamB = SR.ReadLine()
                        RecoverTSPB = SR.ReadLine()

                        ' PlayerRight True means both players have completed the last turn; it
                        ' starts True so a match with no turns counts as complete.
                        PlayerRight = True
                        UitslagenText = ""

                        Dim Armisplaced As Boolean = False
                        While Not SR.EndOfStream And Not Linetext = "<SETS>" And Not Armisplaced
                            Linetext = SR.ReadLine
                            If Linetext <> "" And Not Linetext = "<SETS>" And Not Linetext = vbCrLf Then
                                RecoverBrt += 1
                                UitslagenText += Linetext
                                PlayerRight = False
                                Scorebord.PuntenSA(RecoverBrt) = Val(Linetext)
                                ResultA(RecoverBrt) = Scorebord.PuntenSA(RecoverBrt)
                                GespeeldeBeurten = RecoverBrt
                                RecoverPuntenA += Val(Linetext)

                                ' In SetTSP mode player A is marked out once A's running total
                                ' reaches A's target.
                                If RecoverSetMaxBeurten = "SetTSP" And RecoverPuntenA >= RecoverTSPA Then
                                    Scorebord.SpelerAUit = True
                                Else
                                    Scorebord.SpelerAUit = False
                                End If
                                If RecoverHRA < Val(Linetext) Then
                                    RecoverHRA = Val(Linetext)
                                End If
                                Linetext = ""
                                Linetext = SR.ReadLine
                                If Linetext <> "" And Not Linetext = vbCrLf Then
                                    UitslagenText += vbCrLf & Linetext
                                    Scorebord.PuntenSB(RecoverBrt) = Val(Linetext)
                                    ResultB(RecoverBrt) = Scorebord.PuntenSB(RecoverBrt)
                                    RecoverPuntenB += Val(Linetext)
                                    If RecoverHRB < Val(Linetext) Then
                                        RecoverHRB = Val(Linetext)
                                    End If
                                    PlayerRight = True
                                    OngelijkAUit = False
                                Else
                                    PlayerRight = False
                                    Armisplaced = True
                                End If
                            End If
                        End While

                        ' When the sets list is recovered and the saved setting asks for uneven
                        ' turns, CurrentList's caption is built from the number of sets, the
                        ' maximum turns in element 10, SetTSPBRT and OngelijkeBeurten. For one set
                        ' only OngelijkeBeurten changes the text. Example: 3 sets, maximum 1,
                        ' uneven turns and SetTSPBRT False give 3 Sets naar Max 1 beurt zonder
                        ' nabeurt.
                        If LijstNummer = 10 And OngelijkeBeurtenSetting = True Then
                            If AantalSets = 1 Then
                                If SetTSPBRT Then
                                    If MaximumTSBeurten(10) = 1 Then
                                        If OngelijkeBeurten Then
                                            CurrentList.Text = ("Sets zonder nabeurt")
                                        Else
                                            CurrentList.Text = ("Sets met nabeurt")
                                        End If
                                    Else
                                        If OngelijkeBeurten Then
                                            CurrentList.Text = ("Sets zonder nabeurt")
                                        Else
                                            CurrentList.Text = ("Sets met nabeurt")
                                        End If
                                    End If
                                Else
                                    If OngelijkeBeurten Then
                                        CurrentList.Text = ("Sets zonder nabeurt")
                                    Else
                                        CurrentList.Text = ("Sets met nabeurt")
                                    End If
                                End If
                            Else
                                If MaximumTSBeurten(10) = 1 Then
                                    If OngelijkeBeurten Then
                                        If SetTSPBRT Then
                                            CurrentList.Text = (AantalSets & " Sets naar 1 beurt zonder nabeurt")
                                        Else
                                            CurrentList.Text = (AantalSets & " Sets naar Max 1 beurt zonder nabeurt")
                                        End If
                                    Else
                                        If SetTSPBRT Then
                                            CurrentList.Text = (AantalSets & " Sets naar 1 beurt met nabeurt")
                                        Else
                                            CurrentList.Text = (AantalSets & " Sets naar Max 1 beurt met nabeurt")
                                        End If
                                    End If
                                Else
                                    If SetTSPBRT Then
                                        If OngelijkeBeurten Then
                                            If MaximumTSBeurten(10) = 0 Then
                                                CurrentList.Text = (AantalSets & " Sets zonder nabeurt")
                                            Else
                                                CurrentList.Text = (AantalSets & " Sets zonder nabeurt - Max " & MaximumTSBeurten(10) & " beurten")
                                            End If
                                        Else
                                            If MaximumTSBeurten(10) = 0 Then
                                                CurrentList.Text = (AantalSets & " Sets met nabeurt")
                                            Else
                                                CurrentList.Text = (AantalSets & " Sets met nabeurt " & "naar " & MaximumTSBeurten(10) & " beurten")
                                            End If
                                        End If
                                    Else
                                        If MaximumTSBeurten(10) = 0 Then
                                            If OngelijkeBeurten Then
                                                CurrentList.Text = (AantalSets & " Sets zonder nabeurt")
                                            Else
                                                CurrentList.Text = (AantalSets & " Sets met nabeurt")
                                            End If
                                        Else
                                            If OngelijkeBeurten Then
                                                CurrentList.Text = (AantalSets & " Sets zonder nabeurt - Max " & MaximumTSBeurten(10) & " beurten")
                                            Else
                                                CurrentList.Text = (AantalSets & " Sets met nabeurt - Max " & MaximumTSBeurten(10) & " beurten")
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' In an uneven-turns sets match, OngelijkAUit is set when B has not
                        ' answered A's last turn.
                        If LijstNummer = 10 And OngelijkeBeurten = True Then
                            If PlayerRight Then
                            Else
                                OngelijkAUit = True
                            End If
                        End If

                        ' The two lines that follow the turn data are read and discarded.
                        SR.ReadLine()
                        SR.ReadLine()

                    End Using
                    ' OngelijkAUit is also set in any uneven-turns match once A's total has
                    ' reached A's target.
                    If OngelijkeBeurten And RecoverPuntenA >= RecoverTSPA Then
                        OngelijkAUit = True
                    End If

                    ' A reopen marker takes priority: its first line is the match number, and the
                    ' marker is deleted once read, so it applies to a single start. Heropen and
                    ' DoNotSave are set even if the read fails; in that case only HeropenWedstr is
                    ' cleared.
                    If File.Exists(TempMap & "HeropenWedstrijd") Then
                        Heropen = True
                        DoNotSave = True
                        Try
                            HeropenWedstr = True
                            Using SR As New StreamReader(TempMap & "HeropenWedstrijd")
                                HerOpenNummer = Val(SR.ReadLine)
                            End Using
                            File.Delete(TempMap & "HeropenWedstrijd")
                        Catch
                            HeropenWedstr = False
                        End Try
                    Else
                        Dim WedstrijdLine As String = ""
                        Dim SubWedstrijdLine As String = ""
                        ' Without the marker, the match number is looked up in the saved match
                        ' file for the current game list and date, if that file exists.
                        If IO.File.Exists(WedstrijdOpslagMap & SpelsoortNaam & "\" & RecoverDatum) Then
                            Heropen = True
                            Try

                                HeropenWedstr = True
                                Using SR As New StreamReader(WedstrijdOpslagMap & SpelsoortNaam & "\" & RecoverDatum)
                                    While Not SR.EndOfStream
                                        WedstrijdLine = SR.ReadLine
                                        ' A number line has Wedstrijd and a non-breaking space at
                                        ' characters 2 to 11, and the text after that space, with
                                        ' spaces trimmed, is the number. For example, a line of #,
                                        ' Wedstrijd, a non-breaking space, a space and 12 gives
                                        ' 12. When several lines match, the last one wins.
                                        If WedstrijdLine.Length > 10 Then
                                            SubWedstrijdLine = WedstrijdLine.Substring(1, 10)
                                        Else
                                            SubWedstrijdLine = ""
                                        End If

                                        If SubWedstrijdLine = "Wedstrijd" & ChrW(160) Then
                                            Dim wednum As String() = WedstrijdLine.Split(New Char() {ChrW(160)})
                                            wednum(1) = wednum(1).Trim(New Char() {" "c})
                                            HerOpenNummer = wednum(1)
                                        End If
                                    End While
                                End Using
                                ' SaveNotAllowed records whether the saved match file could be
                                ' read.
                                SaveNotAllowed = False
                            Catch

                                HeropenWedstr = False
                                SaveNotAllowed = True
                            End Try
                        End If
                    End If
                    ' The match only counts as played when its file also exists in
                    ' WedstrijdOpslagSubMap.
                    If Not IO.File.Exists(WedstrijdOpslagSubMap & RecoverDatum) Then
                        WedstrijdGespeeld = False
                    End If
                Catch ex As Exception
                    ' Any error while reading the recovery data marks the file as damaged and
                    ' drops recovery, so the form starts as for a new match; the damage message is
                    ' shown further down.
                    FileDamaged = True
                    RecoverF8 = False
                    DoNotSave = False
                    WedstrijdGespeeld = 0
                    MatchClosedBeforeEnd = False
                End Try
            End If
        End If

        ' Row 1 starts as the selected row, with its box and label shaded light blue.
        SelectedTxtbox = TextBox1
        SelectedLabel = Label1
        Knipper.Start()
        If KeepMouseVisible Then
            Scorebord.Mousetimer.Stop()
        End If
        With TextBox1
            .Focus()
            .Select(TextBox1.TextLength, 0)
            .BackColor = Color.LightBlue
        End With
        Label1.BackColor = TextBox1.BackColor
        Application.DoEvents()
        ' Every name and number box gets an empty context menu, so the default edit menu does not
        ' open, and is made read-only; number boxes accept at most three characters.
        For index As Integer = 1 To 30 Step 1
            Ttextboxstring = "textBox" & index
            TtextBox = Controls(Ttextboxstring)
            TTSPBoxstring = "TSP" & index
            TTSPbox = Controls(TTSPBoxstring)
            TtextBox.ContextMenu = New ContextMenu
            TTSPbox.ContextMenu = New ContextMenu
            TTSPbox.MaxLength = 3
            TtextBox.ReadOnly = True
            TTSPbox.ReadOnly = True
            TtextBox.Select(0, 0)
            TtextBox.SelectionLength = 0
        Next

        ' Only text boxes placed directly on the form get ClickHandler, since Controls does not
        ' include the children of containers.
        For Each ctrl As Control In Controls
            If TypeOf ctrl Is TextBox Then AddHandler ctrl.MouseDown, AddressOf ClickHandler
        Next

        ' TBLocatie is the middle of TextBox1, 56 units below its top; the pointer is moved to
        ' this same point at the end.
        TBLocatie(0) = TextBox1.Left + TextBox1.Width / 2
        TBLocatie(1) = TextBox1.Top + (56 * Verhv)

        ' Equal minimum and maximum sizes fix the form at its maximized size.
        Me.MinimumSize = Me.Size
        Me.MaximumSize = Me.Size
        TextBox1.Select(0, 0)
        Nr = 0
        Application.DoEvents()
        Me.BringToFront()
        Application.DoEvents()

        ' If the sets list was saved with uneven turns but the recovered match was not, the form
        ' is made visible and brought forward before a dialog reports the switch to play with a
        ' follow-up turn. The splash screen stays up one extra second when SplashScreen.SPLtime is
        ' below 3.
        If LijstNummer = 10 And OngelijkeBeurtenSetting = True And OngelijkeBeurten = False Then
            If SplashScreen.SPLtime < 3 Then
                Thread.Sleep(1000)
            End If
            SplashScreen.Dispose()
            System.Windows.Forms.Application.DoEvents()
            Opacity = 100
            TopMost = True
            System.Windows.Forms.Application.DoEvents()
            TopMost = False
            System.Windows.Forms.Application.DoEvents()
            Dialog1.Label1.Text = "Spelen zonder nabeurt is omgeschakeld naar spelen met nabeurt"
            Dialog1.ShowDialog()
            Dialog1.Dispose()
        End If

        Part2()
        ' F8Start is removed after Part2, so the recovery request is used only once; a failed
        ' delete is ignored.
        Try
            If File.Exists(TempMap & "F8Start") Then
                File.Delete(TempMap & "F8Start")
            End If
        Catch
        End Try
        If FileDamaged Then
            ' ShowCursor(-1) passes a non-zero value, which raises the cursor display count by
            ' one. The loop repeats until the count is no longer negative, so the pointer is
            ' visible for the dialog.
            While MouseStatus < 0
                MouseStatus = ShowCursor(-1)
            End While
            If SplashScreen.SPLtime < 3 Then
                Thread.Sleep(1000)
            End If
            SplashScreen.Dispose()
            System.Windows.Forms.Application.DoEvents()
            Opacity = 100
            TopMost = True
            System.Windows.Forms.Application.DoEvents()
            TopMost = False
            System.Windows.Forms.Application.DoEvents()
            ' The message names either the reopened match file or the recovery file, depending on
            ' Heropen, which is then cleared.
            If Heropen Then
                Dialog1.Label1.Text = "Wedstrijdbestand van te openen wedstrijd is beschadigd"
            Else
                Dialog1.Label1.Text = "Herstelbestand van de laatste wedstrijd is beschadigd"
            End If
            Heropen = False
            TopMost = False
            Dialog1.ShowDialog()
            Dialog1.Dispose()

        End If


        CheckLijst()
        resetLijst()
        TextBox1.SelectionLength = 0
        TextBox29.SelectionLength = 0
        ' A leftover GetLastMatchBack marker is removed on every start.
        If File.Exists(TempMap & "GetLastMatchBack") Then
            File.Delete(TempMap & "GetLastMatchBack")
        End If
        Opgestart = True
        Afsluiten.Visible = False
        System.Windows.Forms.Application.DoEvents()
        TopMost = False
        ' The splash screen is kept one extra second when SPLtime is below 3, then disposed.
        If SplashScreen.SPLtime < 3 Then
            Thread.Sleep(1000)
        End If
        System.Windows.Forms.Application.DoEvents()

        SplashScreen.Dispose()

        ' Unless the scoreboard is to stay on top, the form is shown now. A left-button press and
        ' release (mouse_event flags &H2 and &H4) is sent at screen point 200, 1, the pointer is
        ' moved to TBLocatie's point over TextBox1, and the caret there is hidden. Otherwise
        ' ScorebordOnTopTimer takes over, and the form is left transparent here.
        If ScorebordOnTop = False Then
            SetCursorPos(200, 1)
            mouse_event(&H2, 0, 0, 0, 0)
            mouse_event(&H4, 0, 0, 0, 0)
            SetCursorPos(TextBox1.Left + TextBox1.Width / 2, TextBox1.Top + (56 * Verhv))
            Scorebord.Mousetimer.Start()
            Opacity = 100
            System.Windows.Forms.Application.DoEvents()
            TopMost = True
            System.Windows.Forms.Application.DoEvents()
            TopMost = False
            TextBox1.Select()
            HideCaret(TextBox1.Handle)
        Else
            ScorebordOnTopTimer.Start()
        End If

    End Sub
End Class
