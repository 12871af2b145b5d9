''' <summary>
''' A one-line message with Okay. AutoClose closes it by itself after three seconds, CheckPower as soon as the computer
''' runs on mains power again; KeepOntop keeps it above the other windows.
''' </summary>
Public Class Dialog1
    Friend AutoClose As Boolean = False
    Friend CheckPower As Boolean = False
    Friend KeepOntop As Boolean = False
    Private Seconden As Integer = 0

    Private Sub Dialog1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        Width *= Spelers.Verhh
        Label1.Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
        ' A text wider than the caller's width widens the message, up to the screen.
        Dim nodig As Integer = {Label1}.Max(Function(l) TextRenderer.MeasureText(l.Text, Label1.Font).Width) + 40 * Spelers.Verhh
        If Width < nodig Then Width = Math.Min(nodig, Spelers.ResH)
        With Label1
            .Width = Width - 20 * Spelers.Verhh
            .Left = 10 * Spelers.Verhh
            .Top = 20 * Spelers.Verhh
            .Height *= Spelers.Verhh
        End With
        With Okay
            .Width *= Spelers.Verhh
            .Height *= Spelers.Verhh
            .Left = Width / 2 - Okay.Width / 2
            .Top = Label1.Bottom + 25 * Spelers.Verhh
            .Font = New Font(Okay.Font.Name, Okay.Font.Size * Spelers.Verhh)
            .Select()
        End With
        Height = Okay.Bottom + 25 * Spelers.Verhh
        Top = Spelers.ResV / 2 - Height / 2
        Left = Spelers.ResH / 2 - Width / 2
        TopMost = True
        Application.DoEvents()
        TopMost = KeepOntop
        Timer1.Enabled = AutoClose Or CheckPower
    End Sub

    Private Sub Okay_Click(sender As Object, e As EventArgs) Handles Okay.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Seconden += 1
        If (AutoClose And Seconden >= 3) OrElse (CheckPower AndAlso SystemInformation.PowerStatus.PowerLineStatus = PowerLineStatus.Online) Then
            Timer1.Stop()
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub
End Class
