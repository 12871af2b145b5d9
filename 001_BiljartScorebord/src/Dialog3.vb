''' <summary>
''' A Ja/Nee question: Ja gives DialogResult OK, Nee Cancel. Ja has the focus unless SelectButtonNee is set; Left and
''' Right move between the two, Enter answers. NoEnterFromDialog tells the caller that Enter gave the answer, so the
''' board does not take that same Enter as a key of its own.
''' </summary>
Public Class Dialog3
    Friend SelectButtonNee As Boolean = False
    Friend NoEnterFromDialog As Boolean = False

    Private Sub Dialog3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        Width *= Spelers.Verhh
        Label1.Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
        ' A text wider than the caller's width widens the message, up to the screen.
        Dim nodig As Integer = {Label1, Label2}.Max(Function(l) TextRenderer.MeasureText(l.Text, Label1.Font).Width) + 40 * Spelers.Verhh
        If Width < nodig Then Width = Math.Min(nodig, Spelers.ResH)
        With Label1
            .Width = Width - 20 * Spelers.Verhh
            .Left = 10 * Spelers.Verhh
            .Top = 20 * Spelers.Verhh
            .Height *= Spelers.Verhh
        End With
        With Label2
            .Width = Label1.Width
            .Left = Label1.Left
            .Top = Label1.Bottom
            .Height = Label1.Height
            .Font = Label1.Font
        End With
        With Ja_Button
            .Width = 150 * Spelers.Verhh
            .Height = 60 * Spelers.Verhh
            .Top = Label2.Bottom + 25 * Spelers.Verhh
            .Left = Width / 2 - .Width - 40 * Spelers.Verhh
            .Font = New Font(Ja_Button.Font.Name, Ja_Button.Font.Size * Spelers.Verhh)
        End With
        With Nee_Button
            .Width = Ja_Button.Width
            .Height = Ja_Button.Height
            .Top = Ja_Button.Top
            .Left = Width / 2 + 40 * Spelers.Verhh
            .Font = Ja_Button.Font
        End With
        If SelectButtonNee Then Nee_Button.Select() Else Ja_Button.Select()
        Height = Ja_Button.Bottom + 25 * Spelers.Verhh
        Top = Spelers.ResV / 2 - Height / 2
        Left = Spelers.ResH / 2 - Width / 2
        TopMost = True
        Application.DoEvents()
        TopMost = False
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Left
                Ja_Button.Select()
                Return True
            Case Keys.Right
                Nee_Button.Select()
                Return True
            Case Keys.Enter
                NoEnterFromDialog = True
                If Nee_Button.Focused Then Nee_Button.PerformClick() Else Ja_Button.PerformClick()
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub Ja_Button_Click(sender As Object, e As EventArgs) Handles Ja_Button.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Nee_Button_Click(sender As Object, e As EventArgs) Handles Nee_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
