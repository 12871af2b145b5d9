''' <summary>
''' A message without buttons that closes itself when Timer1 ticks; Longtime keeps it up longer. Its design-time text is
''' the duplicate-name message that Toevoegen shows without setting a text.
''' </summary>
Public Class PopupMelding
    Friend Longtime As Boolean = False

    Private Sub PopupMelding_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Width *= Form1.Verhh
        With Label1
            .Left = 10 * Form1.Verhh : .Top = .Left : .Width = Me.Width - 2 * .Left
            .Height *= Form1.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Form1.Verhh)
        End With
        Me.Height = Label1.Bottom + 10 * Form1.Verhh
        Me.Left = Form1.MiddelW - Me.Width / 2
        Me.Top = Form1.MiddelH - Me.Height / 2
        If Longtime Then Timer1.Interval = 5000
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Me.Close()
    End Sub
End Class
