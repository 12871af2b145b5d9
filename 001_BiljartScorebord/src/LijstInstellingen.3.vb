' Handles the Sluiten button's click by calling KlikSluiten, which then calls CloseSettings.
Partial Public Class LijstInstellingen
    Inherits Form

    Private Sub Sluiten_Click(sender As Object, e As EventArgs) Handles Sluiten.Click
        KlikSluiten()
    End Sub

    Sub KlikSluiten()
        CloseSettings()
    End Sub

End Class
