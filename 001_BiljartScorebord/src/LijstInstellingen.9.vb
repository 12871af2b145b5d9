' Handles keyboard and mouse-wheel navigation for a list of settings rows, each made of a caption
' control and a numeric box beside it. ProcessCmdKey intercepts keys and routes them: up and down
' arrows go to SelectLijstUp and SelectLijstDown, which either step the focused numeric box or
' move the selection to the neighbouring row through that row's Klik method. Right and left arrows
' move focus between a row's caption and its numeric box. Sel chooses the branch in the stepping
' methods and SelectedNr is set to the row being moved to; entering the box of a row numbered
' below 9 can require the user password. KnipperTimer is stopped when focus enters a box and
' restarted when it returns to a caption, and the mouse-wheel handlers pass a new value on through
' Numwaarde and ValueTimer.
Option Compare Text

Partial Class LijstInstellingen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every key that reaches this form ends here and returns True, so no key is passed on to the
    ''' focused control; the handled keys are matched by their numeric code.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' keyData carries modifier bits, so a key pressed with Shift, Ctrl or Alt gives a
        ' different number, matches none of the listed codes and falls to Case Else.
        Select Case CStr(keyData)
            Case 175
                ' Window redrawing is locked while the message is sent; the empty Catch lets the
                ' unlock below run even if SendMessageW throws, otherwise the window would stay
                ' locked.
                LockWindowUpdate(Handle)
                Try
                    SendMessageW(Handle, MsgNo, Handle, New IntPtr(VolDn)) 'Voor VOL -
                Catch
                End Try
                LockWindowUpdate(IntPtr.Zero)
                ' Returning True marks the key as handled so it is not processed further.
                Return True
            Case 174
                LockWindowUpdate(Handle)
                Try
                    SendMessageW(Handle, MsgNo, Handle, New IntPtr(VolUp)) 'Voor VOL +
                Catch
                End Try
                LockWindowUpdate(IntPtr.Zero)
                Return True

            Case 112
                ' Help is shown modally and disposed afterwards, so the next access to the default
                ' instance creates a fresh form.
                Help.ShowDialog()
                Help.Dispose()
                Return True
            Case 78
                ' Key code 78 opens editing of the Andere row through KlikEditAndere.
                KlikEditAndere()
                Return True

            ' Codes 116 and 144 are consumed with no action, the same result as Case Else but
            ' listed explicitly.
            Case 116
                Return True
            Case 144 ' NumLock
                Return True

            ' The numeric keypad code is accepted alongside the arrow, so the keypad works as
            ' arrows when NumLock is on.
            Case 40, 98 '------------------- Pijl omlaag
                SelectLijstDown()
                Return True

            Case 38, 104 '----------------------- Pijl omhoog
                SelectLijstUp()
                Return True


            Case 39, 102 '------------------------ Pijl rechts
                ' The If blocks are tested in order and each one moves focus, so later blocks see
                ' the new focus; because the Sets block comes after this one, one press on Sets
                ' lands on SetsNumBRT and a second press reaches SetsNumAant.
                If SetsNumBRT.Focused = True Then
                    ' The password is asked only when SelectedNr is below 9 and Spelers.UserPW is
                    ' set; rows 9 and 10 skip it. A wrong entry shows the popup and returns True
                    ' at once, leaving focus on the caption.
                    If SelectedNr < 9 And Spelers.UserPW = True Then
                        UserPasw.ShowDialog()
                        If UserPasw.PWText.Text <> Spelers.UserCode Then
                            UserPasw.Dispose()
                            Popup.Label1.Text = "Fout wachtwoord"
                            Application.DoEvents()
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Return True
                        End If
                        ' The dialog is disposed on both paths, so the next prompt is a new
                        ' instance and an earlier entry is not carried over.
                        UserPasw.Dispose()
                    End If
                    If SelectedNr < 9 And Spelers.UserPW = True Then AskPasword()
                    ' Lime marks the numeric box now being edited and Yellow the caption of the
                    ' active row; KnipperTimer is stopped while the box has focus.
                    SetsNumAant.BackColor = Color.Lime
                    KnipperTimer.Stop()
                    SetsNumBRT.BackColor = Color.Yellow
                    Sets.BackColor = Color.Yellow
                    SetsNumAant.Select()
                End If
                ' The KL rows follow the same pattern: optional password check, then focus moves
                ' from the caption to its own numeric box.
                If KLVrij.Focused = True Then
                    If SelectedNr < 9 And Spelers.UserPW = True Then
                        UserPasw.ShowDialog()
                        If UserPasw.PWText.Text <> Spelers.UserCode Then
                            UserPasw.Dispose()
                            Popup.Label1.Text = "Fout wachtwoord"
                            Application.DoEvents()
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Return True
                        End If
                        UserPasw.Dispose()
                    End If
                    KLNumVrij.BackColor = Color.Lime
                    KnipperTimer.Stop()
                    KLVrij.BackColor = Color.Yellow
                    KLNumVrij.Select()
                End If
                If KLBand.Focused = True Then
                    If SelectedNr < 9 And Spelers.UserPW = True Then
                        UserPasw.ShowDialog()
                        If UserPasw.PWText.Text <> Spelers.UserCode Then
                            UserPasw.Dispose()
                            Popup.Label1.Text = "Fout wachtwoord"
                            Application.DoEvents()
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Return True
                        End If
                        UserPasw.Dispose()
                    End If
                    KLNumBand.BackColor = Color.Lime
                    KnipperTimer.Stop()
                    KLBand.BackColor = Color.Yellow
                    KLNumBand.Select()
                End If
                If KLKader.Focused = True Then
                    If SelectedNr < 9 And Spelers.UserPW = True Then
                        UserPasw.ShowDialog()
                        If UserPasw.PWText.Text <> Spelers.UserCode Then
                            UserPasw.Dispose()
                            Popup.Label1.Text = "Fout wachtwoord"
                            Application.DoEvents()
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Return True
                        End If
                        UserPasw.Dispose()
                    End If
                    KLNumKader.BackColor = Color.Lime
                    KnipperTimer.Stop()
                    KLKader.BackColor = Color.Yellow
                    KLNumKader.Select()
                End If
                If KLDrieband.Focused = True Then
                    If SelectedNr < 9 And Spelers.UserPW = True Then
                        UserPasw.ShowDialog()
                        If UserPasw.PWText.Text <> Spelers.UserCode Then
                            UserPasw.Dispose()
                            Popup.Label1.Text = "Fout wachtwoord"
                            Application.DoEvents()
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Return True
                        End If
                        UserPasw.Dispose()
                    End If
                    KLNumDrieband.BackColor = Color.Lime
                    KnipperTimer.Stop()
                    KLDrieband.BackColor = Color.Yellow
                    KLNumDrieband.Select()
                End If

                ' The MT rows mirror the KL rows with their own caption and box pairs.
                If MTVrij.Focused = True Then
                    If SelectedNr < 9 And Spelers.UserPW = True Then
                        UserPasw.ShowDialog()
                        If UserPasw.PWText.Text <> Spelers.UserCode Then
                            UserPasw.Dispose()
                            Popup.Label1.Text = "Fout wachtwoord"
                            Application.DoEvents()
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Return True
                        End If
                        UserPasw.Dispose()
                    End If
                    MTNumVrij.BackColor = Color.Lime
                    KnipperTimer.Stop()
                    MTVrij.BackColor = Color.Yellow
                    MTNumVrij.Select()
                End If
                If MTBand.Focused = True Then
                    If SelectedNr < 9 And Spelers.UserPW = True Then
                        UserPasw.ShowDialog()
                        If UserPasw.PWText.Text <> Spelers.UserCode Then
                            UserPasw.Dispose()
                            Popup.Label1.Text = "Fout wachtwoord"
                            Application.DoEvents()
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Return True
                        End If
                        UserPasw.Dispose()
                    End If
                    MTNumBand.BackColor = Color.Lime
                    KnipperTimer.Stop()
                    MTBand.BackColor = Color.Yellow
                    MTNumBand.Select()
                End If
                If MTKader.Focused = True Then
                    If SelectedNr < 9 And Spelers.UserPW = True Then
                        UserPasw.ShowDialog()
                        If UserPasw.PWText.Text <> Spelers.UserCode Then
                            UserPasw.Dispose()
                            Popup.Label1.Text = "Fout wachtwoord"
                            Application.DoEvents()
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Return True
                        End If
                        UserPasw.Dispose()
                    End If
                    MTNumKader.BackColor = Color.Lime
                    KnipperTimer.Stop()
                    MTKader.BackColor = Color.Yellow
                    MTNumKader.Select()
                End If
                If MTDrieband.Focused = True Then
                    If SelectedNr < 9 And Spelers.UserPW = True Then
                        UserPasw.ShowDialog()
                        If UserPasw.PWText.Text <> Spelers.UserCode Then
                            UserPasw.Dispose()
                            Popup.Label1.Text = "Fout wachtwoord"
                            Application.DoEvents()
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Return True
                        End If
                        UserPasw.Dispose()
                    End If
                    MTNumDrieband.BackColor = Color.Lime
                    KnipperTimer.Stop()
                    MTDrieband.BackColor = Color.Yellow
                    MTNumDrieband.Select()
                End If

                ' The Sets caption leads to SetsNumBRT first; SetsNumAant is reached from there by
                ' the block near the top.
                If Sets.Focused = True Then
                    If SelectedNr < 9 And Spelers.UserPW = True Then
                        UserPasw.ShowDialog()
                        If UserPasw.PWText.Text <> Spelers.UserCode Then
                            UserPasw.Dispose()
                            Popup.Label1.Text = "Fout wachtwoord"
                            Application.DoEvents()
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Return True
                        End If
                        UserPasw.Dispose()
                    End If
                    SetsNumBRT.BackColor = Color.Lime
                    KnipperTimer.Stop()
                    Sets.BackColor = Color.Yellow
                    SetsNumBRT.Select()
                End If
                ' Andere has a single box, AndereNum.
                If Andere.Focused = True Then
                    If SelectedNr < 9 And Spelers.UserPW = True Then
                        UserPasw.ShowDialog()
                        If UserPasw.PWText.Text <> Spelers.UserCode Then
                            UserPasw.Dispose()
                            Popup.Label1.Text = "Fout wachtwoord"
                            Application.DoEvents()
                            Popup.ShowDialog()
                            Popup.Dispose()
                            Return True
                        End If
                        UserPasw.Dispose()
                    End If
                    AndereNum.BackColor = Color.Lime
                    KnipperTimer.Stop()
                    Andere.BackColor = Color.Yellow
                    AndereNum.Select()
                End If

            ' Left arrow reverses a right-arrow move: the box goes back to Yellow, its caption is
            ' selected again and KnipperTimer restarts.
            Case 37, 100 ' '----------------------------------- Pijl links
                ' Both SetsNumAant and SetsNumBRT return straight to Sets, so left from
                ' SetsNumAant skips over SetsNumBRT.
                If SetsNumAant.Focused = True Then
                    SetsNumAant.BackColor = Color.Yellow
                    Sets.Select()
                    KnipperTimer.Start()
                End If
                If KLNumVrij.Focused = True Then
                    KLNumVrij.BackColor = Color.Yellow
                    KLVrij.Select()
                    KnipperTimer.Start()
                End If
                If KLNumBand.Focused = True Then
                    KLNumBand.BackColor = Color.Yellow
                    KLBand.Select()
                    KnipperTimer.Start()
                End If
                If KLNumKader.Focused = True Then
                    KLNumKader.BackColor = Color.Yellow
                    KLKader.Select()
                    KnipperTimer.Start()
                End If
                If KLNumDrieband.Focused = True Then
                    KLNumDrieband.BackColor = Color.Yellow
                    KLDrieband.Select()
                    KnipperTimer.Start()
                End If
                If MTNumVrij.Focused = True Then
                    MTNumVrij.BackColor = Color.Yellow
                    MTVrij.Select()
                    KnipperTimer.Start()
                End If
                If MTNumBand.Focused = True Then
                    MTNumBand.BackColor = Color.Yellow
                    MTBand.Select()
                    KnipperTimer.Start()
                End If
                If MTNumKader.Focused = True Then
                    MTNumKader.BackColor = Color.Yellow
                    MTKader.Select()
                    KnipperTimer.Start()
                End If
                If MTNumDrieband.Focused = True Then
                    MTNumDrieband.BackColor = Color.Yellow
                    MTDrieband.Select()
                    KnipperTimer.Start()
                End If

                If SetsNumBRT.Focused = True Then
                    SetsNumBRT.BackColor = Color.Yellow
                    Sets.Select()
                    KnipperTimer.Start()
                End If
                If AndereNum.Focused = True Then
                    AndereNum.BackColor = Color.Yellow
                    Andere.Select()
                    KnipperTimer.Start()
                End If

            ' Enter closes the list through KlikSluiten.
            Case 13 'Enter
                KlikSluiten()
                Return True

            ' All other keys are swallowed, which means typed digits never reach the numeric
            ' boxes; their values change only through arrows, the keypad and the wheel.
            Case Else

                Return True

        End Select

        ' The right and left arrow cases have no Return of their own and end here.
        Return True
    End Function

    ''' <summary>
    ''' Moves the selection one row up, or raises the value of the focused box by one; Sel picks the
    ''' row and the box checked. The row order is 1 to 8, then Sets as 10, then Andere as 9.
    ''' </summary>
    Public Sub SelectLijstUp()
        Select Case Sel
            ' The top row has nowhere to go: its box can still be raised, and SelectedNr stays 1
            ' with no Klik call.
            Case 1
                If KLNumVrij.Focused = True Then
                    ' Each box is capped at 99: the step happens only below 99, so 98 becomes 99
                    ' and 99 stays 99.
                    If KLNumVrij.Value < 99 Then KLNumVrij.Value += 1
                End If
                SelectedNr = 1
            Case 2
                If KLNumBand.Focused = True Then
                    If KLNumBand.Value < 99 Then KLNumBand.Value += 1
                    ' Exit Sub keeps a value change from also moving the selection.
                    Exit Sub
                Else
                    ' Up from row 2 selects row 1; each later case likewise sets SelectedNr to the
                    ' row above before calling that row's Klik method.
                    SelectedNr = 1
                    KlikKLVrij()
                End If
            Case 3
                If KLNumKader.Focused = True Then
                    If KLNumKader.Value < 99 Then KLNumKader.Value += 1
                    Exit Sub
                Else
                    SelectedNr = 2
                    KlikKLBand()

                End If
            Case 4
                If KLNumDrieband.Focused = True Then
                    If KLNumDrieband.Value < 99 Then KLNumDrieband.Value += 1
                    Exit Sub
                Else
                    SelectedNr = 3
                    KlikKLKader()
                End If

            Case 5
                If MTNumVrij.Focused = True Then
                    If MTNumVrij.Value < 99 Then MTNumVrij.Value += 1
                    Exit Sub
                Else
                    SelectedNr = 4
                    KlikKLDrieband()
                End If

            Case 6
                If MTNumBand.Focused = True Then
                    If MTNumBand.Value < 99 Then MTNumBand.Value += 1
                    Exit Sub
                Else
                    SelectedNr = 5
                    KlikMTVrij()
                End If

            Case 7
                If MTNumKader.Focused = True Then
                    If MTNumKader.Value < 99 Then MTNumKader.Value += 1
                    Exit Sub
                Else
                    SelectedNr = 6
                    KlikMTBand()
                End If
            Case 8
                If MTNumDrieband.Focused = True Then
                    If MTNumDrieband.Value < 99 Then MTNumDrieband.Value += 1
                    Exit Sub
                Else
                    SelectedNr = 7
                    KlikMTKader()
                End If

            ' Case 10 is the Sets row, which sits between row 8 and Andere; up from it returns to
            ' row 8.
            Case 10
                If SetsNumAant.Focused = True Then
                    ' SetsNumAant steps by two, so odd values stay odd: 97 becomes 99, while 98 is
                    ' not raised because the guard is below 98.
                    If SetsNumAant.Value < 98 Then SetsNumAant.Value += 2
                    Exit Sub
                ElseIf SetsNumBRT.Focused = True Then
                    If SetsNumBRT.Value < 99 Then SetsNumBRT.Value += 1
                    Exit Sub
                Else
                    SelectedNr = 8
                    KlikMTDrieband()
                End If

            ' Andere is the last row; up from it goes to Sets through KlikSets, with SelectedNr
            ' set to 9.
            Case 9
                If AndereNum.Focused = True Then
                    If AndereNum.Value < 99 Then AndereNum.Value += 1
                    Exit Sub
                Else
                    SelectedNr = 9
                    KlikSets()
                End If
        End Select


    End Sub
    ''' <summary>
    ''' Moves the selection one row down, or lowers the focused box by one, following the same row
    ''' order as SelectLijstUp in reverse.
    ''' </summary>
    Public Sub SelectLijstDown()
        Select Case Sel
            Case 1
                If KLNumVrij.Focused = True Then
                    ' Boxes do not go below 0: the step happens only above 0, so 1 becomes 0 and 0
                    ' stays 0.
                    If KLNumVrij.Value > 0 Then KLNumVrij.Value -= 1
                    Exit Sub
                Else
                    SelectedNr = 2
                    KlikKLBand()
                End If
            Case 2
                If KLNumBand.Focused = True Then
                    If KLNumBand.Value > 0 Then KLNumBand.Value -= 1
                    Exit Sub
                Else
                    SelectedNr = 3
                    KlikKLKader()
                End If
            Case 3
                If KLNumKader.Focused = True Then
                    If KLNumKader.Value > 0 Then KLNumKader.Value -= 1
                    Exit Sub
                Else
                    SelectedNr = 4
                    KlikKLDrieband()
                End If
            Case 4
                If KLNumDrieband.Focused = True Then
                    If KLNumDrieband.Value > 0 Then KLNumDrieband.Value -= 1
                    Exit Sub
                Else
                    SelectedNr = 5
                    KlikMTVrij()
                End If
            Case 5
                If MTNumVrij.Focused = True Then
                    If MTNumVrij.Value > 0 Then MTNumVrij.Value -= 1
                    Exit Sub
                Else
                    SelectedNr = 6
                    KlikMTBand()
                End If

            Case 6
                If MTNumBand.Focused = True Then
                    If MTNumBand.Value > 0 Then MTNumBand.Value -= 1
                    Exit Sub
                Else
                    SelectedNr = 7
                    KlikMTKader()
                End If
            Case 7
                If MTNumKader.Focused = True Then
                    If MTNumKader.Value > 0 Then MTNumKader.Value -= 1
                    Exit Sub
                Else
                    SelectedNr = 8
                    KlikMTDrieband()
                End If

            Case 8
                If MTNumDrieband.Focused = True Then
                    If MTNumDrieband.Value > 0 Then MTNumDrieband.Value -= 1
                    Exit Sub
                Else
                    ' Down from row 8 goes to the Sets row, which is numbered 10, not 9.
                    SelectedNr = 10
                    KlikSets()
                End If
            Case 10
                If SetsNumAant.Focused = True Then
                    ' SetsNumAant drops by two only while above 2: 3 becomes 1, but 2 stays 2, so
                    ' an odd value ends at 1 and an even one at 2.
                    If SetsNumAant.Value > 2 Then SetsNumAant.Value -= 2
                    Exit Sub
                ElseIf SetsNumBRT.Focused = True Then
                    If SetsNumBRT.Value > 0 Then SetsNumBRT.Value -= 1
                    Exit Sub
                Else
                    SelectedNr = 9
                    ' Down from Sets reaches Andere, the last row, numbered 9.
                    KlikAndere()
                End If

            ' At the last row only AndereNum can change and the selection does not move.
            Case 9
                If AndereNum.Focused = True Then
                    If AndereNum.Value > 0 Then AndereNum.Value -= 1
                End If
                SelectedNr = 9

        End Select

    End Sub

    ''' <summary>
    ''' Only the sign of Delta is used, so each wheel event moves one step within 0 to 99 whatever
    ''' its size. The new value goes into Numwaarde and is not written to the box here; the box is
    ''' disabled and ValueTimer is started instead.
    ''' </summary>
    Private Sub KLNumVrij_MouseWheel(sender As Object, e As MouseEventArgs) Handles KLNumVrij.MouseWheel
        Numwaarde = KLNumVrij.Value
        ' Numwaarde starts from the box's current value, so at 99 an upward turn and at 0 a
        ' downward turn leave it unchanged.
        If e.Delta > 0 And Numwaarde < 99 Then Numwaarde += 1
        If e.Delta < 0 And Numwaarde > 0 Then Numwaarde -= 1
        ' Numwaarde is one field shared by all three wheel handlers, so each event replaces the
        ' value left by the previous one.
        KLNumVrij.Enabled = False
        ValueTimer.Start()
    End Sub
    ''' <summary>
    ''' Same one-step handling as KLNumVrij, for KLNumBand.
    ''' </summary>
    Private Sub KLNumband_MouseWheel(sender As Object, e As MouseEventArgs) Handles KLNumBand.MouseWheel
        Numwaarde = KLNumBand.Value
        If e.Delta > 0 And Numwaarde < 99 Then Numwaarde += 1
        If e.Delta < 0 And Numwaarde > 0 Then Numwaarde -= 1
        KLNumBand.Enabled = False
        ValueTimer.Start()
    End Sub
    ''' <summary>
    ''' Same one-step handling, for KLNumKader.
    ''' </summary>
    Private Sub KLNumKader_MouseWheel(sender As Object, e As MouseEventArgs) Handles KLNumKader.MouseWheel
        Numwaarde = KLNumKader.Value
        If e.Delta > 0 And Numwaarde < 99 Then Numwaarde += 1
        If e.Delta < 0 And Numwaarde > 0 Then Numwaarde -= 1
        KLNumKader.Enabled = False
        ValueTimer.Start()
    End Sub

End Class
