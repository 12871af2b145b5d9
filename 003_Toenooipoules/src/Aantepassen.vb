''' <summary>
''' A dialog that shows an old score and takes a new whole-number score, closing with OK or Cancel
''' as its DialogResult. Key handlers keep the new-score box to digits and backspace, and let Enter
''' submit it. On load, every control is scaled by Form1.Verhh and laid out relative to Label3, then
''' the form is centred on Form1.MiddelW and Form1.MiddelH.
''' </summary>
Public Class Aantepassen

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub



    Private Sub NieuwPunten_KeyDown(sender As Object, e As KeyEventArgs) Handles NieuwPunten.KeyDown
        ' The period key is blocked here, and KeyPress drops any other non-digit character.
        If e.KeyCode = Keys.OemPeriod Then
            e.SuppressKeyPress = True
        End If

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ' Enter presses OK only when the box has text, so Enter on an empty box does nothing.
            If NieuwPunten.Text <> "" Then
                OK_Button.PerformClick()
            End If
        End If
    End Sub

    Private Sub NieuwPunten_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NieuwPunten.KeyPress
        ' Character 8 is backspace, which is let through so digits can still be deleted.
        If Asc(e.KeyChar) <> 8 Then
            If Not IsNumeric(e.KeyChar) Then
                e.Handled = True
            End If
        End If
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
        End If
    End Sub

    Private Sub Aantepassen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        With Label3
            ' Label3 is placed and sized first because the form width and every later control take
            ' their position, size or font from it.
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


        With OudePunten
            .Top = Label1.Top
            .Left = Label1.Right + 10 * Form1.Verhh
            .Height = Label1.Height
            ' This makes the old-score box end at the same right edge as Label3.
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

        With NieuwPunten
            .Top = Label2.Top
            .Left = Label2.Right + 10 * Form1.Verhh
            .Font = Label3.Font
            .Width = OudePunten.Width
        End With


        With OK_Button
            .Width *= Form1.Verhh
            .Top = Label2.Bottom + 25 * Form1.Verhh
            ' The buttons sit 25*Verhh either side of the form's centre; with a width of 300 and
            ' Verhh 1, OK ends at 125 and Cancel starts at 175.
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

        ' The height must be set after the buttons are placed, since it is taken from their bottom
        ' edge.
        Me.Height = OK_Button.Bottom + 25 * Form1.Verhh
        Me.Left = Form1.MiddelW - Me.Width / 2
        Me.Top = Form1.MiddelH - Me.Height / 2

        NieuwPunten.Select()


    End Sub
End Class
