' Modal dialog that asks for a new file name, prefilled from the text of Form1.Openbestand. On
' load it scales its size, fonts and positions by Form1.Verhh and centres itself on Form1.MiddelW
' and MiddelH. While the user types, the text is normalised: first letter upper-cased, invalid
' file and path characters stripped, dots removed. Ja or Enter returns OK with the name in
' NieuwFileName, and Nee returns Cancel.
Imports System.Drawing
Imports System.IO
Imports System.Text.RegularExpressions

Public Class Afsluiten
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by the caller after an OK result; it stays empty if the dialog is cancelled.
    ''' </summary>
    Friend NieuwFileName As String = ""
    Private Ftext As String = ""

    Private Sub Ja_Click(sender As Object, e As EventArgs) Handles Ja.Click
        ' An empty box keeps the dialog open and puts the focus back in it.
        If TextBox1.Text <> "" Then
            NieuwFileName = TextBox1.Text
        Else
            TextBox1.Select()
            Exit Sub
        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Nee_Click(sender As Object, e As EventArgs) Handles Nee.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Afsluiten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Width is scaled first because the label width and both button positions are derived from
        ' Me.Width.
        Me.Width = Me.Width * Form1.Verhh
        With Label1
            .Left = 10 * Form1.Verhh
            .Top = .Left
            .Width = Me.Width - 20 * Form1.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Form1.Verhh, FontStyle.Regular)
            .Text = "Geef nieuwe bestandsnaam"
        End With
        With TextBox1
            .Left = Label1.Left
            .Top = Label1.Bottom + 10 * Form1.Verhh
            .Width = Label1.Width
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Form1.Verhh, FontStyle.Regular)
            .Text = Form1.Openbestand.Text
        End With
        With Ja
            .Width = .Width * Form1.Verhh
            ' The buttons sit on either side of the centre with a 50-unit gap: at Verhh 1,
            ' Me.Width 400 and Ja width 75, Ja.Left = 200-75-25 = 100 and Nee.Left = 225.
            .Left = Me.Width / 2 - Ja.Width - 25 * Form1.Verhh
            .Height = .Height * Form1.Verhh
            .Font = New Font(Ja.Font.Name, Ja.Font.Size * Form1.Verhh, FontStyle.Regular)
            .Top = TextBox1.Bottom + 25 * Form1.Verhh
        End With
        With Nee
            .Left = Me.Width / 2 + 25 * Form1.Verhh
            .Height = Ja.Height
            .Width = Ja.Width
            .Font = Ja.Font
            .Top = Ja.Top
        End With

        TextBox1.Select()

        Me.Height = Ja.Bottom + 25 * Form1.Verhh
        Me.Left = Form1.MiddelW - Me.Width / 2
        Me.Top = Form1.MiddelH - Me.Height / 2
    End Sub

    Public Shared Function RemoveIllegalFileNameChars(ByVal input As String, Optional ByVal replacement As String = "") As String
        ' Both invalid-character sets are joined into one escaped regex character class, and every
        ' match is replaced by replacement.
        Dim regexSearch As String = New String(Path.GetInvalidFileNameChars()) & New String(Path.GetInvalidPathChars())
        Dim r As New Regex(String.Format("[{0}]", Regex.Escape(regexSearch)))
        Return r.Replace(input, replacement)
    End Function

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text <> "" Then
            ' The caret is saved because reassigning Text moves it.
            Dim start As Integer = TextBox1.SelectionStart
            If TextBox1.TextLength > 1 Then
                Ftext = TextBox1.Text.Substring(0, 1).ToUpper & TextBox1.Text.Substring(1)
            ElseIf TextBox1.TextLength = 1 Then
                Ftext = TextBox1.Text.ToUpper
            End If
            TextBox1.Text = RemoveIllegalFileNameChars(Ftext)
            If InStr(TextBox1.Text, ".") Then
                TextBox1.Text = TextBox1.Text.Replace(".", "")
                ' For example, "a.b" with the caret at 3 becomes "Ab" with the caret at 2.
                If start > 0 Then start -= 1
            End If
            TextBox1.SelectionStart = start
        End If
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Ja.PerformClick()
        End If
    End Sub

End Class
