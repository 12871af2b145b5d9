''' <summary>
''' Changes a player's contact text: Label3 shows the name, OldData the current contact, NieuweGegevens takes the new one.
''' </summary>
Public Class Contactgegevens

    ''' <summary>
    ''' OK only sets the result and closes. The caller still reads NieuweGegevens.Text afterwards
    ''' and disposes the form itself.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter confirms, as in Aantepassen; the contact text itself may hold any character.
    ''' </summary>
    Private Sub NieuweGegevens_KeyDown(sender As Object, e As KeyEventArgs) Handles NieuweGegevens.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the Enter from reaching the TextBox before OK is pressed
            ' in code.
            e.SuppressKeyPress = True
            OK_Button.PerformClick()
        End If
    End Sub

    Private Sub Contactgegevens_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The left margin equals the top margin, 10*Verhh. Label3's scaled width then sets the
        ' form's width, with 10*Verhh on each side.
        With Label3
            .Top = 10 * Form1.Verhh
            .Left = .Top
            .Width *= Form1.Verhh
            .Height *= Form1.Verhh
            .Font = New Font(Label3.Font.Name, Label3.Font.Size * Form1.Verhh, FontStyle.Regular)
        End With
        Me.Width = Label3.Width + 20 * Form1.Verhh
        With Label1
            .Top = Label3.Bottom + 10 * Form1.Verhh
            .Left = Label3.Left
            .Height = Label3.Height
            .Width *= Form1.Verhh
            .Font = Label3.Font
        End With
        ' OldData runs from 10*Verhh right of Label1 to Label3's right edge, so the value column
        ' ends where the heading ends.
        With OldData
            .Top = Label1.Top
            .Left = Label1.Right + 10 * Form1.Verhh
            .Height = Label1.Height
            .Width = Label3.Right - .Left
            .Font = Label3.Font
        End With
        With Label2
            .Top = Label1.Bottom + 10 * Form1.Verhh
            .Left = Label3.Left
            .Height = Label3.Height
            .Width = Label1.Width
            .Font = Label3.Font
        End With
        With NieuweGegevens
            .Top = Label2.Top
            ' Label2 has Label1's width, so the new-value box starts at the same left as OldData
            ' and, taking its width, lines up under it.
            .Left = Label2.Right + 10 * Form1.Verhh
            .Font = Label3.Font
            .Width = OldData.Width
        End With
        With OK_Button
            .Width *= Form1.Verhh
            .Top = Label2.Bottom + 25 * Form1.Verhh
            ' The two buttons sit 25*Verhh on either side of the form's middle.
            .Left = Me.Width / 2 - OK_Button.Width - 25 * Form1.Verhh
            .Height *= Form1.Verhh
            .Font = Label3.Font
        End With
        With Cancel_Button
            .Left = Me.Width / 2 + 25 * Form1.Verhh
            .Height = OK_Button.Height
            .Width = OK_Button.Width
            .Font = Label3.Font
            .Top = OK_Button.Top
        End With
        Me.Height = OK_Button.Bottom + 25 * Form1.Verhh
        ' The dialog is centred on Form1's MiddelW and MiddelH, not on the screen.
        Me.Left = Form1.MiddelW - Me.Width / 2
        Me.Top = Form1.MiddelH - Me.Height / 2
        ' Focus starts in the new-value box, so the user can type at once and confirm with Enter.
        NieuweGegevens.Select()
    End Sub
End Class
