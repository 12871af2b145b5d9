''' <summary>
''' Sets the management password that UserPasw asks for: written encrypted as the first line of Crmp &amp; "podckdryml",
''' which Spelers reads at its start, and put in force at once.
''' </summary>
Public Class BeheerToegang

    ''' <summary>
    ''' Scales every size by Spelers.Verhh and builds the layout from the top down. Each row's Top
    ''' comes from the Bottom of the control above it, so these steps must keep their order for the
    ''' final Height to fit.
    ''' </summary>
    Private Sub BeheerToegang_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Spelers.cur
        Width *= Spelers.Verhh
        With Label1
            .Width = Width - 20 * Spelers.Verhh
            .Left = 10 * Spelers.Verhh
            .Top = 20 * Spelers.Verhh
            .Height *= Spelers.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
        End With
        Dim rij As Integer = Label1.Bottom + 15 * Spelers.Verhh
        ' Each pair is a caption and its password box on one row. The box runs from the caption's
        ' right edge to Label1's right edge and takes the caption's scaled font.
        For Each paar In {New Control() {Label2, Wachtwoord1}, New Control() {Label3, Wachtwoord2}}
            With paar(0)
                .Left = Label1.Left : .Top = rij : .Width *= Spelers.Verhh : .Height *= Spelers.Verhh
                .Font = New Font(.Font.Name, .Font.Size * Spelers.Verhh)
            End With
            With paar(1)
                .Left = paar(0).Right + 10 * Spelers.Verhh : .Top = rij : .Width = Label1.Right - .Left
                .Font = paar(0).Font
            End With
            rij = paar(0).Bottom + 10 * Spelers.Verhh
        Next
        With Okay
            .Width *= Spelers.Verhh
            .Height *= Spelers.Verhh
            .Top = rij + 15 * Spelers.Verhh
            .Left = Width / 2 - .Width - 25 * Spelers.Verhh
            .Font = New Font(Okay.Font.Name, Okay.Font.Size * Spelers.Verhh)
        End With
        With Annuleren
            .Width = Okay.Width
            .Height = Okay.Height
            .Top = Okay.Top
            .Left = Width / 2 + 25 * Spelers.Verhh
            .Font = Okay.Font
        End With
        Height = Okay.Bottom + 25 * Spelers.Verhh
        Top = Spelers.ResV / 2 - Height / 2
        Left = Spelers.ResH / 2 - Width / 2
        Wachtwoord1.Select()
    End Sub

    Private Sub Okay_Click(sender As Object, e As EventArgs) Handles Okay.Click
        ' Rejects an empty first entry or two entries that differ. It clears the second box and
        ' returns focus to the first, so nothing is written.
        If Wachtwoord1.Text = "" Or Wachtwoord1.Text <> Wachtwoord2.Text Then
            Label1.Text = "Wachtwoorden zijn niet gelijk"
            Wachtwoord2.Text = ""
            Wachtwoord1.Select()
            Exit Sub
        End If
        ' CreateDirectory does nothing when the folder already exists, so the writer below never
        ' meets a missing folder.
        IO.Directory.CreateDirectory(Spelers.Crmp)
        ' The writer is not in append mode, so the new encrypted password replaces the file's
        ' contents as its only line.
        Using SW As New IO.StreamWriter(Spelers.Crmp & "podckdryml")
            SW.WriteLine(Emailsettings.AES_Encrypt(Wachtwoord1.Text, "KEY_PLACEHOLDER"))
        End Using
        ' Setting UserCode and UserPW in memory puts the new password in force without rereading
        ' the file.
        Spelers.UserCode = Wachtwoord1.Text
        Spelers.UserPW = True
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Cancelling leaves both the file and the password in force untouched.
    ''' </summary>
    Private Sub Annuleren_Click(sender As Object, e As EventArgs) Handles Annuleren.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
