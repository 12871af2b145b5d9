''' <summary>
''' Closes itself once its timer first ticks and then starts PowerShell running shutdown with a zero
''' delay, so the computer powers off right away.
''' </summary>
Public Class PCAfsluiten
    Private Sub AfsluitTimer_Tick(sender As Object, e As EventArgs) Handles AfsluitTimer.Tick
        AfsluitTimer.Stop()
        Me.Close()
        Process.Start(New ProcessStartInfo With {.FileName = "Powershell.exe", .Arguments = "-WindowStyle Maximized -Command shutdown -s -t 00", .UseShellExecute = False, .RedirectStandardOutput = False})
    End Sub

    Private Sub PCAfsluiten_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AfsluitTimer.Start()
    End Sub
End Class
