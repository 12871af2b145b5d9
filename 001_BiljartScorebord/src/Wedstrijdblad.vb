''' <summary>
''' Shows a stored match sheet: per block of 25 innings the inning number, player A's run and total, player B's run and
''' total (TextBox1-25, filled by Uitslagen). It fades in from the Opacity the caller sets; Afdrukken prints the sheet
''' file (Bestand).
''' </summary>
Public Class Wedstrijdblad
    Friend Beurten As String = ""
    Friend MaxBeurten As Boolean = False
    Friend Bestand As String = ""

    Private Sub Wedstrijdblad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        Width *= Spelers.Verhh
        Height *= Spelers.Verhh
        ' The designer text of Datum is kept and extended. For example, Beurten "32" with
        ' MaxBeurten True appends "   32 beurten (maximum)".
        Datum.Text &= "   " & Beurten & If(MaxBeurten, " beurten (maximum)", " beurten")
        Dim regel As Integer = 10 * Spelers.Verhh
        For Each kop In {Spelsoort, Datum, Spelersnamen}
            kop.Left = 10 * Spelers.Verhh : kop.Top = regel : kop.Width = Width - 20 * Spelers.Verhh
            kop.Height *= Spelers.Verhh : kop.Font = New Font(kop.Font.Name, kop.Font.Size * Spelers.Verhh)
            regel = kop.Bottom + 5 * Spelers.Verhh
        Next
        ' The inner width is split into 25 equal columns, one per TextBox. For example, Width 1000
        ' at Verhh 1 gives (1000-20)/25 = 39.2, which is stored as 39, and each box is 37 wide
        ' with a 2 pixel gap.
        Dim kolom As Integer = (Width - 20 * Spelers.Verhh) / 25
        For i = 1 To 25
            ' The lookup by name searches only the form's own Controls, so TextBox1 to TextBox25
            ' must sit directly on the form.
            With CType(Controls("TextBox" & i), TextBox)
                .Left = 10 * Spelers.Verhh + (i - 1) * kolom
                .Top = regel + 5 * Spelers.Verhh
                .Width = kolom - 2
                .Height = 570 * Spelers.Verhh
                .Font = New Font(.Font.Name, .Font.Size * Spelers.Verhh)
                ' Colours alternate per five columns, one colour for each block: columns 1-5 are
                ' white, 6-10 light yellow, 11-15 white, and so on.
                .BackColor = If(((i - 1) \ 5) Mod 2 = 0, Color.White, Color.LightYellow)
            End With
        Next
        For Each knop In {Afdrukken, Sluiten}
            knop.Width *= Spelers.Verhh : knop.Height *= Spelers.Verhh
            knop.Top = TextBox1.Bottom + 10 * Spelers.Verhh
            knop.Font = New Font(knop.Font.Name, knop.Font.Size * Spelers.Verhh)
        Next
        Afdrukken.Left = 10 * Spelers.Verhh
        Sluiten.Left = Width - Sluiten.Width - 10 * Spelers.Verhh
        Height = Sluiten.Bottom + 10 * Spelers.Verhh
        Top = Spelers.ResV / 2 - Height / 2
        Left = Spelers.ResH / 2 - Width / 2
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick adds 0.1 and Math.Min stops it at 1, so starting from 0 the form is fully
        ' shown after 10 ticks and the timer stops.
        Opacity = Math.Min(1, Opacity + 0.1)
        If Opacity >= 1 Then Timer1.Stop()
    End Sub

    Private Sub Afdrukken_Click(sender As Object, e As EventArgs) Handles Afdrukken.Click
        ' The file is handed over before ShowDialog. Disposing the default instance afterwards
        ' means the next print starts with a new form.
        WedstrijdbladAfdrukken.Bestand = Bestand
        WedstrijdbladAfdrukken.ShowDialog()
        WedstrijdbladAfdrukken.Dispose()
    End Sub

    Private Sub Sluiten_Click(sender As Object, e As EventArgs) Handles Sluiten.Click
        Close()
    End Sub
End Class
