' Asks for confirmation before closing the Spelers form, first stopping the scoreboard mouse timer
' and running AutoBackup when either backup flag is set.
Imports Biljart_Scorebord.Backup_Module
Imports Biljart_Scorebord.Scorebord
Imports Biljart_Scorebord.Common
Partial Public Class Spelers
    Inherits System.Windows.Forms.Form

    Private Sub Sluiten_Click(sender As Object, e As EventArgs)
        ' Nothing happens if DataWritten or TextMode is True or MouseStatus is below zero.
        If DataWritten = False And TextMode = False And MouseStatus > -1 Then
            Scorebord.Mousetimer.Stop()
            If AutoMatischeBackup = True Or SendBackup = True Then AutoBackup()
            VraagAfsluiten.BackColor = Color.Blue
            VraagAfsluiten.Label1.Text = "Scorebord afsluiten?"
            SetCursorPos(520 * Verhh, ResV / 2 + 50 * Verhh)
            If VraagAfsluiten.ShowDialog() = DialogResult.OK Then
                PreventClosing = False
                Programclose = True
                Close()
            Else
                ' On cancel only CaretOffTimer restarts, so Mousetimer stays stopped.
                CaretOffTimer.Start()
            End If
        End If
    End Sub
End Class
