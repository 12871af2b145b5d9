''' <summary>
''' A notice that closes itself after Tijd ms (Timer1, 5000 ms when Tijd is not set), unless PopupOff is set: then the
''' caller closes it. Any key closes it early. Callers set Width and Label1 before showing it.
''' </summary>
Public Class Popup
    Friend PopupOff As Boolean = False
    Friend Tijd As Integer = 0

    Private Sub Popup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Verhh = Screen.PrimaryScreen.Bounds.Width / 1600
        Me.Height = 120 * Verhh
        With Label1
            .Top = 0
            .Left = 0
            .Width = Me.Width
            .Height = Me.Height
            .Font = New Font(Label1.Font.Name, 24 * Verhh)
        End With
        Me.Left = Screen.PrimaryScreen.Bounds.Width / 2 - Me.Width / 2
        Me.Top = Screen.PrimaryScreen.Bounds.Height / 2 - Me.Height / 2
        If Tijd > 0 Then Timer1.Interval = Tijd
        Timer1.Enabled = Not PopupOff
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Me.Close()
        Return True
    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
    End Sub
End Class
