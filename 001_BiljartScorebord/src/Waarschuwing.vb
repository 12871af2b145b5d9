''' <summary>
''' A yes/no confirmation dialog: Ja closes it with DialogResult OK and Nee with Cancel. On load
''' every size is scaled by Spelers.Verhh, the three labels are stacked, and the two buttons are
''' placed symmetrically around the form's middle with Links and Rechts framing them. The form is
''' then sized to fit and centred using Spelers.ResH and ResV. Nee gets the focus and the pointer,
''' which makes Cancel the default answer.
''' </summary>
Public Class Waarschuwing
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    ''' <summary>
    ''' Computed when the form is constructed, so Spelers.Verhh must already be set by then; for
    ''' example, Verhh 1.5 gives Floor(42) = 42.
    ''' </summary>
    Dim FS As Integer = Math.Floor(28 * Spelers.Verhh) 'fontsize

    Private Sub Ja_Button_Click(sender As Object, e As EventArgs) Handles Ja_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Nee_Button_Click(sender As Object, e As EventArgs) Handles Nee_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Waarschuwing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Spelers.cur
        Me.Width = Me.Width * Spelers.Verhh

        With Label1
            .Top = 10 * Spelers.Verhh
            .Left = 10 * Spelers.Verhh
            .Height *= Spelers.Verhh
            .Width = Me.Width - 20 * Spelers.Verhh
            .Font = New Font(Label1.Font.Name, FS)
            .Cursor = Spelers.cur
        End With
        With Label2
            .Top = Label1.Bottom - 2
            .Left = Label1.Left
            .Width = Label1.Width
            .Font = Label1.Font
            .Height = Label1.Height + 10 * Spelers.Verhh
            .Cursor = Spelers.cur
        End With
        With Label3
            .Top = Label2.Bottom + 5 * Spelers.Verhh
            .Left = Label1.Left
            .Width = Label1.Width
            .Font = Label1.Font
            .Height = Label1.Height + 10 * Spelers.Verhh
            .Cursor = Spelers.cur
        End With
        With Ja_Button
            .FlatAppearance.BorderSize = 5 * Spelers.Verhh
            .Top = Label3.Bottom + 25 * Spelers.Verhh
            .Width = 150 * Spelers.Verhh
            .Height = 70 * Spelers.Verhh
            ' The font size follows the button height: a height of 70 (Verhh 1) gives a size of
            ' 31.5.
            .Font = New Font(Ja_Button.Font.Name, Ja_Button.Height * 0.45)
            ' Each button sits 40·Verhh from the centre line, which leaves an 80·Verhh gap between
            ' Ja and Nee.
            .Left = Me.Width / 2 - Ja_Button.Width - 40 * Spelers.Verhh
            .Cursor = Spelers.cur
        End With
        ' Links and Rechts extend this far beyond every edge of their button, forming a border
        ' around it.
        Dim balw As Integer = 5 * Spelers.Verhh
        With Nee_Button
            .FlatAppearance.BorderSize = 5 * Spelers.Verhh
            .Top = Ja_Button.Top
            .Width = Ja_Button.Width
            .Font = Ja_Button.Font
            .Height = Ja_Button.Height
            .Left = Me.Width / 2 + 40 * Spelers.Verhh
            .Cursor = Spelers.cur
            .Select()
        End With
        With Links
            .Top = Ja_Button.Top - balw
            .Width = Ja_Button.Width + 2 * balw
            .Height = Ja_Button.Height + 2 * balw
            .Left = Ja_Button.Left - balw
            .Cursor = Spelers.cur
        End With
        With Rechts
            .Top = Links.Top
            .Width = Links.Width
            .Height = Links.Height
            .Left = Nee_Button.Left - balw
            .Cursor = Spelers.cur
        End With
        ' Adds a bottom margin equal to the top margin, plus 15·Verhh.
        Me.Height = Links.Bottom + (Label1.Top) + 15 * Spelers.Verhh
        Me.Left = Spelers.ResH / 2 - Me.Width / 2
        Me.Top = Spelers.ResV / 2 - Me.Height / 2
        ' Puts the pointer at the vertical middle of Nee_Button, matching its focus.
        SetCursorPos(Me.Left + Nee_Button.Right + Nee_Button.Height / 2, Me.Top + Nee_Button.Top + Nee_Button.Height / 2)
        ' Switching TopMost on, processing messages, then switching it off brings the dialog to
        ' the front without keeping it above other windows.
        TopMost = True
        Application.DoEvents()
        TopMost = False
    End Sub
End Class
