' Dialog for choosing how many sets a match has and whether turns are equal ("Gelijk") or unequal
' ("Ongelijk"), edited through a spinner, arrow/plus/minus keys, the mouse wheel and two clickable
' label/picture pairs. Load copies the current Spelers values into the fields OnGel and NV, lays
' the controls out scaled by Spelers.Verhh, and centres the form on the screen. The controls
' change only those two fields. OK_Button_Click writes both fields back to Spelers, rewrites
' LastList.dat through a temporary copy, and rebuilds the CurrentList and SetStand texts. Setname
' builds the same CurrentList text from Spelers.BeurtenMaximum instead of
' Spelers.MaximumTSBeurten(10).
Imports System.IO

Public Class AantalTespelenSets
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)
    Public Const MOUSEEVENTF_LEFTDOWN = &H2  ' left button down
    Public Const MOUSEEVENTF_LEFTUP = &H4    ' left button up
    Declare Function GetKeyState Lib "user32" (ByVal ByValnVirtKey As Integer) As Short
    Public Const VK_NUMLOCK = &H90
    Const KEYEVENTF_KEYUP = &H2

    ''' <summary>
    ''' True means unequal turns ("zonder nabeurt"), False means equal turns ("met nabeurt"). It is
    ''' copied to Spelers.OngelijkeBeurten only when OK is pressed.
    ''' </summary>
    Dim OnGel As Boolean = False
    ''' <summary>
    ''' Set count chosen in the spinner, kept as a whole number and written to Spelers.AantalSets
    ''' and LastList.dat on OK.
    ''' </summary>
    Dim NV As Integer
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Unequal turns together with Spelers.SetTSPBRT is rejected: a red popup is shown for 8
        ' seconds and OnGel is reset, so the file and labels below record equal turns.
        If OnGel = True And Spelers.SetTSPBRT = True Then
            Scorebord.NietSchakelen = True
            OnGel = False
            Popup.BackColor = Color.Red
            Popup.Label1.Text = "Te spelen beurten kan niet zonder nabeurt"
            Popup.Width = 700
            Popup.Tijd = 8000
            Popup.ShowDialog()
            Popup.Dispose()
        End If
        ' Stored before the label texts are built, because those texts read Spelers.AantalSets.
        Spelers.AantalSets = NV
        Me.TopMost = False
        Dim fout As Boolean = False
        ' Both the settings copy and the temporary copy get normal attributes first, so the
        ' reader, the writer, the delete and the move below are not stopped by read-only flags.
        Spelers.SetAttribNormal(Spelers.SettingMap & "LastList.dat")
        Spelers.SetAttribNormal(Spelers.TempMap & "LastList.dat")
        Application.DoEvents()
        Try
            Dim r As Integer
            Using sr As StreamReader = New StreamReader(Spelers.SettingMap & "LastList.dat")
                Using sw As StreamWriter = New StreamWriter(Spelers.TempMap & "LastList.dat")
                    sw.WriteLine(sr.ReadLine())
                    sr.ReadLine()
                    sw.WriteLine("Sets")
                    For r = 1 To 10
                        sw.WriteLine(sr.ReadLine())
                    Next
                    sr.ReadLine()
                    sw.WriteLine(NV)
                    sr.ReadLine()
                    If OnGel Then
                        sw.WriteLine("Ongelijk")
                    Else
                        sw.WriteLine("Gelijk")
                    End If
                    For r = 1 To 10
                        sw.WriteLine(sr.ReadLine())
                    Next
                    ' Runs from 0 to 10, so this loop copies 11 lines, not 10.
                    For r = 0 To 10
                        sw.WriteLine(sr.ReadLine())
                    Next
                End Using
            End Using
        Catch
            ' Any read or write error only sets fout, which stops the temp file from replacing the
            ' settings file further down.
            fout = True
        End Try
        ' With one set, every branch produces "Sets zonder nabeurt" or "Sets met nabeurt"
        ' depending only on OnGel, and SetStand shows that text instead of a score.
        If Spelers.AantalSets = 1 Then
            If Spelers.SetTSPBRT = True Then
                If Spelers.MaximumTSBeurten(10) = 1 Then
                    If OnGel = True Then
                        Spelers.CurrentList.Text = "Sets zonder nabeurt"
                    Else
                        Spelers.CurrentList.Text = "Sets met nabeurt"
                    End If
                Else
                    If OnGel = True Then
                        Spelers.CurrentList.Text = "Sets zonder nabeurt"
                    Else
                        Spelers.CurrentList.Text = "Sets met nabeurt"
                    End If

                End If
            Else
                If OnGel = True Then
                    Spelers.CurrentList.Text = "Sets zonder nabeurt"
                Else
                    Spelers.CurrentList.Text = "Sets met nabeurt"
                End If

            End If
            Scorebord.SetStand.Text = Spelers.CurrentList.Text
            Scorebord.SetStand.Font = New Font(Scorebord.SetStand.Font.Name, 16 * Spelers.Verhh)
        Else
            ' With several sets, SetStand shows the sets won by each side, e.g. "2 - 1", in the
            ' same font as SetNr.
            Scorebord.SetStand.Text = Scorebord.GewA & " - " & Scorebord.GewB
            Scorebord.SetStand.Font = Scorebord.SetNr.Font
            ' The maximum number of turns is read from Spelers.MaximumTSBeurten(10). For example,
            ' 5 sets, SetTSPBRT True, equal turns and a maximum of 20 give "5 Sets met nabeurt
            ' naar 20 beurten". With SetTSPBRT False they give "5 Sets met nabeurt - Max 20
            ' beurten". A maximum of 0 leaves the turn part out.
            If Spelers.MaximumTSBeurten(10) = 1 Then
                If OnGel = True Then
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = Spelers.AantalSets & " Sets naar 1 beurt zonder nabeurt"
                    Else
                        Spelers.CurrentList.Text = Spelers.AantalSets & " Sets naar Max 1 beurt zonder nabeurt"
                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = Spelers.AantalSets & " Sets naar 1 beurt met nabeurt"
                    Else
                        Spelers.CurrentList.Text = Spelers.AantalSets & " Sets naar Max 1 beurt met nabeurt"
                    End If
                End If
            Else
                If Spelers.SetTSPBRT = True Then
                    If OnGel = True Then
                        If Spelers.MaximumTSBeurten(10) = 0 Then
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets zonder nabeurt"
                        Else
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets zonder nabeurt" & " - Max " & Spelers.MaximumTSBeurten(10) & " beurten"

                        End If
                    Else
                        If Spelers.MaximumTSBeurten(10) = 0 Then
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets met nabeurt"
                        Else
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets met nabeurt" & " naar " & Spelers.MaximumTSBeurten(10) & " beurten"
                        End If
                    End If
                Else
                    If Spelers.MaximumTSBeurten(10) = 0 Then
                        If OnGel = True Then
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets zonder nabeurt"
                        Else
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets met nabeurt"
                        End If
                    Else
                        If OnGel = True Then
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets zonder nabeurt" & " - Max " & Spelers.MaximumTSBeurten(10) & " beurten"
                        Else
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets met nabeurt" & " - Max " & Spelers.MaximumTSBeurten(10) & " beurten"
                        End If
                    End If
                End If
            End If
        End If
        Application.DoEvents()
        ' The settings file is replaced only if the copy succeeded and both files exist. Both
        ' Using blocks have closed the streams by this point, so delete-then-move does not run
        ' into open handles.
        If fout = False And File.Exists(Spelers.SettingMap & "LastList.dat") = True And File.Exists(Spelers.TempMap & "LastList.dat") = True Then
            File.Delete(Spelers.SettingMap & "LastList.dat")
            Application.DoEvents()
            File.Move(Spelers.TempMap & "LastList.dat", Spelers.SettingMap & "LastList.dat")
        End If
        Application.DoEvents()
        Me.DialogResult = DialogResult.OK
        Spelers.AantalSets = NV
        Me.TopMost = False
        ' OnGel may already have been reset by the popup check at the top of this method.
        Spelers.OngelijkeBeurten = OnGel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Layout is built from 15 * Verhh (Label1.Top), which is used as the margin throughout. Label1
    ''' is stretched to frame everything down to the OK button, and the form height follows from
    ''' Label1.
    ''' </summary>
    Private Sub AantalTespelenSets_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Application.DoEvents()
        OnGel = Spelers.OngelijkeBeurten
        Me.Cursor = Spelers.cur
        ' NV is filled only here and in ValueChanged. When AantalSets is 0 or less, NV takes
        ' the value the spinner shows.
        If Spelers.AantalSets > 0 Then
            NV = Spelers.AantalSets
            NumericUpDown1.Value = NV
        Else
            NV = NumericUpDown1.Value
        End If
        With Me
            ' Every size is a design-size number multiplied by Spelers.Verhh, so the dialog scales
            ' with the screen. For example, with Verhh 0.5 the form is 585 wide.
            .Width = 1170 * Spelers.Verhh
            With Me.Label1
                .Top = 15 * Spelers.Verhh
                .Left = .Top
                .Width = Me.Width - 2 * .Left
            End With
            With Me.Label2
                .Top = Label1.Top * 2
                .Left = 2 * Label1.Left
                .Width = Label1.Width - .Left
                .Height = 105 * Spelers.Verhh
                .Font = New Font(Label1.Font.Name, Math.Floor(60 * Spelers.Verhh))
            End With
            With NumericUpDown1
                .Left = Label2.Left
                .Width = 225 * Spelers.Verhh
            End With
            With Gelijke
                .Left = NumericUpDown1.Right + Label1.Left
                .Top = Label2.Bottom + Label1.Top
                .Width = 750 * Spelers.Verhh
                .Height = Label2.Height
                .Font = Label2.Font
            End With
            With Ongelijke
                .Left = Gelijke.Left
                .Top = Gelijke.Bottom + Label1.Top
                .Width = Gelijke.Width
                .Height = Label2.Height
                .Font = Label2.Font
            End With
            With NumericUpDown1
                ' The spinner top can only be set after Gelijke is placed, because it is aligned
                ' half a margin below Gelijke's top.
                .Top = CInt(Gelijke.Top + Label1.Top / 2)
                .Font = New Font(Label1.Font.Name, Math.Floor(135 * Spelers.Verhh), FontStyle.Regular)
            End With
            With GelijkP
                .Top = Gelijke.Top
                .Left = Gelijke.Right + Label1.Left
                .Width = Gelijke.Height
                .Height = Gelijke.Height
            End With
            ' Highlights the current choice: a tick image and cyan background on the selected
            ' option, a grey "Uit" image and grey colours on the other. The click handlers and the
            ' Up/Down keys repeat the same pattern.
            If OnGel = True Then
                GelijkP.Image = My.Resources.Uit
                OngelijkP.Image = My.Resources.Vinkje
                Gelijke.BackColor = Color.LightGray
                Gelijke.ForeColor = Color.Gray
                Ongelijke.BackColor = Color.Cyan
                Ongelijke.ForeColor = Color.Black
            Else
                GelijkP.Image = My.Resources.Vinkje
                OngelijkP.Image = My.Resources.Uit
                Gelijke.BackColor = Color.Cyan
                Gelijke.ForeColor = Color.Black
                Ongelijke.BackColor = Color.LightGray
                Ongelijke.ForeColor = Color.Gray
            End If
            With OngelijkP
                .Top = Ongelijke.Top
                .Left = GelijkP.Left
                .Width = GelijkP.Height
                .Height = GelijkP.Height
            End With
            With OK_Button
                .Width = 320 * Spelers.Verhh
                .Height = Label2.Height
                .Font = Label2.Font
                .Left = CInt(Me.Width / 2 - OK_Button.Width / 2)
                .Top = NumericUpDown1.Bottom + 2 * Label1.Top
            End With
            Label1.Height = OK_Button.Bottom + Label1.Top
            Application.DoEvents()
            Me.Height = Label1.Bottom + Label1.Top
            ' Spelers.ResH and ResV are used as the screen size for centring.
            Me.Left = CInt(Spelers.ResH / 2 - Me.Width / 2)
            Me.Top = CInt(Spelers.ResV / 2 - Me.Height / 2)
            NumericUpDown1.Select()

            ' Puts the mouse pointer on the OK button's right edge, halfway down it, in screen
            ' coordinates (form position plus button position).
            SetCursorPos(OK_Button.Right + Me.Left, CInt(Me.Top + OK_Button.Top + (OK_Button.Height / 2)))
            ' TopMost is switched on and off around DoEvents to bring the dialog to the front
            ' without leaving it always on top.
            Me.TopMost = True
            Application.DoEvents()
            Me.TopMost = False
        End With

    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' The low bit of GetKeyState is the NumLock toggle state. 1 means toggled on, and -127
        ' (&HFF81 as a Short) means toggled on while the key is held down. In either case a press
        ' and release are sent, which switches NumLock off.
        If GetKeyState(VK_NUMLOCK) = 1 Or GetKeyState(VK_NUMLOCK) = -127 Then
            keybd_event(VK_NUMLOCK, 0, 0, IntPtr.Zero)
            keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, IntPtr.Zero)
        End If
    End Sub

    ''' <summary>
    ''' The label and its picture box each have their own handler with the same effect: select equal
    ''' turns.
    ''' </summary>
    Private Sub Gelijke_Click(sender As Object, e As EventArgs) Handles Gelijke.Click
        OnGel = False
        GelijkP.Image = My.Resources.Vinkje
        OngelijkP.Image = My.Resources.Uit
        Gelijke.BackColor = Color.Cyan
        Gelijke.ForeColor = Color.Black
        Ongelijke.BackColor = Color.LightGray
        Ongelijke.ForeColor = Color.Gray
    End Sub

    Private Sub GelijkP_Click(sender As Object, e As EventArgs) Handles GelijkP.Click
        OnGel = False
        GelijkP.Image = My.Resources.Vinkje
        OngelijkP.Image = My.Resources.Uit
        Gelijke.BackColor = Color.Cyan
        Gelijke.ForeColor = Color.Black
        Ongelijke.BackColor = Color.LightGray
        Ongelijke.ForeColor = Color.Gray
    End Sub

    ''' <summary>
    ''' Same as OngelijkP_Click: select unequal turns.
    ''' </summary>
    Private Sub Ongeglijke_Click(sender As Object, e As EventArgs) Handles Ongelijke.Click
        OnGel = True
        GelijkP.Image = My.Resources.Uit
        OngelijkP.Image = My.Resources.Vinkje
        Gelijke.BackColor = Color.LightGray
        Gelijke.ForeColor = Color.Gray
        Ongelijke.BackColor = Color.Cyan
        Ongelijke.ForeColor = Color.Black
    End Sub

    Private Sub OngelijkP_Click(sender As Object, e As EventArgs) Handles OngelijkP.Click
        OnGel = True
        GelijkP.Image = My.Resources.Uit
        OngelijkP.Image = My.Resources.Vinkje
        Gelijke.BackColor = Color.LightGray
        Gelijke.ForeColor = Color.Gray
        Ongelijke.BackColor = Color.Cyan
        Ongelijke.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Keys are caught here so the spinner and buttons do not handle them first. F5 is swallowed.
    ''' Up chooses equal turns and Down chooses unequal turns.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Select Case keyData

            Case Keys.F5
                Return True
            Case Keys.Down
                OnGel = True
                GelijkP.Image = My.Resources.Uit
                OngelijkP.Image = My.Resources.Vinkje
                Gelijke.BackColor = Color.LightGray
                Gelijke.ForeColor = Color.Gray
                Ongelijke.BackColor = Color.Cyan
                Ongelijke.ForeColor = Color.Black
                Return True
            Case Keys.Up
                OnGel = False
                GelijkP.Image = My.Resources.Vinkje
                OngelijkP.Image = My.Resources.Uit
                Gelijke.BackColor = Color.Cyan
                Gelijke.ForeColor = Color.Black
                Ongelijke.BackColor = Color.LightGray
                Ongelijke.ForeColor = Color.Gray
                Return True
            ' Left/Subtract and Right/Add step the spinner by 2. The guards keep the value between
            ' 1 and 98: 3 goes to 1, but 2 stays at 2. 96 goes to 98, but 97 stays at 97.
            Case Keys.Left
                If NumericUpDown1.Value > 2 Then NumericUpDown1.Value -= 2
                Return True
            Case Keys.Right
                If NumericUpDown1.Value < 97 Then NumericUpDown1.Value += 2
                Return True
            Case Keys.Subtract
                If NumericUpDown1.Value > 2 Then NumericUpDown1.Value -= 2
                Return True
            Case Keys.Add
                If NumericUpDown1.Value < 97 Then NumericUpDown1.Value += 2
                Return True
            ' Any other key gets the normal form handling.
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function
    ''' <summary>
    ''' Builds the same CurrentList texts as OK_Button_Click, but uses Spelers.BeurtenMaximum as the
    ''' turn limit, reads Spelers.AantalSets rather than NV, and does not change Scorebord.SetStand.
    ''' For example, 3 sets, SetTSPBRT False, unequal turns and a maximum of 25 give "3 Sets zonder
    ''' nabeurt - Max 25 beurten".
    ''' </summary>
    Public Sub Setname()
        If Spelers.AantalSets = 1 Then
            If Spelers.SetTSPBRT = True Then
                If Spelers.BeurtenMaximum = 1 Then
                    If OnGel = True Then
                        Spelers.CurrentList.Text = "Sets zonder nabeurt"
                    Else
                        Spelers.CurrentList.Text = "Sets met nabeurt"
                    End If
                Else
                    If OnGel = True Then
                        Spelers.CurrentList.Text = "Sets zonder nabeurt"
                    Else
                        Spelers.CurrentList.Text = "Sets met nabeurt"
                    End If

                End If
            Else
                If OnGel = True Then
                    Spelers.CurrentList.Text = "Sets zonder nabeurt"
                Else
                    Spelers.CurrentList.Text = "Sets met nabeurt"
                End If
            End If

        Else
            If Spelers.BeurtenMaximum = 1 Then
                If OnGel = True Then
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = Spelers.AantalSets & " Sets naar 1 beurt zonder nabeurt"
                    Else
                        Spelers.CurrentList.Text = Spelers.AantalSets & " Sets naar Max 1 beurt zonder nabeurt"
                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = Spelers.AantalSets & " Sets naar 1 beurt met nabeurt"
                    Else
                        Spelers.CurrentList.Text = Spelers.AantalSets & " Sets naar Max 1 beurt met nabeurt"
                    End If
                End If
            Else
                If Spelers.SetTSPBRT = True Then
                    If OnGel = True Then
                        If Spelers.BeurtenMaximum = 0 Then
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets zonder nabeurt"
                        Else
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets zonder nabeurt" & " - Max " & Spelers.BeurtenMaximum & " beurten"

                        End If
                    Else
                        If Spelers.BeurtenMaximum = 0 Then
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets met nabeurt"
                        Else
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets met nabeurt" & " naar " & Spelers.BeurtenMaximum & " beurten"
                        End If
                    End If
                Else
                    If Spelers.BeurtenMaximum = 0 Then
                        If OnGel = True Then
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets zonder nabeurt"
                        Else
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets met nabeurt"
                        End If
                    Else
                        If OnGel = True Then
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets zonder nabeurt" & " - Max " & Spelers.BeurtenMaximum & " beurten"
                        Else
                            Spelers.CurrentList.Text = Spelers.AantalSets & " Sets met nabeurt" & " - Max " & Spelers.BeurtenMaximum & " beurten"
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub NumericUpDown1_MouseWheel(sender As Object, e As MouseEventArgs) Handles NumericUpDown1.MouseWheel
        With DirectCast(sender, NumericUpDown)
            ' The increment is 2 divided by the system's wheel scroll lines, so the per-line steps
            ' of one notch add up to about 2. For example, with 3 lines each step is 2/3. NV gets
            ' the value rounded to a whole number.
            .Increment = 1D / SystemInformation.MouseWheelScrollLines * 2
        End With
    End Sub

    ''' <summary>
    ''' Wheel over the form steps the spinner by 2, up to just below 997 and down to no lower than
    ''' 1. Setting Value outside the spinner's own Minimum/Maximum throws, and the empty Catch
    ''' ignores that.
    ''' </summary>
    Private Sub Me_MouseWheel(sender As Object, e As MouseEventArgs) Handles MyBase.MouseWheel
        Try
            If e.Delta > 0 Then
                If NumericUpDown1.Value < 997 Then
                    NumericUpDown1.Value += 2
                End If
            Else
                If NumericUpDown1.Value > 1 Then
                    NumericUpDown1.Value -= 2
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' This is the only place besides Load where NV changes, so every key, wheel or typed change
    ''' reaches NV through this event.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        NV = NumericUpDown1.Value
    End Sub
End Class
