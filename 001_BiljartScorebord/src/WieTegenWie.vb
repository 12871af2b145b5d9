''' <summary>
''' A player's history in the current list: every match of Speler in the day files of the list's results folder, with
''' the date, the opponent, points made of the points to play, innings, average and the result. BlockKeypress keeps the
''' key that opened it from closing it; after that any key closes it.
''' </summary>
Public Class WieTegenWie
    Friend BlockKeypress As Boolean = True

    Private Sub WieTegenWie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        Width *= Spelers.Verhh
        Dim regel As Integer = 10 * Spelers.Verhh
        For Each kop In {Speler, Spelsoort}
            kop.Left = 10 * Spelers.Verhh : kop.Top = regel : kop.Width = Width - 20 * Spelers.Verhh
            kop.Height *= Spelers.Verhh : kop.Font = New Font(kop.Font.Name, kop.Font.Size * Spelers.Verhh)
            regel = kop.Bottom + 5 * Spelers.Verhh
        Next
        With Uitslagen
            .Left = Speler.Left : .Top = regel : .Width = Speler.Width : .Height *= Spelers.Verhh
            .Font = New Font(Uitslagen.Font.Name, Uitslagen.Font.Size * Spelers.Verhh)
        End With
        With Sluiten
            .Width *= Spelers.Verhh : .Height *= Spelers.Verhh
            .Top = Uitslagen.Bottom + 10 * Spelers.Verhh : .Left = Width / 2 - .Width / 2
            .Font = New Font(Sluiten.Font.Name, Sluiten.Font.Size * Spelers.Verhh)
        End With
        Height = Sluiten.Bottom + 10 * Spelers.Verhh
        Top = Spelers.ResV / 2 - Height / 2
        Left = Spelers.ResH / 2 - Width / 2
        For Each wedstrijd In Wedstrijden(Spelers.WedstrijdOpslagMap & Spelers.SpelsoortNaam & "\", Speler.Text)
            Uitslagen.Items.Add(wedstrijd)
        Next
        If Uitslagen.Items.Count = 0 Then Uitslagen.Items.Add("Geen wedstrijden gevonden")
    End Sub

    ''' <summary>
    ''' Reads the result blocks of every dd-MM-yyyy.txt in map: a header line TAB "Wedstrijd" NBSP n, the line
    ''' TAB A NBSP "- " B NBSP " " score, a caption line, then the rows of A and B (TSP, Pnt, Brt, HR, Gem).
    ''' </summary>
    Friend Shared Function Wedstrijden(map As String, naam As String) As List(Of String)
        Dim lijst As New List(Of String)
        If Not IO.Directory.Exists(map) Then Return lijst
        Dim dagen = IO.Directory.GetFiles(map, "*.txt").Select(Function(f) IO.Path.GetFileNameWithoutExtension(f)).
            Where(Function(d) IsDate(d)).OrderBy(Function(d) CDate(d))
        For Each dag In dagen
            Dim regels = IO.File.ReadAllLines(map & dag & ".txt")
            For i = 0 To regels.Length - 5
                If Not regels(i).StartsWith(vbTab & "Wedstrijd" & ChrW(160)) Then Continue For
                Dim namen = regels(i + 1).Trim(vbTab).Split(ChrW(160))
                If namen.Length < 3 Then Continue For
                Dim spelerA = namen(0).Trim(), spelerB = namen(1).Substring(2).Trim(), stand = namen(2).Trim()
                Dim eigen As Integer
                If String.Equals(spelerA, naam.Trim(), StringComparison.OrdinalIgnoreCase) Then
                    eigen = 3
                ElseIf String.Equals(spelerB, naam.Trim(), StringComparison.OrdinalIgnoreCase) Then
                    eigen = 4
                Else
                    Continue For
                End If
                Dim cijfers = regels(i + eigen).Split({vbTab}, StringSplitOptions.RemoveEmptyEntries).Select(Function(c) c.Trim()).ToArray()
                Dim punten = stand.Split("-"c).Select(Function(p) p.Trim()).ToArray()
                Dim uitslag As String = ""
                If punten.Length = 2 Then
                    Dim voor = If(eigen = 3, punten(0), punten(1)), tegen = If(eigen = 3, punten(1), punten(0))
                    uitslag = If(Val(voor) > Val(tegen), "gewonnen", If(Val(voor) < Val(tegen), "verloren", "gelijk")) & " " & voor & " - " & tegen
                End If
                lijst.Add(dag & "   tegen " & If(eigen = 3, spelerB, spelerA) & "   " & cijfers(1) & "/" & cijfers(0) & " in " &
                          cijfers(2) & " beurten   gem. " & cijfers(4) & "   " & uitslag)
            Next
        Next
        Return lijst
    End Function

    Private Sub WieTegenWie_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Not BlockKeypress Then Close()
    End Sub

    Private Sub WieTegenWie_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        BlockKeypress = False
    End Sub

    Private Sub Sluiten_Click(sender As Object, e As EventArgs) Handles Sluiten.Click
        Close()
    End Sub
End Class
