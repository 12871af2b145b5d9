''' <summary>
''' Shows a banner form, sized and centred using the Spelers scale and resolution values, kept
''' topmost, and optionally beeping when it loads. It closes and disposes itself on the fifth tick
''' of its timer. Under Mono, closing hands focus back to any visible Scorebord.
''' </summary>
Public Class LaatsteBeurten

    ''' <summary>
    ''' Counts timer ticks. The fifth tick takes it past 4 and closes the form.
    ''' </summary>
    Private ttick As Byte = 0
    ''' <summary>
    ''' Read only in Load, so it must be set before the form is shown.
    ''' </summary>
    Friend PlayBell As Boolean = False
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ttick += 1
        If ttick > 4 Then
            Me.Close()
            Me.Dispose()
            Return
        End If
    End Sub
    ''' <summary>
    ''' Under Mono the keyboard goes with the banner, which the board shows modeless: the board takes it back.
    ''' </summary>
    Private Sub LaatsteBeurten_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' On any runtime other than Mono this handler does nothing.
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        For Each bord In Application.OpenForms.OfType(Of Scorebord)().Where(Function(b) b.Visible)
            bord.Focus()
        Next
    End Sub
    Private Sub LaatsteBeurten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.Name, Me.Font.Height * Spelers.Verhh)
        ' Floors the scaled size: for example, 20 with Verhh 1.5 gives 30.
        Dim locsng As Integer = Math.Floor(Label1.Font.Size * Spelers.Verhh)
        With Label1
            .Left = 0 : .Width = 1400 * Spelers.Verhh
            .Top = 0 : .Height = 300 * Spelers.Verhh
            .Font = New Font(Label1.Font.Name, locsng, FontStyle.Bold)
        End With

        Me.Width = 1400 * Spelers.Verhh
        Me.Left = Spelers.ResH / 2 - Label1.Width / 2
        Me.Height = 300 * Spelers.Verhh
        ' Centres the form on a ResH by ResV area: for example, ResH 1920 and width 1400 give a
        ' left edge of 260.
        Me.Location = New Point(Spelers.ResH / 2 - Me.Width / 2, Spelers.ResV / 2 - Me.Height / 2)
        Me.TopMost = True
        If PlayBell Then My.Computer.Audio.Play(My.Resources.Beep_1, AudioPlayMode.Background)
    End Sub
End Class
