' Part of the scoreboard form. Clicking the SetNr or SetStand label opens the MaximumBeurten
' dialog to change the turn limit. Afterwards the code restores the cursor, moves it above a
' button, re-centres the NPA and NPB labels and clears a player's out flag if the limit was
' raised. Both click handlers do nothing while Endcolor is set. WaitToStartTimer and TussenTimer
' run as one-shot timers in sequence: the first clears Waiting and starts the second, which clears
' TussenTijd.
Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    '############################################ VARIABLES #####################################################
    Private BeurtenCor As Boolean

    'Vereist door de Vormontwerper
    Private components As System.ComponentModel.IContainer

    '############################################### SUBS #######################################################
    ''SET NUMMER VAN DE SET
    Private Sub SetNr_Click(sender As Object, e As EventArgs) Handles SetNr.Click
        If Not Endcolor Then
            ' Both cursor timers are stopped so neither ticks while the dialog is open. The loop
            ' then calls ShowCursor and stores each result in MouseStatus until that value is zero
            ' or more.
            Mousetimer.Stop()
            MouseHideTimer.Stop()
            Do While Spelers.MouseStatus < 0
                Spelers.MouseStatus = Spelers.ShowCursor(-1)
            Loop
            ' The old limit is kept so the code below can tell whether the dialog raised it.
            Dim hold As Integer = Spelers.BeurtenMaximum
            TopMost = False
            KeepMouseOn = True
            MaximumBeurten.ShowDialog()
            ' Disposing the default form instance makes the next ShowDialog build a fresh one.
            MaximumBeurten.Dispose()
            System.Windows.Forms.Application.DoEvents()
            KeepMouseOn = False
            If Spelers.LijstNummer = 10 And Spelers.AantalSets > 1 Then
                ' Puts the cursor at BeginKnop's horizontal centre, one BeginKnop height above
                ' VolgendeSetKnop for a multi-set list 10, otherwise above AfdrukKnop; e.g. Left
                ' 100, Width 200, Top 500, Height 40 gives (200, 460).
                SetCursorPos(BeginKnop.Left + (BeginKnop.Width / 2), CInt(VolgendeSetKnop.Top - (BeginKnop.Height)))
            Else
                SetCursorPos(BeginKnop.Left + (BeginKnop.Width / 2), CInt(AfdrukKnop.Top - (BeginKnop.Height)))
            End If
            ' Calls ShowCursor(0) until the stored value drops below zero, undoing the earlier
            ' loop.
            Do While Spelers.MouseStatus > -1
                Spelers.MouseStatus = Spelers.ShowCursor(0)
            Loop
            ' Centres each NP label over its BP label: BPA at X 100 and 300 wide, with NPA 80
            ' wide, gives X = 100 + 150 - 40 = 210.
            NPA.Location = New Point(CInt(BPA.Location.X + (BPA.Width / 2) - (NPA.Width / 2)), NPA.Top)
            NPB.Location = New Point(CInt(BPB.Location.X + (BPB.Width / 2) - (NPB.Width / 2)), NPA.Top)
            System.Windows.Forms.Application.DoEvents()
            ' Only a raised limit revives a player, and only one whose BP value is still below the
            ' TSP value; Val turns non-numeric text into 0.
            If hold < Spelers.BeurtenMaximum Then
                If Val(BPA.Text) < Val(TSPA.Text) Then
                    SpelerAUit = False
                End If
                If Val(BPB.Text) < Val(TSPB.Text) Then
                    SpelerBUit = False
                End If

            End If
            ' Endcolor is tested again after the dialog and layout updates; when it is set,
            ' BeurtenCor is raised before GoBack.
            If Endcolor Then
                BeurtenCor = True
                GoBack()
            End If
        End If
    End Sub

    Private Sub SetStand_Click(sender As Object, e As EventArgs) Handles SetStand.Click
        If Not Endcolor Then
            ' With list 10 the click changes the number of sets instead of the turn limit. A
            ' single set shows the list text split onto two lines after Onderdeel, in a 16-point
            ' font scaled by Verhh.
            If Spelers.LijstNummer = 10 Then
                ChangeSetsToPlay()
                If Spelers.AantalSets > 1 Then
                    SetStand.Font = SetNr.Font
                Else
                    SetStand.Font = New Font(SetStand.Font.Name, 16 * Spelers.Verhh)
                    SetStand.Text = Spelers.CurrentList.Text.Replace(Spelers.Onderdeel, Spelers.Onderdeel & vbNewLine)
                End If
            Else
                ' Same sequence as SetNr_Click, followed by refreshing the SetStand text.
                Mousetimer.Stop()
                MouseHideTimer.Stop()
                Do While Spelers.MouseStatus < 0
                    Spelers.MouseStatus = Spelers.ShowCursor(-1)
                Loop
                Dim hold As Integer = Spelers.BeurtenMaximum
                TopMost = False
                KeepMouseOn = True
                MaximumBeurten.ShowDialog()
                MaximumBeurten.Dispose()
                System.Windows.Forms.Application.DoEvents()
                KeepMouseOn = False
                If Spelers.LijstNummer = 10 And Spelers.AantalSets > 1 Then
                    SetCursorPos(BeginKnop.Left + (BeginKnop.Width / 2), CInt(VolgendeSetKnop.Top - (BeginKnop.Height)))
                Else
                    SetCursorPos(BeginKnop.Left + (BeginKnop.Width / 2), CInt(AfdrukKnop.Top - (BeginKnop.Height)))
                End If
                Do While Spelers.MouseStatus > -1
                    Spelers.MouseStatus = Spelers.ShowCursor(0)
                Loop
                NPA.Location = New Point(CInt(BPA.Location.X + (BPA.Width / 2) - (NPA.Width / 2)), NPA.Top)
                NPB.Location = New Point(CInt(BPB.Location.X + (BPB.Width / 2) - (NPB.Width / 2)), NPA.Top)
                System.Windows.Forms.Application.DoEvents()
                If hold < Spelers.BeurtenMaximum Then
                    If Val(BPA.Text) < Val(TSPA.Text) Then
                        SpelerAUit = False
                    End If
                    If Val(BPB.Text) < Val(TSPB.Text) Then
                        SpelerBUit = False
                    End If
                End If
                If Endcolor Then
                    BeurtenCor = True
                    GoBack()
                End If
                SetStand.Text = Spelers.CurrentList.Text.Replace(Spelers.Onderdeel, Spelers.Onderdeel & vbNewLine)
            End If
        End If
    End Sub

    Private Sub WaitToStartTimer_Tick(sender As Object, e As EventArgs) Handles WaitToStartTimer.Tick
        ' One-shot: the timer stops itself and hands over to TussenTimer.
        WaitToStartTimer.Stop()
        TussenTimer.Start()
        Waiting = False
    End Sub
    ''' <summary>
    ''' Einde Tussentijd.
    ''' </summary>
    Private Sub TussenTimer_Tick(sender As Object, e As EventArgs) Handles TussenTimer.Tick
        ' Also one-shot; clearing TussenTijd ends the interval.
        TussenTimer.Stop()
        TussenTijd = False
    End Sub

    'Vorm overschrijft de Dispose-methode om de lijst met onderdelen op te schonen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' MyBase.Dispose sits in Finally so the form is still released if disposing components
            ' throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
