' Modal yes/no dialog that lays itself out at load time by scaling fixed sizes with Spelers.Verhh,
' shows the match date taken from the open results file name, and centres itself on the screen
' size held in Spelers. Cancel starts out highlighted with a thick border and the NoL frame.
' Hovering over OK moves the highlight to OK and shows OKL, and leaving OK moves it back. The
' buttons set DialogResult and close the form.
Imports System.Windows.Forms.Cursor
Imports System.IO
Public Class WisAll
    Inherits Form
    ''' <summary>
    ''' Unscaled width requested by the caller; 0 means the default of 1100 units, and either value
    ''' is multiplied by Verhh.
    ''' </summary>
    Friend Dwidth% = 0
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub WisAll_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Cursor = Spelers.cur
        If Dwidth = 0 Then
            Width = 1100 * Spelers.Verhh
        Else
            Width = Dwidth * Spelers.Verhh
        End If
        Height = 260 * Spelers.Verhh
        ' Sizes are rounded up, then made even so that halving the frame-minus-button difference
        ' gives whole pixels; with Verhh 1.5, Bh becomes 104 and OKLb becomes 116, so the offset
        ' is 6. OKLb and OKLw are computed before Bh and Bw are evened.
        Dim Bh% = Math.Ceiling(70 * Spelers.Verhh)
        Dim Bw% = Math.Ceiling(140 * Spelers.Verhh)
        Dim OKLb% = Math.Ceiling(Bh + 8 * Spelers.Verhh)
        Dim OKLw% = Math.Ceiling(Bw + 8 * Spelers.Verhh)
        If Bh Mod 2 <> 0 Then Bh -= 1
        If Bw Mod 2 <> 0 Then Bw -= 1
        If OKLb Mod 2 <> 0 Then OKLb -= 1
        If OKLw Mod 2 <> 0 Then OKLw -= 1
        With Achtergrond
            .Left = 5 * Spelers.Verhh
            ' The scaled left margin serves as the spacing unit for the rest of the layout.
            .Top = .Left
            .Width = Width - 2 * Achtergrond.Left
            .Height = Height - 2 * Achtergrond.Left
        End With
        With Label2
            .Left = 2 * Achtergrond.Left
            .Top = 2 * Achtergrond.Left
            .Width = Achtergrond.Width - 2 * Achtergrond.Left
            .Height = 60 * Spelers.Verhh
            .Text = Spelers.Onderdeel & "  Wedstrijddatum = " & Path.GetFileNameWithoutExtension(Uitslagen.Openfile)
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
            .Text = "Wedstrijddatum " & Path.GetFileNameWithoutExtension(Uitslagen.Openfile)
        End With
        With Label1
            .Left = Label2.Left
            .Top = Label2.Bottom + Achtergrond.Left
            .Height = Label2.Height
            .Width = Label2.Width
            .Font = Label2.Font
        End With
        With OK_Button
            .Height = Bh
            .Width = Bw
            .Top = Label1.Bottom + 35 * Spelers.Verhh
            .Font = Label1.Font
            .Left = Width / 2 - OK_Button.Width - 80 * Spelers.Verhh
        End With
        With Cancel_Button
            .Height = OK_Button.Height
            .Width = OK_Button.Width
            .Top = OK_Button.Top
            .Font = Label1.Font
            .Left = Width / 2 + 80 * Spelers.Verhh
        End With
        With OKL
            .Width = OKLw
            .Height = OKLb
            ' Centres the OKL frame behind OK_Button, overhanging each side by half the size
            ' difference.
            .Top = OK_Button.Top - (OKLb - Bh) / 2
            .Left = OK_Button.Left - (OKLw - Bw) / 2
        End With
        With NoL
            .Width = OKL.Width
            .Height = OKL.Height
            .Top = OKL.Top
            .Left = Cancel_Button.Left - (OKLw - Bw) / 2
        End With
        ' Cancel gets focus and the thick border, so it is the highlighted choice when the dialog
        ' opens.
        Cancel_Button.Select()
        Cancel_Button.FlatAppearance.BorderSize = 5 * Spelers.Verhh
        Top = (Spelers.ResV / 2) - (Height / 2)
        Left = (Spelers.ResH / 2) - (Width / 2)
        ' Moves the mouse pointer to a fixed scaled point; Y is scaled with Verhv, not Verhh.
        SetCursorPos(1150 * Spelers.Verhh, 520 * Spelers.Verhv)
    End Sub
    Private Sub Cancel_Button_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.MouseEnter
        Cancel_Button.FlatAppearance.BorderSize = 5 * Spelers.Verhh
        Cancel_Button.Select()
        OK_Button.FlatAppearance.BorderSize = 0
        NoL.Visible = True
        OKL.Visible = False
    End Sub
    Private Sub OK_Button_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.MouseEnter
        Cancel_Button.FlatAppearance.BorderSize = 0
        ' Focus stays on Cancel even while OK is highlighted.
        Cancel_Button.Select()
        OK_Button.FlatAppearance.BorderSize = 5 * Spelers.Verhh
        OKL.Visible = True
        NoL.Visible = False
    End Sub
    Private Sub OK_Button_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.MouseLeave
        Cancel_Button.FlatAppearance.BorderSize = 5 * Spelers.Verhh
        Cancel_Button.Select()
        OK_Button.FlatAppearance.BorderSize = 0
        NoL.Visible = True
        OKL.Visible = False
    End Sub
    ''' <summary>
    ''' Reports every command key as handled, so such keys get no further processing by the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Return True
    End Function
End Class
