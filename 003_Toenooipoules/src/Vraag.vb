''' <summary>
''' A two-button confirmation dialog whose size, fonts and layout are scaled by Form1.Verhh on load,
''' centred on the primary screen. The caller reads the outcome from DialogResult, which either
''' button click or the Enter key sets. The thick flat border marks the current button: loading
''' gives it to OK, and the arrow keys move it along with focus.
''' </summary>
Public Class Vraag

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                ' Enter chooses OK only while OK has focus; with focus anywhere else, including
                ' Cancel, the dialog closes as Cancel.
                If Not OK_Button.Focused Then
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
                Me.Close()
                Return True
            Case Keys.Right
                With Cancel_Button
                    .FlatAppearance.BorderSize = 6 * Form1.Verhh
                    .Select()
                End With
                OK_Button.FlatAppearance.BorderSize = 0
            Case Keys.Left
                Cancel_Button.FlatAppearance.BorderSize = 0
                With OK_Button
                    .FlatAppearance.BorderSize = 6 * Form1.Verhh
                    .Select()
                End With
        End Select
        ' Every command key, not only the three above, is reported as handled, so none reaches the
        ' base processing.
        Return True
    End Function

    Private Sub SpelerVerwijderen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Width *= Form1.Verhh
        With Label1
            .Left = 10 * Form1.Verhh : .Top = .Left : .Width = Me.Width - 2 * .Left
            .Height *= Form1.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Form1.Verhh)
        End With
        With Label2
            .Top = Label1.Bottom + 5 * Form1.Verhh : .Left = Label1.Left : .Width = Label1.Width : .Height = Label1.Height : .Font = Label1.Font
        End With
        With OK_Button
            .Height = 55 * Form1.Verhh : .Top = Label2.Bottom + 15 * Form1.Verhh : .Width = 130 * Form1.Verhh : .FlatAppearance.BorderSize = 6 * Form1.Verhh : .Select()
            ' OK ends 15*Verhh left of centre and Cancel starts 15*Verhh right of it; with Verhh
            ' 1, width 400 and button width 130, OK spans 55–185 and Cancel 215–345.
            .Left = (Me.Width / 2 - .Width) - (15) * Form1.Verhh : .Font = Label1.Font
        End With
        With Cancel_Button
            .Height = OK_Button.Height : .Top = OK_Button.Top : .Width = OK_Button.Width : .FlatAppearance.BorderSize = 0
            .Left = (Me.Width / 2) + 15 * Form1.Verhh : .Font = Label1.Font
        End With
        ' The height is set after the buttons are placed, so centring below uses the final size.
        Me.Height = OK_Button.Bottom + 15 * Form1.Verhh
        Me.Left = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2
        Me.Top = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2
    End Sub
End Class
