''' <summary>
''' Shows a one-line message with a single OK button. On load it scales the label font by
''' Form1.Verhh, measures the text to choose the dialog width, and stacks the OK button under the
''' label. It sets the form height from the button's bottom edge and centres the dialog on
''' Form1.MiddelW and Form1.MiddelH.
''' </summary>
Public Class Melding

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Melding_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The designer height is kept before AutoSize changes it and restored later, so only the
        ' width follows the text.
        Dim veiligheid As Integer = Label1.Height

        Label1.AutoSize = True
        Label1.Font = New Font(Label1.Font.Name, Label1.Font.Size * Form1.Verhh, FontStyle.Regular)
        Dim extraW As Integer = 0
        extraW = Label1.Width
        Label1.AutoSize = False
        ' Short text gets a fixed width and longer text gets a margin; with Verhh 1, a 300-wide
        ' label gives 480 and a 600-wide one gives 650, making the form 670.
        If extraW < 450 * Form1.Verhh Then
            extraW = 480 * Form1.Verhh
        Else
            extraW += 50 * Form1.Verhh
        End If
        Application.DoEvents()
        Label1.AutoSize = False


        Me.Width = extraW + 20 * Form1.Verhh
        With Label1
            .Top = 10 * Form1.Verhh
            .Left = .Top
            .Width = Me.Width - 20 * Form1.Verhh
            .Height = veiligheid
        End With
        With OK_Button
            .Width *= Form1.Verhh
            .Top = Label1.Bottom + 25 * Form1.Verhh
            .Height *= Form1.Verhh
            .Font = Label1.Font
            .Left = (Me.Width / 2) - (OK_Button.Width / 2)
        End With
        ' The form ends 25 * Verhh below the button, and it is centred only after its final size
        ' is known.
        Me.Height = OK_Button.Bottom + 25 * Form1.Verhh
        Me.Left = Form1.MiddelW - Me.Width / 2
        Me.Top = Form1.MiddelH - Me.Height / 2

    End Sub
End Class
