''' <summary>
''' What to do with the chosen match: Label1 deletes it, Label2 shows its match sheet (Openwedstrijdblad), Label3 opens
''' it again on the board (Openen). Each choice gives DialogResult OK; Annuleren gives Cancel.
''' </summary>
Public Class WatTeDoen
    Friend Openen As Boolean = False
    Friend Openwedstrijdblad As Boolean = False

    Private Sub WatTeDoen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        Width *= Spelers.Verhh
        Dim rij As Integer = 20 * Spelers.Verhh
        For Each keuze In {Label1, Label2, Label3}
            keuze.Width = Width - 20 * Spelers.Verhh : keuze.Left = 10 * Spelers.Verhh
            keuze.Top = rij : keuze.Height *= Spelers.Verhh
            keuze.Font = New Font(keuze.Font.Name, keuze.Font.Size * Spelers.Verhh)
            keuze.Cursor = Spelers.cur
            rij = keuze.Bottom + 10 * Spelers.Verhh
        Next
        With Annuleren
            .Width *= Spelers.Verhh : .Height *= Spelers.Verhh
            .Top = rij + 15 * Spelers.Verhh : .Left = Width / 2 - .Width / 2
            .Font = New Font(Annuleren.Font.Name, Annuleren.Font.Size * Spelers.Verhh)
        End With
        Height = Annuleren.Bottom + 25 * Spelers.Verhh
        Top = Spelers.ResV / 2 - Height / 2
        Left = Spelers.ResH / 2 - Width / 2
    End Sub

    Private Sub Keuze_Click(sender As Object, e As EventArgs) Handles Label1.Click, Label2.Click, Label3.Click
        Openwedstrijdblad = sender Is Label2
        Openen = sender Is Label3
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Annuleren_Click(sender As Object, e As EventArgs) Handles Annuleren.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
