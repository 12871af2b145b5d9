''' <summary>
''' NoWordFound is a scaled, screen-centred notice with one OK button. Its height is worked out from
''' the laid-out controls, and the mouse pointer is moved to the screen centre so the button sits
''' under it.
''' </summary>
Public Class NoWordFound
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub NoWordFound_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Spelers.cur
        Me.Width = 350 * Spelers.Verhh
        With Me.Label1
            .Width = Me.Width
            .Height = 50 * Spelers.Verhh
            .Top = 10 * Spelers.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
            .Left = 0
        End With
        With OK_Button
            .Width = 330 * Spelers.Verhh
            .Top = Me.Label1.Bottom + 10 * Spelers.Verhh
            .Font = New Font(OK_Button.Font.Name, OK_Button.Font.Size * Spelers.Verhh)
            .Height = Me.Label1.Height
            ' The button is centred horizontally, so its middle lines up with the X given to
            ' SetCursorPos.
            .Left = Me.Width / 2 - OK_Button.Width / 2
        End With
        ' With Verhh = 1: Label1 spans 10 to 60, the button spans 70 to 120, so Height = 130.
        Me.Height = OK_Button.Bottom + 10 * Spelers.Verhh
        Me.Left = Spelers.ResH / 2 - Me.Width / 2
        Me.Top = Spelers.ResV / 2 - Me.Height / 2
        SetCursorPos(Spelers.ResH / 2, Spelers.ResV / 2 + OK_Button.Height / 2)
    End Sub
    ''' <summary>
    ''' This is the Windows user32 call that moves the mouse pointer to absolute screen coordinates.
    ''' </summary>
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
End Class
