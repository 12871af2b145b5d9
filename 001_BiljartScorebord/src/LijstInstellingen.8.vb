' Lets the mouse wheel step the form's numeric settings and checks a password before protected
' actions. Each wheel handler copies its control's value into the shared Numwaarde, steps it
' within fixed bounds, disables that control and starts ValueTimer. The timer's Tick then writes
' Numwaarde back into one control, chosen by the form-level Sel and, for Sel 10, by Setwaarde. Sel
' must therefore already name the control being scrolled before its wheel handler runs. Option
' Compare Text makes the string comparison in AskPasword case-insensitive.
Option Compare Text
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox

Partial Public Class LijstInstellingen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every single-step wheel handler follows this pattern: it reads the current value, moves it
    ''' one step, and leaves the write-back to Timer1_Tick.
    ''' </summary>
    Private Sub KLNumDrieband_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles KLNumDrieband.MouseWheel
        Numwaarde = KLNumDrieband.Value
        ' Keeps the value within 0 to 99. For example, 99 with the wheel turned up stays 99, and 0
        ' with the wheel turned down stays 0.
        If e.Delta > 0 And Numwaarde < 99 Then
            Numwaarde += 1
        End If
        If e.Delta < 0 And Numwaarde > 0 Then
            Numwaarde -= 1
        End If
        ' The control stays disabled until the timer tick re-enables it and assigns the stepped
        ' value.
        KLNumDrieband.Enabled = False
        ValueTimer.Start()
    End Sub

    Private Sub MTNumVrij_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MTNumVrij.MouseWheel
        Numwaarde = MTNumVrij.Value
        If e.Delta > 0 And Numwaarde < 99 Then
            Numwaarde += 1
        End If
        If e.Delta < 0 And Numwaarde > 0 Then
            Numwaarde -= 1
        End If
        MTNumVrij.Enabled = False
        ValueTimer.Start()
    End Sub

    Private Sub MTNumBand_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MTNumBand.MouseWheel
        Numwaarde = MTNumBand.Value
        If e.Delta > 0 And Numwaarde < 99 Then
            Numwaarde += 1
        End If
        If e.Delta < 0 And Numwaarde > 0 Then
            Numwaarde -= 1
        End If
        MTNumBand.Enabled = False
        ValueTimer.Start()
    End Sub

    Private Sub MTNumKader_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MTNumKader.MouseWheel
        Numwaarde = MTNumKader.Value
        If e.Delta > 0 And Numwaarde < 99 Then
            Numwaarde += 1
        End If
        If e.Delta < 0 And Numwaarde > 0 Then
            Numwaarde -= 1
        End If
        MTNumKader.Enabled = False
        ValueTimer.Start()
    End Sub

    Private Sub MTNumDrieband_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MTNumDrieband.MouseWheel
        Numwaarde = MTNumDrieband.Value
        If e.Delta > 0 And Numwaarde < 99 Then
            Numwaarde += 1
        End If
        If e.Delta < 0 And Numwaarde > 0 Then
            Numwaarde -= 1
        End If
        MTNumDrieband.Enabled = False
        ValueTimer.Start()
    End Sub

    Private Sub AndereNum_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AndereNum.MouseWheel
        Numwaarde = AndereNum.Value
        If e.Delta > 0 And Numwaarde < 99 Then
            Numwaarde += 1
        End If
        If e.Delta < 0 And Numwaarde > 0 Then
            Numwaarde -= 1
        End If
        AndereNum.Enabled = False
        ValueTimer.Start()
    End Sub


    ''' <summary>
    ''' Steps by two instead of one. For example, 96 goes up to 98, but 98 stays 98 because the test
    ''' is less than 98. Going down, 4 becomes 2 and 2 stays 2.
    ''' </summary>
    Private Sub SetsNumAant_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SetsNumAant.MouseWheel
        ' Sel 10 covers both set controls, so this flag tells the tick to update SetsNumAant
        ' rather than SetsNumBRT.
        Setwaarde = True
        Numwaarde = SetsNumAant.Value
        If e.Delta > 0 And Numwaarde < 98 Then
            Numwaarde += 2
        End If
        If e.Delta < 0 And Numwaarde > 2 Then
            Numwaarde -= 2
        End If
        SetsNumAant.Enabled = False
        ValueTimer.Start()
    End Sub

    Private Sub SetsNumBRT_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SetsNumBRT.MouseWheel
        Setwaarde = False
        Numwaarde = SetsNumBRT.Value
        If e.Delta > 0 And Numwaarde < 99 Then
            Numwaarde += 1
        End If
        If e.Delta < 0 And Numwaarde > 0 Then
            Numwaarde -= 1
        End If
        SetsNumBRT.Enabled = False
        ValueTimer.Start()
    End Sub

    ''' <summary>
    ''' Completes a wheel step by re-enabling the control that Sel selects and giving it the value
    ''' held in Numwaarde.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValueTimer.Tick
        ' Stopping first makes each wheel event produce a single write-back.
        ValueTimer.Stop()
        Select Case Sel
            Case 1
                KLNumVrij.Enabled = True
                KLNumVrij.Value = Numwaarde
            Case 2
                KLNumBand.Enabled = True
                KLNumBand.Value = Numwaarde
            Case 3
                KLNumKader.Enabled = True
                KLNumKader.Value = Numwaarde
            Case 4
                KLNumDrieband.Enabled = True
                KLNumDrieband.Value = Numwaarde
            Case 5
                MTNumVrij.Enabled = True
                MTNumVrij.Value = Numwaarde
            Case 6
                MTNumBand.Enabled = True
                MTNumBand.Value = Numwaarde
            Case 7
                MTNumKader.Enabled = True
                MTNumKader.Value = Numwaarde
            Case 8
                MTNumDrieband.Enabled = True
                MTNumDrieband.Value = Numwaarde
            Case 9
                AndereNum.Enabled = True
                AndereNum.Value = Numwaarde
            ' Setwaarde is True only after SetsNumAant's wheel handler runs and False after
            ' SetsNumBRT's, so it picks whichever of the two was scrolled last.
            Case 10
                If Setwaarde = True Then
                    SetsNumAant.Enabled = True
                    SetsNumAant.Value = Numwaarde
                Else
                    SetsNumBRT.Enabled = True
                    SetsNumBRT.Value = Numwaarde
                End If
        End Select

    End Sub

    Private Sub SetsNumAant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetsNumAant.Click
        SetsNumAant.Select()
    End Sub

    ''' <summary>
    ''' Shows the password dialog modally and compares what was typed with Spelers.UserCode, showing
    ''' an error popup on mismatch. The outcome is not returned to the caller.
    ''' </summary>
    Public Sub AskPasword()
        Call UserPasw.ShowDialog()
        ' Because of Option Compare Text, entries differing only in letter case count as equal.
        If UserPasw.PWText.Text <> Spelers.UserCode Then
            Call UserPasw.Dispose()
            Popup.Label1.Text = "Fout wachtwoord"
            ' Handles pending window messages before the popup opens modally.
            Call Application.DoEvents()
            Call Popup.ShowDialog()
            Call Popup.Dispose()
        End If
        Call UserPasw.Dispose()
    End Sub


End Class
