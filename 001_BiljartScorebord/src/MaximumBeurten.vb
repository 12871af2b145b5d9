''' <summary>
''' Changes the innings limit of the list in play (0 = no limit); the board then ends the match at that limit.
''' </summary>
Public Class MaximumBeurten

    Private Sub MaximumBeurten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        Width *= Spelers.Verhh
        With Label1
            .Width = Width - 20 * Spelers.Verhh
            .Left = 10 * Spelers.Verhh
            .Top = 20 * Spelers.Verhh
            .Height *= Spelers.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
        End With
        With Beurten
            .Value = Spelers.BeurtenMaximum
            .Font = Label1.Font
            .Width *= Spelers.Verhh
            .Left = Width / 2 - .Width / 2
            .Top = Label1.Bottom + 15 * Spelers.Verhh
            .Select()
        End With
        With Label2
            .Width = Label1.Width
            .Left = Label1.Left
            .Top = Beurten.Bottom + 5 * Spelers.Verhh
            .Height *= Spelers.Verhh
            .Font = New Font(Label2.Font.Name, Label2.Font.Size * Spelers.Verhh)
        End With
        With Okay
            .Width *= Spelers.Verhh
            .Height *= Spelers.Verhh
            .Top = Label2.Bottom + 15 * Spelers.Verhh
            .Left = Width / 2 - .Width - 25 * Spelers.Verhh
            .Font = New Font(Okay.Font.Name, Okay.Font.Size * Spelers.Verhh)
        End With
        With Annuleren
            .Width = Okay.Width
            .Height = Okay.Height
            .Top = Okay.Top
            .Left = Width / 2 + 25 * Spelers.Verhh
            .Font = Okay.Font
        End With
        Height = Okay.Bottom + 25 * Spelers.Verhh
        Top = Spelers.ResV / 2 - Height / 2
        Left = Spelers.ResH / 2 - Width / 2
        TopMost = True
    End Sub

    Private Sub Okay_Click(sender As Object, e As EventArgs) Handles Okay.Click
        ' Mono's spin box does not count the first change of its text after it wrote that text itself as the user's, so a
        ' typed number stayed out of Value: under Mono the number it shows is taken in, as Windows does when Value is read.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso IsNumeric(Beurten.Text) Then Beurten.Value = Math.Min(Math.Max(CDec(Beurten.Text), Beurten.Minimum), Beurten.Maximum)
        Spelers.BeurtenMaximum = CInt(Beurten.Value)
        Spelers.MaximumTSBeurten(Spelers.LijstNummer) = Spelers.BeurtenMaximum
        Scorebord.MaximumBrt = Spelers.BeurtenMaximum > 0
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Annuleren_Click(sender As Object, e As EventArgs) Handles Annuleren.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
