''' <summary>
''' The print menu: the sheet of the last match (named in Laatstewedstrijd.dat; from the board, the match on it), a
''' match chosen from the stored sheets, and the printer choice (hidden when the board opens it). FromScorebord keeps it
''' above the board; WaitToClick makes it ignore the keyboard until it is clicked, so the key that opened it does not
''' choose as well.
''' </summary>
Public Class AfdrukkenDialog
    Friend FromScorebord As Boolean = False
    Friend WaitToClick As Boolean = False

    Private Sub AfdrukkenDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        Width *= Spelers.Verhh
        With Label1
            .Width = Width - 20 * Spelers.Verhh
            .Left = 10 * Spelers.Verhh
            .Top = 20 * Spelers.Verhh
            .Height *= Spelers.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
        End With
        Dim rij As Integer = Label1.Bottom + 15 * Spelers.Verhh
        ' Every button keeps its place; the printer choice that the board hides leaves its row empty.
        For Each knop In {LaatsteWedstrijd, WedstrijdKiezen, Printer, Sluiten}
            knop.Width *= Spelers.Verhh : knop.Height *= Spelers.Verhh
            knop.Left = Width / 2 - knop.Width / 2 : knop.Top = rij
            knop.Font = New Font(knop.Font.Name, knop.Font.Size * Spelers.Verhh)
            rij = knop.Bottom + 10 * Spelers.Verhh
        Next
        Height = rij + 15 * Spelers.Verhh
        Top = Spelers.ResV / 2 - Height / 2
        Left = Spelers.ResH / 2 - Width / 2
        TopMost = FromScorebord
        LaatsteWedstrijd.Enabled = FromScorebord OrElse IO.File.Exists(Spelers.SettingMap & "Laatstewedstrijd.dat")
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If WaitToClick Then Return True
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub AfdrukkenDialog_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, Label1.MouseDown
        WaitToClick = False
    End Sub

    Private Sub LaatsteWedstrijd_Click(sender As Object, e As EventArgs) Handles LaatsteWedstrijd.Click
        ' The board saves its match only when it is left, so its print takes the running match's data.
        WedstrijdbladAfdrukken.Bestand = If(FromScorebord, Spelers.LastMatchData, IO.File.ReadAllText(Spelers.SettingMap & "Laatstewedstrijd.dat").Trim())
        WedstrijdbladAfdrukken.ShowDialog()
        WedstrijdbladAfdrukken.Dispose()
        Close()
    End Sub

    Private Sub WedstrijdKiezen_Click(sender As Object, e As EventArgs) Handles WedstrijdKiezen.Click
        ListboxWedstrijdAfdrukken.ShowDialog()
        ListboxWedstrijdAfdrukken.Dispose()
        Close()
    End Sub

    Private Sub Printer_Click(sender As Object, e As EventArgs) Handles Printer.Click
        SetDefaultPrinter.ShowDialog()
        SetDefaultPrinter.Dispose()
    End Sub

    Private Sub Sluiten_Click(sender As Object, e As EventArgs) Handles Sluiten.Click
        Close()
    End Sub
End Class
