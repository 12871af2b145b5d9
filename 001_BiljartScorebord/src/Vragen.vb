''' <summary>
''' A yes/no confirmation dialog whose layout is scaled by Spelers.Verhh and centred on the screen
''' size held in Spelers.ResH and Spelers.ResV. The Load handler sizes the controls in dependency
''' order and gives Ja the first selection. The arrow keys move the selection between Ja and Nee,
''' shown by an 8-unit lime border. Ja closes the dialog with OK and Nee closes it with No.
''' </summary>
Public Class Vragen
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Vragen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        ' The width is scaled first because the background and label widths are computed from it.
        Width *= Spelers.Verhh
        With Achtergrond
            .Left = 5 * Spelers.Verhh
            .Top = .Left
            .Width = Width - (2 * .Left)
        End With
        With Label1
            .Top = 10 * Spelers.Verhh
            .Left = .Top
            .Width = Achtergrond.Width - .Left
            .Height *= Spelers.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
        End With
        With Ja
            .Top = Label1.Bottom + (35 * Spelers.Verhh)
            .Width *= Spelers.Verhh
            .Height = (.Height * Spelers.Verhh) + (8 * Spelers.Verhh)
            .Font = New Font(Ja.Font.Name, Ja.Font.Size * Spelers.Verhh)
            ' Ja sits left of centre with a 50-unit gap and Nee sits right of centre. For example,
            ' with width 400, a button width of 100 and Verhh 1, Ja's left is 200-100-50=50 and
            ' Nee's left is 250.
            .Left = ((Me.Width / 2) - Ja.Width) - (50 * Spelers.Verhh)
            .FlatAppearance.BorderSize = 8 * Spelers.Verhh
            .FlatAppearance.BorderColor = Color.Lime
            .Select()
        End With
        With Nee
            .Top = Ja.Top
            .Width = Ja.Width
            .Height = Ja.Height
            .Font = Ja.Font
            .Left = (Me.Width / 2) + (50 * Spelers.Verhh)
            .FlatAppearance.BorderSize = 0
            .FlatAppearance.BorderColor = Color.Lime
        End With
        AcceptButton = Ja
        ' The height can only be set after Ja's position and size are known, and the background
        ' height then depends on it.
        Height = Ja.Bottom + (35 * Spelers.Verhh)
        Achtergrond.Height = Height - Achtergrond.Top * 2
        Top = CInt((Spelers.ResV / 2) - (Height / 2))
        Left = CInt(Spelers.ResH / 2 - Width / 2)
        ' Turning TopMost on and then off, with a message pump in between, brings the dialog to
        ' the front without keeping it on top.
        TopMost = True
        Application.DoEvents()
        TopMost = False
    End Sub

    Private Sub Ja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ja.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Nee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nee.Click
        DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returning True swallows every command key, so Tab and Escape do nothing. Enter clicks
    ''' whichever button has focus rather than relying on AcceptButton.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Left, Keys.NumPad4
                Ja.FlatAppearance.BorderSize = 8 * Spelers.Verhh
                Nee.FlatAppearance.BorderSize = 0
                Ja.Select()
                AcceptButton = Ja
            Case Keys.Right, Keys.NumPad6
                Ja.FlatAppearance.BorderSize = 0
                Nee.FlatAppearance.BorderSize = 8 * Spelers.Verhh
                Nee.Select()
                AcceptButton = Nee
            Case Keys.Enter
                If Ja.Focused Then
                    Ja.PerformClick()
                Else
                    Nee.PerformClick()
                End If
        End Select
        Return True
    End Function

End Class
