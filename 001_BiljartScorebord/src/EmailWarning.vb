''' <summary>
''' A message dialog with two text labels and an OK button that closes it. On load, it scales every
''' size by Spelers.Verhh and centres itself on the screen size given by Spelers.ResH and
''' Spelers.ResV.
''' </summary>
Public Class EmailWarning


    ''' <summary>
    ''' Must be set before the form loads: True gives a 1200-wide form with a larger font, False
    ''' gives 1400 wide.
    ''' </summary>
    Friend ShortText As Boolean = False

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Close()
    End Sub

    Private Sub EmailWarning_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Cursor = Spelers.cur

        ' Height is scaled, so a Verhh of 1.2 gives 300.
        Height = 250 * Spelers.Verhh
        Top = Spelers.ResV / 2 - Height / 2
        Cursor = Spelers.cur
        If ShortText Then
            Width = 1200
        Else
            Width = 1400
        End If
        Left = Spelers.ResH / 2 - Width / 2
        With Label1
            .Left = 5 * Spelers.Verhh
            .Top = .Left
            .Width = Width - (2 * .Left)
            .Height = 70 * Spelers.Verhh
        End With
        If ShortText Then
            Label1.Font = New Font(Label1.Font.Name, 30 * Spelers.Verhh, FontStyle.Regular)
        Else
            Label1.Font = New Font(Label1.Font.Name, 25 * Spelers.Verhh, FontStyle.Regular)
        End If
        With Label2
            .Left = Label1.Left
            ' Label2 sits directly under Label1 and shares its width and font.
            .Top = Label1.Bottom
            .Width = Label1.Width
            .Height = 70 * Spelers.Verhh
            .Font = Label1.Font
        End With
        With OK_Button
            .Width = 170 * Spelers.Verhh
            .Height = 70 * Spelers.Verhh
            .Font = New Font(Label1.Font.Name, 30 * Spelers.Verhh, FontStyle.Regular)
            .Top = Label2.Bottom + 20 * Spelers.Verhh
            ' Centres the button across the form width, which, unlike the heights, is not scaled
            ' by Verhh.
            .Left = Width / 2 - OK_Button.Width / 2
        End With

        Left = Spelers.ResH / 2 - Width / 2

        Top = Spelers.ResV / 2 - Height / 2

    End Sub
End Class
