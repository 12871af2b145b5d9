' Single-button message dialog that returns OK when dismissed. On load it sizes the form by the
' factor Help.VerhH, stretches the label across the form and places a wide button below it. It
' then shrinks the form to fit, centres it in the primary screen's working area and moves the
' mouse pointer with the Windows SetCursorPos call.
Imports System.Windows.Forms

Public Class NoWordFound

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Dispose()
        Me.Close()
    End Sub

    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Int32

    Private Sub NoWordFound_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Width = 350 * Help.VerhH '++++++++++++++++++++++++++++ voor schaalbaarheid goed zetten
        Me.Height = 150 * Help.VerhH '++++++++++++++++++++++++++++ voor schaalbaarheid goed zetten

        With Label1
            .Width = Me.width  '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++ voor schaalbaarheid goed zetten
            ' The label height and offsets here are fixed pixels and are not scaled.
            .Height = 50
            .Top = 10
            .Left = 0
        End With
        With OK_Button
            .Width = 330 * Help.VerhH
            .Top = Label1.Bottom + 10
            .Font = New Font(OK_Button.Font.Name, OK_Button.Font.Size * Help.VerhH)
            .Height = Label1.Height
            .Left = Me.Width / 2 - OK_Button.Width / 2
        End With

        ' This replaces the height set at the start with one that just fits the button.
        Me.Height = OK_Button.Bottom + 10 * Help.VerhH
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2

        SetCursorPos(Screen.PrimaryScreen.WorkingArea.Width / 2, Screen.PrimaryScreen.WorkingArea.Height / 2 + OK_Button.Height / 2)
    End Sub
End Class
