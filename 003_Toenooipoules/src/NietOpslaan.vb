''' <summary>
''' Confirmation dialog with OK and Cancel buttons that closes itself with the matching
''' DialogResult, so the caller reads the choice from ShowDialog. On load it multiplies the designer
''' sizes, margins and font by the shared factor Form1.Verhh. It then places the label, puts the two
''' buttons side by side below it, fits the form height to them and centres the form on the point
''' Form1.MiddelW, Form1.MiddelH.
''' </summary>
Public Class NietOpslaan

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub NietOpslaan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.width *= Form1.Verhh '++++++++++++++++++++++++++++++++++++++++++++++++++++++++ voor schaalbaarheid goed zetten
        With Label1
            .Top = 10 * Form1.Verhh
            ' The left margin equals the scaled top margin, and subtracting 20 scaled units from
            ' the width leaves the same margin on the right; for example, a factor of 1.5 gives 15
            ' on each side.
            .Left = .Top
            .Width = Me.width - 20 * Form1.Verhh
            .Height *= Form1.Verhh
        End With
        With OK_Button
            ' This scales the designer width here, since the width itself is only scaled two lines later.
            .Left = (Me.width / 2 - OK_Button.Width * Form1.Verhh) - 40 * Form1.Verhh
            .Height *= Form1.Verhh
            .Width *= Form1.Verhh
            .Font = New Font(OK_Button.Font.Name, OK_Button.Font.Size * Form1.Verhh, FontStyle.Regular)
            .Top = Label1.Bottom + 25 * Form1.Verhh
        End With
        With Cancel_Button
            ' Cancel starts 40 scaled units right of centre, mirroring OK, whose right edge ends
            ' 40 scaled units left of centre once its width is scaled.
            .Left = (Me.width / 2) + 40 * Form1.Verhh
            .Height = OK_Button.Height
            .Width = OK_Button.Width
            .Font = OK_Button.Font
            .Top = OK_Button.Top
        End With

        ' The form height can only follow the buttons after their Top has been set above.
        Me.Height = OK_Button.Bottom + 25 * Form1.Verhh
        Me.left = Form1.MiddelW - Me.width / 2
        Me.top = Form1.MiddelH - Me.Height / 2

    End Sub
End Class
