' Shows a 30-row player list, where each row has a name box, a points box (TSP), a Label and a
' LabelN, and lets the user pick players before the scoreboard opens. Laadlijst fills the rows
' from the data file; ClickHandler, GoUp, GoDown and GoRight move focus between rows and toggle
' which rows are selected. These methods share form-level state: a row counts as selected when its
' name box has SelectionBoxColor or SelBackColor. Row-indexed arrays SelectedTextbox, SelectedName
' and SelectedTSP mirror that choice, Nr counts the selected rows, and ItemNr and ItemNr2 hold the
' first and second picks. Laadlijst sizes those arrays to indexes 0–30 and sets Nr to 0, so it
' begins a fresh list. Option Compare Text makes string comparisons in this file, such as the
' tests against "", ignore case.
Option Compare Text

Partial Public Class Spelers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each row's controls are found by building their names, "textBox" plus the row number and
    ''' "TSP" plus the row number, and looking them up in Controls. Every row is blanked first, so
    ''' rows stay empty when the data file is missing.
    ''' </summary>
    Friend Sub Laadlijst()

        ' Each array gets indexes 0 to 30, so row numbers 1 to 30 can be used directly as indexes
        ' and slot 0 stays unused. ReDim without Preserve also drops any earlier selection.
        ReDim NamenChecklist(30)
        ReDim TSPChecklist(30)
        ReDim SelectedTextbox(30)
        ReDim SelectedTSP(30)
        ReDim SelectedName(30)

        ' No rows are selected after a reload, so the count of selected rows starts again at zero.
        Nr = 0

        For teller = 1 To 30
            Ttextboxstring = Chr(116) & "extBox" & teller
            TtextBox = Controls(Ttextboxstring)
            TTSPBoxstring = "TSP" & teller
            TTSPbox = Controls(TTSPBoxstring)

            TtextBox.Text = ""
            TTSPbox.Text = ""
        Next teller

        If IO.File.Exists(GegevensOpslagBestand) Then
            Using obj As New IO.StreamReader(GegevensOpslagBestand)
                For Teller = 1 To 30
                    Ttextboxstring = Chr(116) & "extBox" & Teller
                    TtextBox = Controls(Ttextboxstring)
                    TTSPBoxstring = "TSP" & Teller
                    TTSPbox = Controls(TTSPBoxstring)

                    TtextBox.Text = obj.ReadLine()
                    TTSPbox.Text = obj.ReadLine()

                    TtextBox.Select(0, 0)
                    TtextBox.SelectionLength = 0
                    ' NamenChecklist and TSPChecklist keep the loaded values separately from the
                    ' boxes, so they stay unchanged while the user edits the boxes.
                    NamenChecklist(Teller) = TtextBox.Text
                    TSPChecklist(Teller) = TTSPbox.Text
                Next Teller
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The form is forced to maximized on every click. TextMode takes a separate path that only
    ''' recolours rows. Otherwise, the first click can be used only to bring the mouse cursor back,
    ''' and after that the button decides between toggling a selection (left) and opening the
    ''' opponent overview (right).
    ''' </summary>
    Private Sub ClickHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        NoAction = False
        If Me.WindowState <> FormWindowState.Maximized Then Me.WindowState = FormWindowState.Maximized

        ' In text-editing mode, clicks only move the light-blue highlight to whichever box has
        ' focus. Each Label follows its name box and each LabelN follows its points box. Nothing
        ' is selected here, and the method returns before any cursor or timer handling.
        If TextMode Then
            For Teller As Integer = 1 To 30
                Labelstring = Chr(76) & "abel" & Teller
                Labelbox = Controls(Labelstring)
                Labelnummerstring = Chr(76) & "abelN" & Teller
                LabelNr = Controls(Labelnummerstring)
                Ttextboxstring = Chr(116) & "extBox" & Teller
                TtextBox = Controls(Ttextboxstring)
                TTSPBoxstring = Chr(84) & "SP" & Teller
                TTSPbox = Controls(TTSPBoxstring)

                If TtextBox.Focused Then
                    TtextBox.BackColor = Color.LightBlue
                    Labelbox.BackColor = TtextBox.BackColor
                Else
                    TtextBox.BackColor = Color.White
                    Labelbox.BackColor = Color.White
                End If

                If TTSPbox.Focused Then
                    ' A points box painted Aqua keeps that colour whether or not it has focus, and
                    ' so does its LabelN.
                    If TTSPbox.BackColor <> Color.Aqua Then
                        TTSPbox.BackColor = Color.LightBlue
                        LabelNr.BackColor = TTSPbox.BackColor
                    End If
                Else
                    If TTSPbox.BackColor <> Color.Aqua Then
                        TTSPbox.BackColor = Color.White
                        LabelNr.BackColor = TTSPbox.BackColor
                        TTSPbox.ForeColor = Color.Black
                    End If
                End If
            Next Teller
            Exit Sub
        End If

        Keepmouse = True

        ' Because And and Or here are not short-circuit operators, all parts are evaluated. This
        ' branch runs only until FirstMouseSet is set. It takes the click only to restore the
        ' cursor, so the click does not also select a row.
        If Not FirstMouseSet And (KeepMouseVisible Or Not MouseStatus >= 0) Then
            KeepMouseVisible = False
            If Not MouseStatus >= 0 Then
                ' The cursor is placed at the horizontal centre of textBox1, 56 × Verhv pixels
                ' below its top edge.
                SetCursorPos(TextBox1.Left + TextBox1.Width / 2, TextBox1.Top + (56 * Verhv))
                TextBox1.Select()
                TextBox1.Select(0, 0)
                Application.DoEvents()
                ' ShowCursor(True) raises the Windows cursor display counter by one and returns
                ' the new value. The cursor is visible only once that counter reaches 0, so the
                ' loop repeats until it does. For example, a counter of −3 needs three calls.
                Do Until MouseStatus >= 0
                    MouseStatus = ShowCursor(True)
                Loop
                Scorebord.Mousetimer.Stop()
                FirstMouseSet = True
                Scorebord.Mousetimer.Stop()
                HideCaret(TextBox1.Handle.ToInt32())
            End If
            TextBox1.SelectionLength = 0
            TextBox29.SelectionLength = 0
            Exit Sub
        End If

        ' Mousetimer is stopped before any button is handled, so the cursor is not hidden again
        ' while the click is being processed.
        Scorebord.Mousetimer.Stop()
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                For Teller As Integer = 1 To 30
                    Labelstring = "Label" & Teller
                    Labelbox = Controls(Labelstring)
                    Labelnummerstring = Chr(76) & "abelN" & Teller
                    LabelNr = Controls(Labelnummerstring)
                    Ttextboxstring = Chr(116) & "extBox" & Teller
                    TtextBox = Controls(Ttextboxstring)
                    TTSPBoxstring = Chr(84) & "SP" & Teller
                    TTSPbox = Controls(TTSPBoxstring)

                    ' When a points box has focus, the click only restores the colours of that row
                    ' and leaves selection alone. The method also ends here without recounting Nr.
                    If TTSPbox.Focused Then 'when punten box is clicked first set textbox
                        If TtextBox.BackColor <> SelectionBoxColor And TtextBox.BackColor <> SelBackColor Then TtextBox.BackColor = Color.White
                        Labelbox.BackColor = TtextBox.BackColor
                        LabelNr.BackColor = TTSPbox.BackColor
                        TTSPbox.Select()
                        HideCaret(TTSPbox.Handle.ToInt32())
                        TextBox1.SelectionLength = 0
                        TextBox29.SelectionLength = 0
                        Exit Sub
                    End If
                    ' Nr still holds the count from before this click, because it is only
                    ' recounted after the loop.
                    If Nr > 1 Then TextboxKnipper = False
                    If TtextBox.Focused Then
                        SelectedTxtbox = TtextBox
                        SelectedLabel = Labelbox
                        TtextBox.SelectionLength = 0
                        TtextBox.Select(0, 0)

                        ' When two players are already chosen, clicking a name box swaps the first
                        ' and second pick. ItemNr2 and ItemNr trade values through a Byte
                        ' temporary, which fits row numbers 1 to 30.
                        If Nr = 2 Then
                            Dim Bufferitem As Byte
                            Bufferitem = ItemNr2
                            ItemNr2 = ItemNr
                            ItemNr = Bufferitem
                        End If

                        ' Clicking an already selected name box (either selection colour)
                        ' deselects it. It turns focused light blue and its stored name and points
                        ' are cleared.
                        Select Case TtextBox.BackColor
                            Case SelectionBoxColor
                                SelectedTextbox(Teller) = False
                                Application.DoEvents()
                                TtextBox.BackColor = Color.LightBlue
                                TtextBox.ForeColor = Color.Black
                                BackColorA = False
                                SelectedName(Teller) = ""
                                SelectedTSP(Teller) = 0
                                Labelbox.BackColor = TtextBox.BackColor
                            Case SelBackColor
                                SelectedTextbox(Teller) = False
                                Application.DoEvents()
                                TtextBox.BackColor = Color.LightBlue
                                TtextBox.ForeColor = Color.Black
                                BackColorA = False
                                SelectedName(Teller) = ""
                                SelectedTSP(Teller) = 0
                                Labelbox.BackColor = TtextBox.BackColor
                            Case Else
                                ' A row can be added only while fewer than two rows are selected
                                ' and its points parse to more than 0. Because Val("") is 0, a row
                                ' with empty points is never selected. With Nr = 0 the row becomes
                                ' ItemNr; with Nr = 1 it becomes ItemNr2.
                                If Nr < 2 And Val(TTSPbox.Text) > 0 Then
                                    TtextBox.BackColor = SelectionBoxColor
                                    TtextBox.ForeColor = Color.Black
                                    BackColorA = True
                                    SelectedName(Teller) = TtextBox.Text
                                    SelectedTSP(Teller) = TTSPbox.Text
                                    If Nr = 0 Then ItemNr = Teller Else ItemNr2 = Teller


                                    ' ReversedClicks is True when the first pick sits lower in the
                                    ' list than the second. For example, picking row 12 and then
                                    ' row 4 gives ItemNr 12 and ItemNr2 4, so the flag is True.
                                    If ItemNr > ItemNr2 Then
                                        ReversedClicks = True
                                    Else
                                        ReversedClicks = False
                                    End If
                                    SelectedTextbox(Teller) = True
                                    Labelbox.BackColor = TtextBox.BackColor

                                    TextboxKnipper = True
                                    Knipper.Stop()
                                End If

                                ' A named row with empty points was skipped by the selection test
                                ' above, so the user is told why with a modal popup.
                                If TtextBox.Text <> "" And Nr < 2 Then
                                    If TTSPbox.Text = "" Then
                                        Popup.Width = 500
                                        Popup.Label1.Text = "Te spelen punten ontbreken"
                                        Application.DoEvents()
                                        Popup.ShowDialog()
                                        Popup.Dispose()
                                    End If
                                End If
                        End Select
                        HideCaret(TtextBox.Handle.ToInt32())
                    Else
                        ' Rows without focus keep their selection colour. Only unselected rows go
                        ' back to white and lose their stored name and points.
                        Dim AltBackcolor As Boolean = False

                        Select Case TtextBox.BackColor
                            Case SelectionBoxColor
                                AltBackcolor = True
                                Application.DoEvents()
                            Case SelBackColor
                                AltBackcolor = True
                                Application.DoEvents()
                        End Select

                        If AltBackcolor = False Then
                            SelectedTextbox(Teller) = False
                            TtextBox.BackColor = Color.White
                            TtextBox.ForeColor = Color.Black
                            SelectedName(Teller) = ""
                            SelectedTSP(Teller) = 0
                            Labelbox.BackColor = TtextBox.BackColor
                        End If
                    End If
                Next Teller

                ' Nr is rebuilt from the colours after every left click. The two selection colours
                ' are therefore the real record of which rows are selected.
                Nr = 0
                For Teller As Integer = 1 To 30
                    Ttextboxstring = Chr(116) & "extBox" & Teller
                    TtextBox = Controls(Ttextboxstring)
                    If TtextBox.BackColor = SelectionBoxColor Or TtextBox.BackColor = SelBackColor Then Nr += 1
                    TtextBox.Select(0, 0)
                    TtextBox.SelectionLength = 0
                Next Teller

            ' A right click focuses the control under the mouse, then finds a selected row whose
            ' name or points box has focus. And binds tighter than Or, so the test reads as
            ' (selected And name focused) Or (selected And points focused).
            Case Windows.Forms.MouseButtons.Right
                sender.focus()

                For Teller As Integer = 1 To 30
                    TTSPBoxstring = Chr(84) & "SP" & Teller
                    TTSPbox = Controls(TTSPBoxstring)
                    Ttextboxstring = Chr(116) & "extBox" & Teller
                    TtextBox = Controls(Ttextboxstring)

                    If TtextBox.BackColor = SelectionBoxColor And TtextBox.Focused Or TtextBox.BackColor = SelectionBoxColor And TTSPbox.Focused Then
                        SelectedNaam = TtextBox.Text
                    End If
                    TtextBox.Select(0, 0)
                    TtextBox.SelectionLength = 0
                    HideCaret(TtextBox.Handle.ToInt32())
                    HideCaret(TTSPbox.Handle.ToInt32())
                Next Teller


                ' If the focused row is not selected, a right click does nothing more.
                If SelectedNaam = "" Then Exit Sub

                ' Setting TopMost on and then off after the popup closes brings this form back to
                ' the front.
                If Nr > 2 Then
                    SelectedNaam = ""
                    Popup.Label1.Text = "Selecteer slechts 1 speler"
                    Application.DoEvents()
                    Popup.ShowDialog()
                    Popup.Dispose()
                    Me.TopMost = True
                    Application.DoEvents()
                    Me.TopMost = False
                    TextBox29.SelectionLength = 0
                    TextBox1.SelectionLength = 0
                    Exit Sub
                End If
                ' The overview needs the folder WedstrijdOpslagMap & SpelsoortNaam & "\". Without
                ' it, the user gets a popup instead of an empty dialog.
                If Not IO.Directory.Exists(WedstrijdOpslagMap & SpelsoortNaam & "\") Then
                    Popup.Label1.Text = "Nog geen wedstrijd gespeeld"
                    Application.DoEvents()
                    Popup.ShowDialog()
                    Popup.Dispose()
                    Me.TopMost = True
                    Application.DoEvents()
                    Me.TopMost = False
                    TextBox29.SelectionLength = 0
                    TextBox1.SelectionLength = 0
                    Exit Sub
                End If

                Application.DoEvents()
                ' The WieTegenWie dialog is filled with the chosen player and the current game
                ' type, then shown modally. SelectedNaam is cleared afterwards, so the next right
                ' click starts from nothing.
                WieTegenWie.Speler.Text = SelectedNaam
                WieTegenWie.Spelsoort.Text = CurrentList.Text
                WieTegenWie.BlockKeypress = False
                WieTegenWie.ShowDialog()
                WieTegenWie.Dispose()
                SelectedNaam = ""

                Me.TopMost = True
                Application.DoEvents()
                Me.TopMost = False

                For Teller As Integer = 1 To 30
                    TTSPBoxstring = Chr(84) & "SP" & Teller
                    TTSPbox = Controls(TTSPBoxstring)
                    Ttextboxstring = Chr(116) & "extBox" & Teller
                    TtextBox = Controls(Ttextboxstring)
                    Labelstring = Chr(76) & "abel" & Teller
                    Labelbox = Controls(Labelstring)

                    TtextBox.Select(0, 0)
                    TtextBox.SelectionLength = 0
                    TTSPbox.Select(0, 0)
                    HideCaret(TtextBox.Handle.ToInt32())
                    HideCaret(TTSPbox.Handle.ToInt32())
                Next Teller
                ' After the dialog closes, the cursor is moved to the point at ResH / 2 and ResV /
                ' 2.
                SetCursorPos(ResH / 2, ResV / 2)
                TextBox29.SelectionLength = 0
                Exit Sub
        End Select

        ' This point is reached after a left click, or after a click with any other button. It
        ' counts the mouse as set, makes sure the cursor is visible, and stops Mousetimer.
        TextBox29.SelectionLength = 0

        FirstMouseSet = True
        Do Until MouseStatus >= 0
            MouseStatus = ShowCursor(True)
        Loop
        Scorebord.Mousetimer.Stop()
    End Sub

    ''' <summary>
    ''' GoUp moves the highlight one row up. It first returns the row it leaves to its resting
    ''' colour: white, or SelectionBoxColor if that row is selected. It then paints the new row
    ''' light blue, or SelBackColor if it is selected. The blink timer Knipper is restarted on the
    ''' new row.
    ''' </summary>
    Sub GoUp()
        ' textBox1 is the top row, so there is nothing above it.
        If TextBox1.Focused Then Exit Sub

        Knipper.Stop()
        TextboxKnipper = True

        ClearListColor()

        ' The loop runs from 30 down to 2, because row 1 has no row above it. A focused points box
        ' first hands focus to its own name box, so the name-box test below then moves up from
        ' that row.
        For Teller As Integer = 30 To 2 Step -1
            Labelstring = "Label" & Teller
            Labelbox = Controls(Labelstring)
            Labelnummerstring = "LabelN" & Teller
            LabelNr = Controls(Labelnummerstring)
            Ttextboxstring = Chr(116) & "extBox" & Teller
            TtextBox = Controls(Ttextboxstring)
            TTSPBoxstring = "TSP" & Teller
            TTSPbox = Controls(TTSPBoxstring)

            If TTSPbox.Focused Then
                TtextBox.Focus()
                Labelbox.BackColor = TtextBox.BackColor
            End If

            If TtextBox.Focused Then

                If SelectedTextbox(teller) = False Then
                    TtextBox.BackColor = Color.White
                    TtextBox.ForeColor = Color.Black
                    BackColorA = False
                Else
                    TtextBox.BackColor = SelectionBoxColor
                    TtextBox.ForeColor = Color.Black
                    BackColorA = True
                End If
                Labelbox.BackColor = TtextBox.BackColor

                Labelstring = "Label" & Teller - 1
                Labelbox = Controls(Labelstring)
                Labelnummerstring = "LabelN" & Teller - 1
                LabelNr = Controls(Labelnummerstring)
                Ttextboxstring = Chr(116) & "extBox" & Teller - 1
                TtextBox = Controls(Ttextboxstring)
                TTSPBoxstring = "TSP" & Teller - 1
                TTSPbox = Controls(TTSPBoxstring)
                TtextBox.Focus()
                SelectedTxtbox = TtextBox
                SelectedLabel = Labelbox
                If SelectedTextbox(Teller - 1) = False Then
                    TtextBox.BackColor = Color.LightBlue
                    TtextBox.ForeColor = Color.Black
                    ' Blinking is turned off for the new row when two players are already chosen,
                    ' or when the row lacks a name or points, because such a row cannot be added.
                    If Nr = 2 Or TtextBox.Text = "" Or TTSPbox.Text = "" Then TextboxKnipper = False
                    BackColorA = False
                Else
                    TtextBox.BackColor = SelBackColor
                    TtextBox.ForeColor = Color.Black
                    BackColorA = True
                End If
                Labelbox.BackColor = TtextBox.BackColor

                TtextBox.Select(0, 0)
                TtextBox.SelectionLength = 0
                HideCaret(TtextBox.Handle.ToInt32())
                Knipper.Start()
                Exit Sub
            End If
        Next Teller

        ' This runs when neither box of rows 2–30 has focus. FocusedNameNr then decides the target
        ' row: one row above that number, or row 1 when the number is 1 or less.
        If Not TextBox1.Focused Then
            ClearListColor()
            Knipper.Stop()
            If FocusedNameNr > 1 Then
                Ttextboxstring = "textBox" & FocusedNameNr - 1
                Labelstring = "Label" & FocusedNameNr - 1
                TTSPBoxstring = "TSP" & FocusedNameNr - 1
            Else
                Ttextboxstring = Chr(116) & "extBox1"
                Labelstring = Chr(76) & "abel1"
                TTSPBoxstring = "TSP1"
            End If
            Labelbox = Controls(Labelstring)
            TTSPbox = Controls(TTSPBoxstring)
            TtextBox = Controls(Ttextboxstring)
            TtextBox.Select()
            SelectedTxtbox = TtextBox
            SelectedLabel = Labelbox
            ' In this fallback, a selected row always gets SelectionBoxColor, even while it has
            ' focus.
            If TtextBox.BackColor = SelectionBoxColor Or TtextBox.BackColor = SelBackColor Then
                TtextBox.BackColor = SelectionBoxColor
                BackColorA = True
            Else
                TtextBox.BackColor = Color.LightBlue
                TtextBox.ForeColor = Color.Black
                If TtextBox.Text = "" Or TTSPbox.Text = "" Then TextboxKnipper = False
                BackColorA = False
            End If
            Labelbox.BackColor = TtextBox.BackColor
            Knipper.Start()
        End If
    End Sub

    ''' <summary>
    ''' GoDown moves the highlight one row down, mirroring GoUp. The loop stops at 29 because row 30
    ''' has no row below it.
    ''' </summary>
    Sub GoDown()
        TextboxKnipper = True
        Knipper.Stop()
        For Teller As Integer = 1 To 29
            Labelstring = "Label" & Teller
            Labelbox = Controls(Labelstring)
            Labelnummerstring = "LabelN" & Teller
            LabelNr = Controls(Labelnummerstring)
            Ttextboxstring = Chr(116) & "extBox" & Teller
            TtextBox = Controls(Ttextboxstring)
            TTSPBoxstring = "TSP" & Teller
            TTSPbox = Controls(TTSPBoxstring)

            ' A focused points box moves focus to the name box one row down. ClearListColor is
            ' called first.
            If TTSPbox.Focused Then
                ClearListColor()
                Labelstring = "label" & Teller + 1
                LabelNr = Controls(Labelnummerstring)
                Ttextboxstring = Chr(116) & "extBox" & Teller + 1
                TtextBox = Controls(Ttextboxstring)
                TtextBox.Focus()
                TtextBox.Select(0, 0)
                TtextBox.SelectionLength = 0
            End If

            If TtextBox.Focused Then
                If SelectedTextbox(Teller) = False Then
                    TtextBox.BackColor = Color.White
                    TtextBox.ForeColor = Color.Black
                    BackColorA = False
                Else
                    TtextBox.BackColor = SelectionBoxColor
                    TtextBox.ForeColor = Color.Black
                    Application.DoEvents()
                    BackColorA = True
                End If

                Labelbox.BackColor = TtextBox.BackColor
                Labelstring = "Label" & Teller + 1
                Labelbox = Controls(Labelstring)
                Ttextboxstring = Chr(116) & "extBox" & Teller + 1
                TtextBox = Controls(Ttextboxstring)
                TTSPBoxstring = Chr(84) & "SP" & Teller + 1
                TTSPbox = Controls(TTSPBoxstring)
                SelectedTxtbox = TtextBox
                SelectedLabel = Labelbox
                ' Colours and blinking for the row below follow the same rules as in GoUp.
                ' SelectedTextbox(Teller + 1) decides between light blue and SelBackColor.
                If SelectedTextbox(Teller + 1) = False Then
                    TtextBox.BackColor = Color.LightBlue
                    TtextBox.ForeColor = Color.Black
                    BackColorA = False
                    If Nr = 2 Or TtextBox.Text = "" Or TTSPbox.Text = "" Then TextboxKnipper = False
                Else
                    TtextBox.BackColor = SelBackColor
                    TtextBox.ForeColor = Color.Black
                    BackColorA = True
                End If
                Labelbox.BackColor = TtextBox.BackColor
                TtextBox.Focus()
                TtextBox.Select(0, 0)
                TtextBox.SelectionLength = 0
                HideCaret(TtextBox.Handle.ToInt32())
                Knipper.Start()
                Exit Sub
            End If
        Next Teller

        ' On the last row the highlight stays put. Only the blink flag is updated: on for a
        ' selected row, and off when two players are chosen or the row lacks a name or points.
        If TextBox30.Focused Then
            If TextBox30.BackColor = SelectionBoxColor Or TextBox30.BackColor = SelBackColor Then
                TextboxKnipper = True
            Else
                If Nr = 2 Or TextBox30.Text = "" Or TSP30.Text = "" Then TextboxKnipper = False
            End If
            HideCaret(TextBox30.Handle.ToInt32())
        End If
        Knipper.Start()
    End Sub

    ''' <summary>
    ''' While fewer than two players are chosen, GoRight selects the focused row, or moves focus one
    ''' row down if no name box has focus. Once two players are chosen, it starts the scoreboard
    ''' instead.
    ''' </summary>
    Sub GoRight()
        Knipper.Stop()
        TextboxKnipper = True

        If Nr < 2 Then
            OpenWith174 = False
            For Teller As Integer = 1 To 30
                Labelstring = Chr(76) & "abel" & Teller
                Labelbox = Controls(Labelstring)
                Labelnummerstring = Chr(76) & "abelN" & Teller
                LabelNr = Controls(Labelnummerstring)
                Ttextboxstring = Chr(116) & "extBox" & Teller
                TtextBox = Controls(Ttextboxstring)
                TTSPBoxstring = Chr(84) & "SP" & Teller
                TTSPbox = Controls(TTSPBoxstring)

                ' Unlike a left click, this only adds a selection and never removes one. The pick
                ' slot is set from Nr before the checks below, so ItemNr or ItemNr2 is updated
                ' even when the row cannot be selected.
                If TtextBox.Focused Then
                    If Nr = 0 Then ItemNr = Teller Else ItemNr2 = Teller
                    If ItemNr > ItemNr2 Then
                        ReversedClicks = True
                    Else
                        ReversedClicks = False
                    End If
                    SelectedTxtbox = TtextBox
                    SelectedLabel = Labelbox
                    ' For example, a row named with points "30" that is not yet selected becomes
                    ' selected, and Nr rises from 0 to 1.
                    If TtextBox.Text <> "" And Val(TTSPbox.Text) > 0 And TtextBox.BackColor <> SelectionBoxColor And TtextBox.BackColor <> SelBackColor Then
                        TtextBox.BackColor = SelectionBoxColor
                        TtextBox.ForeColor = Color.Black
                        BackColorA = True
                        SelectedName(Teller) = TtextBox.Text
                        SelectedTSP(Teller) = TTSPbox.Text
                        SelectedTextbox(Teller) = True
                        Nr += 1
                    End If
                    Labelbox.BackColor = TtextBox.BackColor
                    Knipper.Start()
                    Exit Sub
                End If
            Next Teller
            ' When no name box has focus, the row after FocusedNameNr gets focus. Row 30 wraps
            ' around to row 1.
            ClearListColor()
            If FocusedNameNr < 30 Then
                Ttextboxstring = Chr(116) & "extBox" & FocusedNameNr + 1
                Labelstring = Chr(76) & "abel" & FocusedNameNr + 1
                TTSPBoxstring = Chr(84) & "SP" & FocusedNameNr + 1
            Else
                Ttextboxstring = Chr(116) & "extBox1"
                Labelstring = Chr(76) & "abel1"
                TTSPBoxstring = Chr(84) & "SP1"
            End If
            TTSPbox = Controls(TTSPBoxstring)
            Labelbox = Controls(Labelstring)
            TtextBox = Controls(Ttextboxstring)
            TtextBox.Select()
            SelectedTxtbox = TtextBox
            SelectedLabel = Labelbox

            If TtextBox.BackColor = SelectionBoxColor Or TtextBox.BackColor = SelBackColor Then
                TtextBox.BackColor = SelectionBoxColor
                BackColorA = True
            Else
                TtextBox.BackColor = Color.LightBlue
                TtextBox.ForeColor = Color.Black
                If TtextBox.Text = "" Or TTSPbox.Text = "" Then TextboxKnipper = False
                BackColorA = False
            End If
            Labelbox.BackColor = TtextBox.BackColor
        Else
            ' When BlockScoreStart is set, GoRight never opens the scoreboard.
            If BlockScoreStart Then Exit Sub
            ' OpenWith174 skips the start delay and opens the scoreboard at once. It is cleared
            ' first so that it takes effect only once.
            If OpenWith174 Then
                OpenWith174 = False
                Scorebord.FirstKeyDown = True
                Application.DoEvents()
                ScorebordOpenen()
                Exit Sub
            End If
            ' The first call with two players arms StartTimer and sets WaitToStart and Wachten. In
            ' that same call, StartTimer.Enabled is True, so the test below fails and the
            ' scoreboard does not open yet. It opens on a later call, once the timer is no longer
            ' enabled and Wachten is False. Wachttijd then stops any further start attempts.
            If Not Wachttijd Then
                If Not WaitToStart And Not Wachten Then
                    WaitToStart = True
                    Wachten = True
                    StartTimer.Start()
                    Application.DoEvents()
                End If

                If Not StartTimer.Enabled And Not Wachten Then
                    Wachttijd = True
                    Scorebord.FirstKeyDown = True
                    Application.DoEvents()
                    ScorebordOpenen()
                    Exit Sub
                End If
            End If
        End If
        ' Every path that does not return early clears OpenWith174 and restarts the blink timer
        ' here.
        OpenWith174 = False
        Knipper.Start()
    End Sub
End Class
