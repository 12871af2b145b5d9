''' <summary>
''' Asks whether the match in Label1 (its sheet file: OpenWedstrijblad) is to be printed: Ja gives DialogResult OK.
''' </summary>
Public Class VraagAfdrukken
    Friend OpenWedstrijblad As String = ""

    Private Sub VraagAfdrukken_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        Width *= Spelers.Verhh
        For Each regel In {Label1, Label2}
            regel.Width = Width - 20 * Spelers.Verhh : regel.Left = 10 * Spelers.Verhh
            ' Label1 comes first in the array, so its height is already scaled when Label2 is put
            ' directly under its Bottom.
            regel.Top = If(regel Is Label1, 20 * Spelers.Verhh, Label1.Bottom) : regel.Height *= Spelers.Verhh
            regel.Font = New Font(regel.Font.Name, regel.Font.Size * Spelers.Verhh)
        Next
        With Ja_Button
            .Width *= Spelers.Verhh : .Height *= Spelers.Verhh
            .Top = Label2.Bottom + 25 * Spelers.Verhh
            ' The buttons sit 40*Verhh on either side of the middle, an 80*Verhh gap in all.
            .Left = Width / 2 - .Width - 40 * Spelers.Verhh
            .Font = New Font(Ja_Button.Font.Name, Ja_Button.Font.Size * Spelers.Verhh)
            ' Ja gets the focus, so a key press on the focused button confirms printing without
            ' the mouse.
            .Select()
        End With
        With Nee_Button
            .Width = Ja_Button.Width : .Height = Ja_Button.Height : .Top = Ja_Button.Top
            .Left = Width / 2 + 40 * Spelers.Verhh : .Font = Ja_Button.Font
        End With
        ' The form's height follows the buttons, so the dialog fits its content at any scale.
        Height = Ja_Button.Bottom + 25 * Spelers.Verhh
        Top = Spelers.ResV / 2 - Height / 2
        Left = Spelers.ResH / 2 - Width / 2
    End Sub

    Private Sub Ja_Button_Click(sender As Object, e As EventArgs) Handles Ja_Button.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Nee_Button_Click(sender As Object, e As EventArgs) Handles Nee_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
