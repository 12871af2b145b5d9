' Helpers for the Spelers form: system queries (taskbar, printers through WMI, fonts, file
' attributes, date parsing, text size), default-speaker volume and mute through NAudio Core Audio,
' and keyboard routing. ProcessCmdKey sees keys before the focused control. In TextMode the
' arrows, Backspace, Enter and Tab move focus through 30 numbered rows, each a Label/textBox pair
' plus a LabelN/TSP pair. Outside TextMode the arrows call GoUp, GoDown, GoLeft or GoRight, or
' close and restart actions. ProcessCmdKey and KeyenterKeyTabDown use the form-level fields
' Entervalue, Labelbox, LabelNr, TtextBox, TTSPbox and their name strings as scratch, so after a
' call these hold the last row visited.
Option Compare Text

Imports System.Drawing.Printing
Imports System.IO
Imports NAudio.CoreAudioApi
Imports System.Management

Partial Public Class Spelers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only heights are compared, so a taskbar docked at the top or bottom gives True, while one
    ''' docked left or right leaves the heights equal and gives False.
    ''' </summary>
    Public Shared Function IsTaskbarVisible() As Boolean
        Return (Math.Abs(Screen.PrimaryScreen.Bounds.Height - Screen.PrimaryScreen.WorkingArea.Height) > 0)
    End Function
    ''' <summary>
    ''' IsValid is False when the name matches no installed printer, and any exception while setting
    ''' the name is also reported as False.
    ''' </summary>
    Private Function CheckPrinter(ByVal printerName As String) As Boolean
        Try
            Dim pd As PrintDocument = New PrintDocument()
            pd.PrinterSettings.PrinterName = printerName
            Return pd.PrinterSettings.IsValid
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when no matching printer was counted as offline or usable; otherwise it returns
    ''' the WorkOffline value of the last matching row. The exclusion test reads printerName, not
    ''' each row, so it gives the same answer for every match. Example: one valid match without
    ''' excluded text and WorkOffline False gives OffLine 0 and UsbPrinter 1, so the result is
    ''' False. A name containing " PDF" with WorkOffline False leaves both counters at 0 and gives
    ''' True, as does a query with no rows.
    ''' </summary>
    Friend Function PrinterIsUSB(ByVal printerName As String) As Boolean
        Dim OffL As Boolean = False
        ' Backslashes and single quotes are escaped because the name is placed inside a quoted WQL
        ' string; Nothing becomes an empty string.
        Dim safePrinterName As String = If(printerName, "").Replace("\", "\\").Replace("'", "\'")
        ' The leading % makes LIKE match every printer whose name ends with the given text, so
        ' several rows can come back.
        Dim m_strQurey As String = String.Format("SELECT * from Win32_Printer WHERE Name LIKE '%{0}'", safePrinterName)
        Dim OffLine As Byte = 0
        Dim UsbPrinter As Byte = 0
        Using search = New ManagementObjectSearcher(m_strQurey)
            Using objects As ManagementObjectCollection = search.Get
                ' A ManagementException during enumeration ends the loop silently, and the counts
                ' gathered so far still decide the result.
                Try
                    For Each queryObj As ManagementObject In objects
                        If InStr(UCase(printerName), " PDF", CompareMethod.Text) = 0 And InStr(UCase(printerName), "ONENOTE", CompareMethod.Text) = 0 And InStr(UCase(printerName), "XPS DOCUMENT", CompareMethod.Text) = 0 And InStr(UCase(printerName), "DOCUMENT WRITER", CompareMethod.Text) = 0 And InStr(UCase(printerName), "FAX", CompareMethod.Text) = 0 Then
                            If CheckPrinter(printerName) Then UsbPrinter += 1
                        End If
                        ' The property is turned into text and converted back to Boolean, so
                        ' "True" or "False" become the flag; OffL is overwritten on each row.
                        OffL = queryObj.Properties("WorkOffline").Value.ToString
                        If OffL = True Then OffLine += 1
                    Next
                Catch e As ManagementException
                End Try
            End Using
        End Using
        If OffLine = 0 And UsbPrinter = 0 Then Return True
        Return OffL
    End Function
    ''' <summary>
    ''' Read-only view of the shared _KeyboardDelay field.
    ''' </summary>
    Public Shared ReadOnly Property KeyboardDelay() As Integer
        Get
            Return _KeyboardDelay
        End Get
    End Property
    ''' <summary>
    ''' Resets attributes such as ReadOnly and Hidden, and a missing path is ignored. With no
    ''' declared return type it returns Object, always Nothing.
    ''' </summary>
    Public Function SetAttribNormal(ByVal ATFile As String)
        ' Attributes to normal
        If File.Exists(ATFile) Then File.SetAttributes(ATFile, FileAttributes.Normal)
        Return Nothing
    End Function

    ''' <summary>
    ''' Parses with the current culture's formats; the parsed value is discarded and only success is
    ''' reported.
    ''' </summary>
    Public Function IsDate(ByVal input As String) As Boolean
        Dim dummyDate As DateTime
        Return DateTime.TryParse(input, dummyDate)

    End Function

    ''' <summary>
    ''' Measures against a Graphics for the desktop window (handle zero), so no control has to be
    ''' shown first; with no declared return type the SizeF comes back boxed as Object.
    ''' </summary>
    Public Function MeasureString(ByVal input As String, ByVal Fontn As System.Drawing.Font)
        Dim strSize As New SizeF
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            strSize = g.MeasureString(input, Fontn)
        End Using
        Return strSize
    End Function

    ''' <summary>
    ''' Tests the lowest bit, which also holds for negatives: -4 And 1 is 0 (even), -3 And 1 is 1
    ''' (odd).
    ''' </summary>
    Private Function isEven(ByVal numToCheck As Integer) As Boolean
        Return (numToCheck And 1) = 0
    End Function

    ''' <summary>
    ''' Reads the mute flag of the default playback device for the multimedia role, creating a new
    ''' enumerator on each call.
    ''' </summary>
    Private Function Getmute() As Boolean

        Dim MMDE As New MMDeviceEnumerator()

        If MMDE.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia).AudioEndpointVolume.Mute = True Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Turns the 0.0 to 1.0 scalar of the default playback device into a percentage, e.g. 0.5 gives
    ''' 50; CInt rounds halves to even. While vsi stays 0, a negative result becomes 0.
    ''' </summary>
    Friend Function GetVol() As Integer
        Dim vsi As Integer = 0
        Dim MMDE As New MMDeviceEnumerator()
        Dim DefaultDevice As MMDevice
        DefaultDevice = MMDE.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia)
        Dim volume As Integer = 0
        volume = CInt(DefaultDevice.AudioEndpointVolume.MasterVolumeLevelScalar * 100)
        If volume < vsi Then
            volume = CInt(vsi / 100)
        End If
        Return volume
    End Function
    ''' <summary>
    ''' GDI+ substitutes another family when the requested one is missing, so comparing the created
    ''' font's Name with the request, ignoring case, tells whether it is installed.
    ''' </summary>
    Public Shared Function IsFontInstalled(ByVal FontName As String) As Boolean
        Using FontTester As New Font(FontName, 10)
            Return String.Compare(FontName, FontTester.Name, StringComparison.InvariantCultureIgnoreCase) = 0
        End Using

    End Function
    ''' <summary>
    ''' ScorebordSoundVolume is used as a percentage: / is floating-point division in VB, so 75 sets
    ''' the scalar to 0.75.
    ''' </summary>
    Friend Sub SetVol()
        Dim MMDE As New MMDeviceEnumerator()
        MMDE.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia).AudioEndpointVolume.MasterVolumeLevelScalar = ScorebordSoundVolume / 100
    End Sub

    ''' <summary>
    ''' ES_CONTINUOUS keeps the system and display awake until the thread calls
    ''' SetThreadExecutionState again without the other flags; the previous state is returned.
    ''' </summary>
    Private Function No_Sleep() As EXECUTION_STATE
        Return SetThreadExecutionState(EXECUTION_STATE.ES_SYSTEM_REQUIRED Or EXECUTION_STATE.ES_DISPLAY_REQUIRED Or EXECUTION_STATE.ES_CONTINUOUS)
    End Function

    ''' <summary>
    ''' Returning True consumes a key. A case that falls out of the Select returns the default
    ''' False, so the key gets normal processing; this is how Backspace and the horizontal arrows
    ''' still edit text in TextMode.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' keyData becomes its numeric text and is compared with numeric cases, so a key held with
        ' Shift, Ctrl or Alt carries extra bits and matches none of them.
        Dim ky As String = CStr(keyData)
        ' Knipper is started on every key press, before any case is tested.
        Knipper.Start()
        Select Case ky
            Case 175
                ' Redrawing is locked while MsgNo is sent to the form's own handle, then released;
                ' an exception from the send is ignored so the unlock still runs.
                LockWindowUpdate(Handle)
                Try
                    SendMessageW(Me.Handle, MsgNo, Me.Handle, New IntPtr(VolDn))
                Catch
                End Try
                LockWindowUpdate(IntPtr.Zero)
                Return True
            ' After the same message pattern, the form moves right when not in TextMode and Nr is
            ' 2, stopping StartTimer and setting OpenWith174 first.
            Case 174
                LockWindowUpdate(Me.Handle)
                Try
                    SendMessageW(Me.Handle, MsgNo, Me.Handle, New IntPtr(VolUp))
                Catch
                End Try
                LockWindowUpdate(IntPtr.Zero)
                If TextMode = False AndAlso Nr = 2 Then
                    StartTimer.Stop()
                    OpenWith174 = True
                    GoRight()
                    Return True
                Else
                    Return True
                End If
            ' 116 and Num Lock are consumed without action.
            Case 116
                Return True
            Case VK_NUMLOCK
                Return True
            ' In TextMode this acts like Enter or Tab, otherwise it calls GoDown; while NoAction
            ' is True the key is only consumed.
            Case 40
                If NoAction = False Then
                    If TextMode = True Then
                        KeyenterKeyTabDown()
                        Return True
                    Else
                        GoDown()
                        Return True
                    End If
                Else
                    Return True
                End If
            ' Walks the 30 rows for the focused box. In an empty textBox of row 2 or later with
            ' Backkey False, focus jumps to the previous row's TSP box with the caret at the end,
            ' e.g. empty textBox5 goes to TSP4. Otherwise Backkey is set True and the key falls
            ' through, so the textbox deletes normally.
            Case 8
                If TextMode = True Then
                    For Entervalue = 1 To 30
                        Labelstring = "Label" & CStr(Entervalue)
                        ' Controls are looked up by name in the form's own collection, so every
                        ' one of the 30 names must be a direct child of the form; a missing one
                        ' gives Nothing and the next member access throws.
                        Labelbox = CType(Me.Controls(Labelstring), Label)
                        Labelnummerstring = "LabelN" & CStr(Entervalue)
                        LabelNr = CType(Me.Controls(Labelnummerstring), Label)
                        Ttextboxstring = "textBox" & CStr(Entervalue)

                        TtextBox = CType(Me.Controls(Ttextboxstring), TextBox)
                        TTSPBoxstring = "TSP" & CStr(Entervalue)
                        TTSPbox = CType(Me.Controls(TTSPBoxstring), TextBox)
                        If TtextBox.Focused = True Then
                            If TtextBox.TextLength <> 0 Or Backkey = True Or Entervalue = 1 Then
                            Else
                                TtextBox.BackColor = Color.White
                                Labelbox.BackColor = TtextBox.BackColor
                                Labelnummerstring = "LabelN" & CStr(Entervalue - 1)
                                LabelNr = CType(Me.Controls(Labelnummerstring), Label)

                                TTSPBoxstring = "TSP" & CStr(Entervalue - 1)
                                TTSPbox = CType(Me.Controls(TTSPBoxstring), TextBox)
                                TTSPbox.Focus()
                                TTSPbox.Select(TTSPbox.TextLength, 0)
                                If TTSPbox.BackColor <> Color.Aqua Then
                                    TTSPbox.BackColor = Color.LightBlue
                                    LabelNr.BackColor = TTSPbox.BackColor
                                End If
                                Return True
                            End If
                            Backkey = True
                        End If
                        ' An empty TSP box with Backkey False sends focus to the same row's
                        ' textBox; the TSP box turns white unless it is Aqua.
                        If TTSPbox.Focused = True Then
                            LabelNr.BackColor = TTSPbox.BackColor
                            If TTSPbox.BackColor <> Color.Aqua Then
                                TTSPbox.BackColor = Color.White
                                TTSPbox.ForeColor = Color.Black
                            End If
                            If TTSPbox.TextLength <> 0 Or Backkey = True Then

                            Else
                                TtextBox.BackColor = Color.LightBlue
                                Labelbox.BackColor = TtextBox.BackColor
                                LabelNr.BackColor = TTSPbox.BackColor
                                TtextBox.Focus()
                                TtextBox.Select(TtextBox.TextLength, 0)
                                Return True
                            End If
                            Backkey = True
                        End If
                    Next
                End If
            ' Reverses the Enter/Tab order: textBox n goes to TSP n-1, and TSP n goes to textBox
            ' n. Row 1 is outside the loop, so when textBox1, TSP1 or no grid box has focus, focus
            ' lands on TextBox1.
            Case 38
                If TextMode = True Then
                    For Entervalue = 2 To 30
                        Labelstring = "Label" & CStr(Entervalue)
                        Labelbox = CType(Me.Controls(Labelstring), Label)
                        Labelnummerstring = "LabelN" & CStr(Entervalue)
                        LabelNr = CType(Me.Controls(Labelnummerstring), Label)
                        Ttextboxstring = "textBox" & CStr(Entervalue)
                        TtextBox = CType(Me.Controls(Ttextboxstring), TextBox)
                        TTSPBoxstring = "TSP" & CStr(Entervalue)
                        TTSPbox = CType(Me.Controls(TTSPBoxstring), TextBox)
                        If TtextBox.Focused = True Then
                            TtextBox.BackColor = Color.White
                            Labelbox.BackColor = TtextBox.BackColor
                            Labelnummerstring = "LabelN" & CStr(Entervalue - 1)
                            LabelNr = CType(Me.Controls(Labelnummerstring), Label)

                            TTSPBoxstring = "TSP" & CStr(Entervalue - 1)
                            TTSPbox = CType(Me.Controls(TTSPBoxstring), TextBox)
                            TTSPbox.Focus()
                            TTSPbox.Select(TTSPbox.TextLength, 0)
                            If TTSPbox.BackColor <> Color.Aqua Then
                                TTSPbox.BackColor = Color.LightBlue
                                LabelNr.BackColor = TTSPbox.BackColor
                            End If
                            Return True
                        End If
                        If TTSPbox.Focused = True Then
                            LabelNr.BackColor = TTSPbox.BackColor
                            If TTSPbox.BackColor <> Color.Aqua Then
                                TTSPbox.BackColor = Color.White
                                TTSPbox.ForeColor = Color.Black
                            End If
                            TtextBox.BackColor = Color.LightBlue
                            Labelbox.BackColor = TtextBox.BackColor
                            LabelNr.BackColor = TTSPbox.BackColor
                            TtextBox.Focus()
                            TtextBox.Select(TtextBox.TextLength, 0)
                            Return True
                        End If
                    Next
                    ' Recolouring is skipped while TSP1 is Red, but focus still moves to TextBox1.
                    If TSP1.BackColor <> Color.Red Then
                        TSP1.BackColor = Color.White
                        Label1.BackColor = Color.White
                        TextBox1.BackColor = Color.LightBlue
                        Label1.BackColor = Color.LightBlue
                        LabelN1.BackColor = TSP1.BackColor
                    End If
                    TextBox1.Focus()
                    TextBox1.Select(TextBox1.TextLength, 0)
                    Return True
                ElseIf Skey = True Then
                    ' When ReopenNotAllowed is set, Dialog2 shows two fixed lines and is disposed.
                    ' Otherwise PreventClosing is cleared, pending messages run and HerstartTimer
                    ' starts.
                    If ReopenNotAllowed = True Then

                        Dialog2.Label1.Text = "De laatste gespeelde wedstrijd is niet de laatste geopende wedstrijd"
                        Dialog2.Label2.Text = "Open de laatste gespeelde wedstrijd vanuit de uitslagen"
                        Dialog2.ShowDialog()
                        Dialog2.Dispose()
                        Return True
                    Else
                        PreventClosing = False
                        Application.DoEvents()
                        HerstartTimer.Start()
                        Return True
                    End If
                Else
                    GoUp()
                    Return True
                End If
            ' These codes are consumed only while Scorebord is visible; otherwise they fall
            ' through to normal handling.
            Case 102, 34
                If Scorebord.Visible = True Then
                    Return True
                End If
            Case 39
                ' Consumed while ScorebordIsOpening. Outside TextMode it calls AfsluitenClick when
                ' Skey is set, otherwise GoRight. In TextMode it falls through so the caret moves.
                If ScorebordIsOpening = True Then
                    Return True
                ElseIf TextMode = False Then

                    If Skey = True Then
                        AfsluitenClick()
                        Return True
                    Else
                        GoRight()
                        Return True
                    End If
                End If
            Case 37
                If TextMode = False Then

                    ' ClosewindowsWhenClosed is cleared before AfsluitenClick runs.
                    If SBClose = True Then
                        ClosewindowsWhenClosed = False
                        AfsluitenClick()
                        Return True
                    Else
                        GoLeft()
                        Return True
                    End If
                End If
            Case 13
                If TextMode = True Then
                    KeyenterKeyTabDown()
                    Return True
                End If
            Case 9
                If TextMode = True Then
                    KeyenterKeyTabDown()
                    Return True
                Else
                    ' Outside TextMode, Tab is replaced by an Escape key press through SendKeys.
                    SendKeys.Send("{ESC}")
                    Return True
                End If


        End Select
    End Function

    ''' <summary>
    ''' Moves focus one step forward: textBox n to TSP n, TSP n to textBox n+1. The box gaining
    ''' focus turns LightBlue and the one left turns White, except Aqua TSP boxes and textBoxes in
    ''' SelectionBoxColor or SelBackColor, which keep their colour.
    ''' </summary>
    Public Sub KeyenterKeyTabDown()


        If TextMode = True Then
            For Entervalue = 1 To 30
                Labelstring = "Label" & CStr(Entervalue)
                Labelbox = CType(Me.Controls(Labelstring), Label)
                Labelnummerstring = "LabelN" & CStr(Entervalue)
                LabelNr = CType(Me.Controls(Labelnummerstring), Label)
                Ttextboxstring = "textBox" & CStr(Entervalue)
                TtextBox = CType(Me.Controls(Ttextboxstring), TextBox)
                TTSPBoxstring = "TSP" & CStr(Entervalue)
                TTSPbox = CType(Me.Controls(TTSPBoxstring), TextBox)

                ' After moving on from a TSP box the loop exits, so rows below it are not touched.
                If TTSPbox.Focused = True Then
                    If TTSPbox.BackColor <> Color.Aqua Then
                        TTSPbox.BackColor = Color.White
                        LabelNr.BackColor = TTSPbox.BackColor
                    End If
                    If TtextBox.BackColor <> SelectionBoxColor And TtextBox.BackColor <> SelBackColor Then
                        TtextBox.BackColor = Color.White
                        Labelbox.BackColor = TtextBox.BackColor
                        BackColorA = False
                    End If
                    ' Row 30 is the last, so TSP30 continues at textBox1.
                    If Entervalue < 30 Then
                        Ttextboxstring = "textBox" & CStr(Entervalue + 1)
                        Labelstring = "Label" & CStr(Entervalue + 1)
                    Else
                        Ttextboxstring = "textBox" & CStr(1)
                        Labelstring = "Label" & CStr(1)
                    End If
                    TtextBox = CType(Me.Controls(Ttextboxstring), TextBox)
                    Labelbox = CType(Me.Controls(Labelstring), Label)
                    TtextBox.Focus()
                    If TtextBox.BackColor <> SelectionBoxColor And TtextBox.BackColor <> SelBackColor Then
                        TtextBox.BackColor = Color.LightBlue
                        TtextBox.ForeColor = Color.Black
                        BackColorA = False
                    End If
                    Labelbox.BackColor = TtextBox.BackColor
                    TtextBox.Select(TtextBox.TextLength, 0)
                    Exit For
                Else
                    ' The textBox being left is remembered in SelectedTxtbox and SelectedLabel.
                    ' The loop does not exit here, so every later row goes through the branch
                    ' below.
                    If TtextBox.Focused = True Then
                        TtextBox.BackColor = Color.White
                        Labelbox.BackColor = TtextBox.BackColor
                        SelectedTxtbox = TtextBox
                        SelectedLabel = Labelbox
                        TTSPbox.Focus()
                        If TTSPbox.BackColor <> Color.Aqua Then
                            TTSPbox.BackColor = Color.LightBlue
                            TTSPbox.Select(TTSPbox.TextLength, 0)
                            LabelNr.BackColor = TTSPbox.BackColor

                        End If
                    Else
                        ' Each row passed without focus has its TSP box reset to white unless it
                        ' is Aqua, which clears stale highlights on every call.
                        If TTSPbox.BackColor <> Color.Aqua Then
                            TTSPbox.BackColor = Color.White
                            TTSPbox.ForeColor = Color.Black
                            LabelNr.BackColor = TTSPbox.BackColor

                        End If
                    End If
                End If
            Next
        End If
    End Sub
End Class
