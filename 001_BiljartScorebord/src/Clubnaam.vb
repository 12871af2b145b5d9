''' <summary>
''' Edits a club name kept in the file Clubnaam.dat under Spelers.SettingMap. On load it sizes and
''' places every control from Spelers.Verhh, centres itself on Spelers.ResH and ResV, fills the text
''' box from the file's first line, makes the cursor visible and moves it onto the dialog. OK
''' overwrites the file with the text and then copies it into Spelers.Club.
''' </summary>
Public Class Clubnaam
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Spelers.SetAttribNormal(Spelers.SettingMap & "Clubnaam.dat")
        Application.DoEvents()
        Try
            ' The StreamWriter overwrites the file, and Write adds no line break, so the ReadLine
            ' in Load returns the saved name.
            Using writer As New System.IO.StreamWriter(Spelers.SettingMap & "Clubnaam.dat")
                '  Add some text to the file.
                writer.Write(TextBox1.Text)
            End Using
            ' Club is only updated when the write succeeds; a failed save is reported, and the
            ' dialog still closes with OK.
            Spelers.Club = TextBox1.Text
        Catch ex As Exception
            MessageBox.Show("Clubnaam kon niet worden opgeslagen: " & ex.Message)
        End Try
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Clubnaam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Spelers.cur
        Me.Width = 1400 * Spelers.Verhh
        Me.Height = 210 * Spelers.Verhh
        ' With ResH 1920 and Width 1400, Left is 1920/2 - 700 = 260.
        Me.Left = Spelers.ResH / 2 - Me.Width / 2
        Me.Top = Spelers.ResV / 2 - Me.Height / 2
        Me.Cursor = Spelers.cur

        Dim fsz As Integer = Math.Floor(30 * Spelers.Verhh)
        With Label1
            .Left = 5 * Spelers.Verhh
            .Width = Me.Width - 2 * .Left
            .Height = 60 * Spelers.Verhh
            .Font = New Font(Label1.Font.Name, fsz, FontStyle.Regular)
            .Top = 5 * Spelers.Verhh
            .Cursor = Spelers.cur
        End With
        With TextBox1
            .Font = Label1.Font
            .Left = Label1.Left
            .Width = Label1.Width
            ' Each Top reads the Bottom of the control placed before it, so this order must be
            ' kept.
            .Top = Label1.Bottom + 5 * Spelers.Verhh
            .Cursor = Spelers.cur
        End With
        With OK_Button
            .Font = Label1.Font
            .Top = TextBox1.Bottom + 10 * Spelers.Verhh
            .Width = 200 * Spelers.Verhh
            .Height = 65 * Spelers.Verhh
            .Left = Me.Width / 2 - OK_Button.Width / 2
            .Cursor = Spelers.cur
        End With
        fsz = 24 * Spelers.Verhh
        With Label2
            .Font = New Font(Label2.Font.Name, fsz, FontStyle.Regular)
            .Left = Label1.Left
            .Height = 60 * Spelers.Verhh
            .Width = 550 * Spelers.Verhh
            ' Label2 is centred on the button's middle, so it is placed after the button.
            .Top = OK_Button.Top + OK_Button.Height / 2 - Label2.Height / 2
            .Cursor = Spelers.cur
        End With

        If (IO.File.Exists(Spelers.SettingMap & "Clubnaam.dat")) Then
            Try
                Using sr As New IO.StreamReader(Spelers.SettingMap & "Clubnaam.dat")
                    TextBox1.Text = sr.ReadLine()
                End Using



            Catch ex As Exception
                'niets
            End Try

        End If
        ' Calls repeat until the returned status is no longer negative, so a status several steps
        ' below zero takes several calls.
        While Spelers.MouseStatus < 0
            Spelers.MouseStatus = Spelers.ShowCursor(-1)
        End While
        ' The form's Left and Bottom are screen coordinates, matching what SetCursorPos expects.
        SetCursorPos(Me.Left + 150 * Spelers.Verhh, Me.Bottom - 50 * Spelers.Verhh)
        TextBox1.SelectionStart = 0
        TextBox1.Select()
    End Sub

End Class
