''' <summary>
''' A two-line message with Okay; Autoclosing closes it by itself after three seconds (Timer1).
''' </summary>
Public Class Dialog2
    Friend Autoclosing As Boolean = False

    Private Sub Dialog2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
        ' Label2 copies Label1's width, left edge, height and font and sits directly below it, so
        ' the two lines line up as one block.
        With Label2
            .Width = Label1.Width
            .Left = Label1.Left
            .Top = Label1.Bottom
            .Height = Label1.Height
            .Font = Label1.Font
        End With
        With Okay
            .Width *= Spelers.Verhh
            .Height *= Spelers.Verhh
            .Left = Width / 2 - Okay.Width / 2
            .Top = Label2.Bottom + 25 * Spelers.Verhh
            .Font = New Font(Okay.Font.Name, Okay.Font.Size * Spelers.Verhh)
            .Select()
        End With
        ' The form's height follows the button. The form is then centred on the screen size stored
        ' in Spelers.
        Height = Okay.Bottom + 25 * Spelers.Verhh
        Top = Spelers.ResV / 2 - Height / 2
        Left = Spelers.ResH / 2 - Width / 2
        ' TopMost is set briefly and DoEvents lets the window come to the front. TopMost is then
        ' cleared so the dialog does not stay above later windows.
        TopMost = True
        Application.DoEvents()
        TopMost = False
        Timer1.Enabled = Autoclosing
    End Sub

    Private Sub Okay_Click(sender As Object, e As EventArgs) Handles Okay.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer is stopped first so it cannot tick again while the form is closing.
        Timer1.Stop()
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
