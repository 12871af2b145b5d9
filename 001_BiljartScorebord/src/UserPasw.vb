''' <summary>
''' Asks the management password (set with BeheerToegang). The caller compares PWText with Spelers.UserCode.
''' </summary>
Public Class UserPasw

    ''' <summary>
    ''' Width is scaled first because the label, box and buttons are sized and centred from it. Each
    ''' later control is placed from the Bottom of the one above, so these blocks must stay in this
    ''' order.
    ''' </summary>
    Private Sub UserPasw_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        Width *= Spelers.Verhh
        With Label1
            .Width = Width - 20 * Spelers.Verhh
            .Left = 10 * Spelers.Verhh
            .Top = 20 * Spelers.Verhh
            .Height *= Spelers.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
        End With
        With PWText
            .Font = Label1.Font
            .Width *= Spelers.Verhh
            .Left = Width / 2 - .Width / 2
            .Top = Label1.Bottom + 15 * Spelers.Verhh
            .Select()
        End With
        With Okay
            .Width *= Spelers.Verhh
            .Height *= Spelers.Verhh
            .Top = PWText.Bottom + 25 * Spelers.Verhh
            ' Okay ends 25*Verhh left of the middle and Annuleren starts 25*Verhh right of it, so
            ' with Verhh 1.5 the gap between them is 75 pixels.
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
        ' Raising the form above all windows for one message pass brings it to the front. It is
        ' lowered again straight after, so it does not stay above other programs.
        TopMost = True
        Application.DoEvents()
        TopMost = False
    End Sub

    Private Sub Okay_Click(sender As Object, e As EventArgs) Handles Okay.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Annuleren_Click(sender As Object, e As EventArgs) Handles Annuleren.Click
        ' A caller that reads PWText after a cancel finds it empty rather than holding what was
        ' typed.
        PWText.Text = ""
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
