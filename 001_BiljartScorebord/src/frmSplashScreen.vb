''' <summary>
''' Splash window on a grey background that closes two seconds after loading, switching its timer
''' off on the first tick. Each resize passes the screen point of its top centre to FontMeldingen.
''' </summary>
Public Class FrmSplashScreen
    Private Sub FrmSplashScreen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Timer1.Enabled = True
        Timer1.Interval = 2000
        Me.BackColor = Color.FromArgb(229, 229, 229)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub FrmSplashScreen_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        FontMeldingen(Me.PointToScreen(New Point(Me.Width \ 2, ClientRectangle.Top)))
    End Sub
End Class
