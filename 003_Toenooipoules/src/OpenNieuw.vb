' Three-choice dialog in which OK and Cancel close it with the matching DialogResult, and a third
' button, NeeKnop, sits between them. On load it scales the designer width, the label sizes and
' the font by Form1.Verhh, then stacks two equal labels. It puts the three equal buttons in a row
' below the labels, fits the form height to them and centres the form on Form1.MiddelW,
' Form1.MiddelH.
Imports System.Windows.Forms

Public Class OpenNieuw

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OpenNieuw_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.width *= Form1.Verhh '+++++++++++++++++++++++++++++++++++++++++++++++++++ goed zetten voor schaalbaarheid
        With Label1
            .Top = 10 * Form1.Verhh
            .Left = .Top
            .Width = Me.width - 2 * .Left
            .Height *= Form1.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Form1.Verhh, FontStyle.Regular)
        End With
        With Label2
            .Top = Label1.Bottom + 10 * Form1.Verhh
            .Left = Label1.Left
            .Width = Label1.Width
            .Height = Label1.Height
            .Font = Label1.Font
        End With
        With OK_Button
            .Top = Label2.Bottom + 25 * Form1.Verhh
            .Width *= Form1.Verhh
            .Height *= Form1.Verhh
            ' The buttons are centred at one quarter, one half and three quarters of the form
            ' width; with a width of 400, their centres fall at 100, 200 and 300.
            .Left = Me.width / 4 - OK_Button.Width / 2
            .Font = Label1.Font
        End With
        With NeeKnop
            .Top = OK_Button.Top
            .Width = OK_Button.Width
            .Height = OK_Button.Height
            ' This centring reads the NeeKnop.Width that was copied from OK_Button two lines up,
            ' so it depends on that order.
            .Left = Me.width / 2 - NeeKnop.Width / 2
            .Width = OK_Button.Width
            .Font = Label1.Font
        End With
        With Cancel_Button
            .Top = OK_Button.Top
            .Width = OK_Button.Width
            .Height = OK_Button.Height
            .Left = Me.width / 4 * 3 - OK_Button.Width / 2
            .Font = Label1.Font
        End With
        Me.Height = OK_Button.Bottom + 25 * Form1.Verhh
        Me.Left = Form1.MiddelW - Me.Width / 2
        Me.Top = Form1.MiddelH - Me.Height / 2
    End Sub
End Class
