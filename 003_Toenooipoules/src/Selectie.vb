''' <summary>
''' Asks for one of three choices and records it in Keuze: 1 sets PoulesMaken.PrintContalist to
''' True, 2 sets it to False, and 3 leaves it unchanged; each button then closes the dialog. On
''' load, the first button's font and size are scaled by Form1.Verhh, the other two copy it and
''' stack beneath it, and the form fits around them, centred on Form1.MiddelW and MiddelH.
''' </summary>
Public Class Selectie
    ''' <summary>
    ''' Keeps its earlier value, 0 on a new instance, if the dialog closes without a button click.
    ''' </summary>
    Friend Keuze As Byte = 0
    Private Sub Met_Lijst_Click(sender As Object, e As EventArgs) Handles Met_Lijst.Click
        PoulesMaken.PrintContalist = True
        Keuze = 1
        Close()
    End Sub

    Private Sub Zonder_Button_Click(sender As Object, e As EventArgs) Handles Zonder.Click
        PoulesMaken.PrintContalist = False
        Keuze = 2
        Close()
    End Sub

    Private Sub Annuleren_Click(sender As Object, e As EventArgs) Handles Annuleren.Click
        Keuze = 3
        Close()
    End Sub

    Private Sub Selectie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Met_Lijst
            .Font = New Font(Met_Lijst.Font.Name, Met_Lijst.Font.Size * Form1.Verhh, FontStyle.Regular)
            .Width = .Width * Form1.Verhh
            .Height = .Height * Form1.Verhh
            .Top = 10 * Form1.Verhh
            ' Copying Top gives equal top and left margins; with Verhh 1.5 both are 15.
            .Left = .Top
            Width = Met_Lijst.Right + 10 * Form1.Verhh
        End With
        With Zonder
            .Top = Met_Lijst.Bottom + 10 * Form1.Verhh
            .Left = Met_Lijst.Left
            .Width = Met_Lijst.Width
            .Height = Met_Lijst.Height
            .Font = Met_Lijst.Font
        End With
        With Annuleren
            .Top = Zonder.Bottom + 10 * Form1.Verhh
            .Left = Met_Lijst.Left
            .Width = Met_Lijst.Width
            .Height = Met_Lijst.Height
            .Font = Met_Lijst.Font
        End With
        ' Adds the same 10 * Verhh margin below the last button as between buttons.
        Height = Annuleren.Bottom + 10 * Form1.Verhh
        Left = CInt(Form1.MiddelW - Width / 2)
        Top = CInt(Form1.MiddelH - Height / 2)
    End Sub
End Class
