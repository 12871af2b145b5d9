' Shows a three-button question dialog whose buttons Ja, Ann and Nee close it with DialogResult
' OK, Cancel and No. On load it sizes the text, buttons and window by the factor Form1.Verhh and
' centres the window on the primary screen. An Aqua background marks the button that has focus,
' and mouse hover and the Left/Right keys move focus and highlight together, so Enter always
' presses the marked button.
Imports System.Windows.Forms
Public Class AfsluitenVraag
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Background given to every button that is not highlighted.
    ''' </summary>
    Dim Bcolor As Color = Color.LightGray
    Private Sub AfsluitenVraag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting AutoSize on, then reading Width, gives the label's natural one-line width for
        ' the scaled font; AutoSize is turned off afterwards so the widths set below are kept.
        Label1.Font = New System.Drawing.Font(Label1.Font.Name, Label1.Font.Size * Form1.Verhh)
        Label1.AutoSize = True
        Application.DoEvents()
        Dim lbw As Integer = Label1.Width
        Label1.AutoSize = False
        Application.DoEvents()
        ' Example with Verhh 1: a 500-pixel label gives 570, which the minimum then raises to 650.
        Me.Width = lbw + 70 * Form1.Verhh
        If Me.Width < (650 * Form1.Verhh) Then Me.Width = 650 * Form1.Verhh
        With Label1
            .Left = 10 * Form1.Verhh
            .Top = .Left
            .Width = Me.Width - 2 * .Left
            .Height *= Form1.Verhh
        End With
        With Label2
            .Top = Label1.Bottom + 5 * Form1.Verhh
            .Left = Label1.Left
            .Width = Label1.Width
            .Height = Label1.Height
            .Font = Label1.Font
        End With
        With Ja
            .Height = 50 * Form1.Verhh
            .Top = Label2.Bottom + 15 * Form1.Verhh
            .Width = 180 * Form1.Verhh
            .Select()
            ' The three buttons sit around the thirds of the form width. With width 650 and Verhh
            ' 1, Ja lands at 216.67-180-15 ≈ 22, Ann at 325-90 = 235 and Nee at 433.33+15 ≈ 448,
            ' whose right edge, 628, stays inside the form.
            .Left = Me.Width / 3 - .Width - 15 * Form1.Verhh
            .Font = Label1.Font
            ' Ja starts with focus, and its Aqua background marks it as the default choice.
            .Select()
            .BackColor = Color.Aqua
        End With
        With Ann
            ' Ann and Nee copy Ja's size and row, so only Ja's values decide the button layout.
            .Height = Ja.Height : .Top = Ja.Top : .Width = Ja.Width : .FlatAppearance.BorderSize = 0
            .Left = Me.Width / 2 - .Width / 2 : .Font = Label1.Font
        End With
        With Nee
            .Height = Ja.Height : .Top = Ja.Top : .Width = Ja.Width : .FlatAppearance.BorderSize = 0
            .Left = Me.Width / 3 * 2 + 15 * Form1.Verhh : .Font = Label1.Font
        End With
        ' Height is set last because it depends on where the button row ended up.
        Me.Height = Ja.Bottom + 15 * Form1.Verhh
        Me.Left = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2 - Width / 2
        Me.Top = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 2 - Height / 2
    End Sub
    Private Sub Ann_Click(sender As Object, e As EventArgs) Handles Ann.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Ja_Click(sender As Object, e As EventArgs) Handles Ja.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Nee_Click(sender As Object, e As EventArgs) Handles Nee.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hover moves focus as well as colour, so a later Enter presses the hovered button.
    ''' </summary>
    Private Sub Ja_MouseEnter(sender As Object, e As EventArgs) Handles Ja.MouseEnter
        Ja.BackColor = Color.Aqua
        Nee.BackColor = Bcolor
        Ann.BackColor = Bcolor
        Ja.Select()
    End Sub

    Private Sub Ann_MouseEnter(sender As Object, e As EventArgs) Handles Ann.MouseEnter
        Ja.BackColor = Bcolor
        Nee.BackColor = Bcolor
        Ann.BackColor = Color.Aqua
        Ann.Select()
    End Sub

    Private Sub Nee_MouseEnter(sender As Object, e As EventArgs) Handles Nee.MouseEnter
        Ja.BackColor = Bcolor
        Nee.BackColor = Color.Aqua
        Ann.BackColor = Bcolor
        Nee.Select()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim mCode As String, ReturnCode As Boolean
        mCode = keyData
        ' keyData carries modifier bits, so Shift+Right or Ctrl+Enter match no case and return
        ' False.
        Select Case mCode
            Case Keys.Right
                ' Right steps Ja to Ann to Nee; on Nee, or with no button focused, the key is
                ' still consumed so focus stays put.
                If Ja.Focused Then
                    Ja.BackColor = Bcolor
                    Ann.BackColor = Color.Aqua
                    Ann.Select()
                    ReturnCode = True
                ElseIf Ann.Focused Then
                    Ann.BackColor = Bcolor
                    Nee.BackColor = Color.Aqua
                    Nee.Select()
                    ReturnCode = True
                Else
                    ReturnCode = True
                End If

            Case Keys.Left
                If Nee.Focused Then
                    Nee.BackColor = Bcolor
                    Ann.BackColor = Color.Aqua
                    Ann.Select()
                    ReturnCode = True
                ElseIf Ann.Focused Then
                    Ann.BackColor = Bcolor
                    Ja.BackColor = Color.Aqua
                    Ja.Select()
                    ReturnCode = True
                Else
                    ReturnCode = True
                End If

            ' Only one button can have focus, so at most one PerformClick runs, and that click
            ' closes the dialog.
            Case Keys.Enter
                If Ja.Focused Then Ja.PerformClick()
                If Ann.Focused Then Ann.PerformClick()
                If Nee.Focused Then Nee.PerformClick()
                ReturnCode = True
        End Select

        ' Any key not listed keeps the default False and is not marked as handled.
        Return ReturnCode

    End Function
End Class
