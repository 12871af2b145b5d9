''' <summary>
''' Melding is a top-most message form sized by the Spelers.Verhh scale factor and centred on the
''' point (Spelers.ResH / 2, Spelers.ResV / 2). Any key press or a Timer1 tick closes and disposes
''' it.
''' </summary>
Public Class Melding
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Melding_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Width = 1100 * Spelers.Verhh
        Me.Height = 180 * Spelers.Verhh
        ' Centring example with Verhh = 1 and ResH = 1920: Width is 1100, so Left = 960 - 550 =
        ' 410.
        Me.Left = Spelers.ResH / 2 - Me.Width / 2
        Me.Top = Spelers.ResV / 2 - Me.Height / 2
        With Label1
            .Top = 15
            .Left = 0
            .Width = Me.Width
            .Height = 75 * Spelers.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
        End With
        With Label2
            ' Label2 stacks directly under Label1 with the same size and font, so both lines span
            ' the full form width.
            .Top = Label1.Bottom
            .Left = 0
            .Width = Me.Width
            .Height = Label1.Height
            .Font = Label1.Font
        End With
        Me.TopMost = True
        Me.Left = Spelers.ResH / 2 - Me.Width / 2
        Me.Top = Spelers.ResV / 2 - Me.Height / 2
    End Sub
    ''' <summary>
    ''' Every key closes the form. No value is returned, so the result is False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Me.Close()
        Me.Dispose()
    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.Dispose()
        Me.Close()
    End Sub
End Class
