''' <summary>
''' Shown while the program starts; SPLtime counts the seconds it has been shown. The caller disposes it.
''' </summary>
Public Class SplashScreen
    Friend SPLtime As Integer = 0

    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Afbeelding.Image = My.Resources.SplashScreen
        Width *= Spelers.Verhh
        Height *= Spelers.Verhh
        Left = Spelers.ResH / 2 - Width / 2
        Top = Spelers.ResV / 2 - Height / 2
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        SPLtime += 1
    End Sub
End Class
