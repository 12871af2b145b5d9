''' <summary>
''' Help window that closes on Enter or Escape, whether the key reaches the form or the text box. It
''' puts the caret after the first character and passes the screen point of its top centre to
''' FontMeldingen on load and on every resize.
''' </summary>
Public Class FrmHelp
    Private Sub FrmHelp_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.KeyPreview = True

        TxtHelp.SelectionStart = 1

        FontMeldingen(Me.PointToScreen(New Point(Me.Width \ 2, ClientRectangle.Top)))
    End Sub

    Private Sub FrmHelp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress, TxtHelp.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Enter)
                Me.Close()
            Case Chr(Keys.Escape)
                Me.Close()
        End Select
    End Sub

    Private Sub FrmHelp_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        FontMeldingen(Me.PointToScreen(New Point(Me.Width \ 2, ClientRectangle.Top)))
    End Sub

End Class
