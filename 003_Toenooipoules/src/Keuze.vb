''' <summary>
''' A modal dialog that makes the user pick one of two labels, writing the choice to
''' Form1.InvoerDrieband (Label1 gives False, Label2 gives True) and highlighting the pick in lime.
''' Button1 closes with OK only after a pick. Button2 closes with Cancel. On load, every size is
''' scaled by Form1.Verhh and the dialog is centred on screen.
''' </summary>
Public Class Keuze
    ''' <summary>
    ''' Stays False until a label is clicked, which blocks Button1.
    ''' </summary>
    Private Keuzegemaakt As Boolean = False
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        Label1.BackColor = Color.Lime
        Label2.BackColor = Color.Yellow
        ' The flag is written at once, so it keeps this value even if the dialog is then
        ' cancelled.
        Form1.InvoerDrieband = False
        Keuzegemaakt = True
    End Sub


    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Label2.BackColor = Color.Lime
        Label1.BackColor = Color.Yellow
        Form1.InvoerDrieband = True
        Keuzegemaakt = True
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Keuzegemaakt Then
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub


    Private Sub Dialog2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Base sizes are multiplied by Verhh: with Verhh 1.5 the width becomes 750.
        Width = 500 * Form1.Verhh
        With Label1
            .Left = 5 * Form1.Verhh
            .Top = .Left
            .Height = 50 * Form1.Verhh
            ' This leaves equal side margins: with Verhh 1 the width is 500 - 2*5 = 490.
            .Width = Width - 2 * .Left
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Form1.Verhh)
        End With

        With Label2
            .Left = Label1.Left
            .Top = Label1.Bottom + Label1.Left
            .Height = Label1.Height
            .Width = Label1.Width
            .Font = Label1.Font
        End With

        With Button1
            .Top = Label2.Bottom + 10 * Form1.Verhh
            .Width = 160 * Form1.Verhh
            .Height = 50 * Form1.Verhh
            .Font = Label1.Font
            ' The buttons sit 30 scaled units on either side of the centre line.
            .Left = Width / 2.0# - Button1.Width - 30 * Form1.Verhh
        End With

        With Button2
            .Top = Button1.Top
            .Width = Button1.Width
            .Height = 50 * Form1.Verhh
            .Font = Label1.Font
            .Left = Width / 2.0# + 30 * Form1.Verhh
        End With

        ' The height is set last because it depends on where the buttons end up.
        Height = Button1.Bottom + 10 * Form1.Verhh

        'Middelen:

        Left = CInt(Screen.PrimaryScreen.WorkingArea.Width / 2.0# - Width / 2.0#)

        ' The dialog is centred on the primary screen's working area, not on the parent form.
        Top = CInt(Screen.PrimaryScreen.WorkingArea.Height / 2.0# - Height / 2.0#)
    End Sub


End Class
