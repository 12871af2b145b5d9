''' <summary>
''' Scales the form, Label1 and Okay by Spelers.Verhh, fits the height to the button, centres the
''' form on the primary screen and starts Timer1.
''' </summary>
Public Class FoutMelding
    Private Sub EmailFout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        Width *= Spelers.Verhh
        With Label1
            ' Keeps a 10-unit scaled margin on each side, e.g. Verhh 2 turns a width of 300 into
            ' 600 with a label width of 560.
            .Width = Width - 20 * Spelers.Verhh
            .Left = 10 * Spelers.Verhh
            .Top = .Left
            .Height *= Spelers.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
        End With
        With Okay
            .Width *= Spelers.Verhh
            .Height *= Spelers.Verhh
            .Left = Width / 2 - Okay.Width / 2
            .Top = Label1.Bottom + 35 * Spelers.Verhh
            ' Label1's font is already scaled here, so Okay isn't scaled twice.
            .Font = New Font(Label1.Font.Name, Label1.Font.Size)
        End With
        ' Okay must already be placed, since its Bottom sets the height.
        Height = Okay.Bottom + 35 * Spelers.Verhh
        Top = Screen.PrimaryScreen.Bounds.Height / 2 - Height / 2
        Left = Screen.PrimaryScreen.Bounds.Width / 2 - Width / 2
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' The message closes itself after Timer1's 2000 ms, as Okay closes it.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Stopping first prevents another tick.
        Timer1.Stop()
        Close()
    End Sub

    Private Sub Okay_Click(sender As Object, e As EventArgs) Handles Okay.Click
        Close()
    End Sub

End Class
