''' <summary>
''' Shows a two-line message with a single OK button. On load it scales the designer width, the
''' label height and the font by Form1.Verhh, with no text measuring. It places Label2 directly
''' under Label1 at the same size, then puts the button below Label2 and centres the dialog on
''' Form1.MiddelW and Form1.MiddelH.
''' </summary>
Public Class Melding2

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Melding2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The width comes from the designer size times Verhh, not from the text, so long lines are
        ' not widened for.
        Me.Width *= Form1.Verhh
        With Label1
            .Height *= Form1.Verhh
            .Top = 10 * Form1.Verhh
            .Left = .Top
            .Width = Me.Width - 20 * Form1.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Form1.Verhh, FontStyle.Regular)
        End With
        With Label2
            ' Label2 copies Label1's position, size and Font object, 10 * Verhh lower.
            .Top = Label1.Bottom + 10 * Form1.Verhh
            .Left = Label1.Left
            .Height = Label1.Height
            .Width = Label1.Width
            .Font = Label1.Font
            .Height = Label1.Height
        End With
        With OK_Button
            .Width *= Form1.Verhh
            .Top = Label2.Bottom + 25 * Form1.Verhh
            .Left = (Me.Width / 2) - (OK_Button.Width / 2)
            .Height *= Form1.Verhh
            .Font = Label1.Font
        End With
        ' The height follows the button; a button bottom of 200 with Verhh 2 gives a height of
        ' 250.
        Me.Height = OK_Button.Bottom + 25 * Form1.Verhh
        Me.Left = Form1.MiddelW - Me.Width / 2
        Me.Top = Form1.MiddelH - Me.Height / 2

    End Sub
End Class
