' Dialog that asks for a list name, cleans it as it is typed, and decides whether the name may be
' used. The load handler scales and places every control from Form1's Verhh factor and centres the
' dialog on Form1's MiddelW and MiddelH. The confirm button checks the name against Form1's open
' list, player count and existing .dat files in SaveMap. It then closes with OK for a new name or
' Cancel for the already open name. A rejected existing name shows a message in Label2, which
' Timer1 later replaces with OldFile.
Imports System.IO
Imports System.Text.RegularExpressions


Public Class Lijstnaam
    ''' <summary>
    ''' Text that Label2 shows again when Timer1 ends a message.
    ''' </summary>
    Friend OldFile As String = ""

    ''' <summary>
    ''' Checks run in a fixed order: player limit, existing file, blank name, then the result. The
    ''' name comparisons ignore case, so "thuisploeg" also meets the 15-player limit.
    ''' </summary>
    Private Sub JaKnop_Click(sender As Object, e As EventArgs) Handles JaKnop.Click
        Dim tekst As String = TextBox1.Text.Replace(" ", "")
        If UCase(TextBox1.Text) = "THUISPLOEG" And Form1.ListBox1.Items.Count > 15 Then
            Me.Visible = False
            Melding.Width = 1200
            Melding.Label1.Text = "Lijst " + Form1.Openbestand.Text + " bevat meer spelers dan toegestaan in de Thuisploeglijst (Maximum = 15)"
            Melding.ShowDialog()
            Melding.Dispose()
            Me.Visible = True
            Exit Sub
        End If


        ' A file with this name blocks the name unless it is the list already open.
        If File.Exists(Form1.SaveMap + TextBox1.Text + ".dat") And UCase(TextBox1.Text) <> UCase(Form1.Openbestand.Text) Then
            Label2.BackColor = Color.Aqua
            Label2.Text = "Deze lijst bestaat reeds"
            Timer1.Start()
            Exit Sub
        End If


        ' A name of only spaces counts as empty, so the dialog stays open.
        If tekst = "" Then
            Label2.BackColor = Color.Yellow
            TextBox1.Select()
        Else
            If TextBox1.Text <> "" Then
                If UCase(TextBox1.Text) = UCase(Form1.Openbestand.Text) Then
                    ' Keeping the open list's own name returns Cancel rather than OK.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    If UCase(TextBox1.Text) = "THUISPLOEG" Then
                        Form1.Max15 = True
                    End If
                End If
                Me.Close()
            End If

        End If



    End Sub

    Private Sub Neeknop_Click(sender As Object, e As EventArgs) Handles Neeknop.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' All invalid file-name and path characters, escaped, form one regex character class; each
    ''' match is replaced.
    ''' </summary>
    Shared Function RemoveIllegalFileNameChars(ByVal input As String, Optional ByVal replacement As String = "") As String
        Dim regexSearch = New String(System.IO.Path.GetInvalidFileNameChars()) + New String(System.IO.Path.GetInvalidPathChars())
        Dim r = New  _
          Regex(String.Format("[{0}]", Regex.Escape(regexSearch)))
        Return r.Replace(input, replacement)
    End Function

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' Setting Text moves the caret, so its position is saved here and put back at the end.
        Dim locatie As Integer = TextBox1.SelectionStart
        Label2.Text = Form1.Openbestand.Text
        If TextBox1.TextLength > 1 Then
            ' Capitalises only the first character and leaves the rest as typed.
            TextBox1.Text = TextBox1.Text.Substring(0, 1).ToUpper + TextBox1.Text.Substring(1)
        ElseIf TextBox1.TextLength = 1 Then
            TextBox1.Text = TextBox1.Text.ToUpper
        End If
        TextBox1.Text = RemoveIllegalFileNameChars(TextBox1.Text, "")
        If InStr(TextBox1.Text, ".") Then
            TextBox1.Text = TextBox1.Text.Replace(".", "")
            ' This assumes one dot was removed before the caret, so typing "ab." with the caret at
            ' 3 leaves "Ab" with the caret at 2.
            If locatie > 0 Then locatie -= 1
        End If

        TextBox1.SelectionStart = locatie
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the Enter key from reaching the textbox, and an empty box is not confirmed.
            e.SuppressKeyPress = True
            If TextBox1.Text <> "" Then
                JaKnop.PerformClick()
            End If
        End If

    End Sub


    Private Sub Lijstnaam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Label1
            ' Every size and margin is multiplied by Verhh, so a factor of 1.5 turns the 10-pixel
            ' margin into 15.
            .Top = 10 * Form1.Verhh
            .Left = .Top
            .Width *= Form1.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Form1.Verhh, FontStyle.Regular)

        End With

        With Label2
            .Top = Label1.Top
            .Left = Label1.Right + 10 * Form1.Verhh
            .Height = Label1.Height
            .Width *= Form1.Verhh
            .Font = Label1.Font
            ' The form width is set here, because the buttons below are placed relative to
            ' Me.Width / 2.
            Me.Width = Label2.Right + 10 * Form1.Verhh

        End With

        With Label3
            .Top = Label1.Bottom + 10 * Form1.Verhh
            .Left = Label1.Left
            .Height = Label1.Height
            .Width *= Form1.Verhh
            .Font = Label1.Font
        End With

        With TextBox1
            .Font = Label1.Font
            .Left = Label2.Left
            .Width = Label2.Width


            ' Centres the textbox vertically on Label3's row.
            .Top = Label3.Top + (Label3.Height - TextBox1.Height) / 2
        End With

        With JaKnop
            .Width *= Form1.Verhh
            ' The two buttons sit 25 * Verhh on either side of the form's centre.
            .Left = (Me.Width / 2 - JaKnop.Width) - 25 * Form1.Verhh
            .Height *= Form1.Verhh

            .Top = Label3.Bottom + 25 * Form1.Verhh
            .Font = Label1.Font
        End With

        With Neeknop
            .Left = Me.Width / 2 + 25 * Form1.Verhh
            .Height = JaKnop.Height
            .Width = JaKnop.Width
            .Font = Label1.Font
            .Top = JaKnop.Top

        End With

        Me.Height = JaKnop.Bottom + 25 * Form1.Verhh
        Me.Left = Form1.MiddelW - Me.Width / 2
        Me.Top = Form1.MiddelH - Me.Height / 2

        TextBox1.Select()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        With Label2
            .Text = OldFile
            .BackColor = Color.Yellow
        End With

    End Sub
End Class
