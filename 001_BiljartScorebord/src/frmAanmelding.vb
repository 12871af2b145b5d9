' Registers the user: the button handler requires a name, makes sure Gegevens.txt exists, sends
' name, version and email to a registration web service, shows the server's reply or a connection
' message, then rewrites the file and closes the dialog. The file path is built from Pad when the
' form is created.
Imports System.IO
Imports System.Net


Public Class FrmAanmelding

    Dim Gegevens As String = Pad & "\Gegevens.txt"

    Private Sub BtnAanmelden_Click(sender As Object, e As EventArgs) Handles BtnAanmelden.Click
        ' Only an exactly empty box is rejected, so a name of spaces passes here and is trimmed to
        ' an empty string later. TopMost is dropped before each message box so that the box is not
        ' kept behind this form.
        If TxtNaam.Text = "" Then
            Me.TopMost = False
            MsgBox("Naam niet ingevuld", , "Aanmelding")
            TxtNaam.Focus()
            Exit Sub
        End If

        ' Dir returns an empty string when the file is missing, so on a first run the file gets
        ' the name and an empty email before the server is contacted.
        If Dir(Gegevens) = "" Then
            Dim Wr As New StreamWriter(Gegevens)

            Wr.WriteLine("Naam=" & Chr(34) & Trim(TxtNaam.Text) & Chr(34))
            Wr.WriteLine("Email=" & Chr(34) & Chr(34))
            Wr.WriteLine("Versie=" & Chr(34) & Versienummer & Chr(34))
            Wr.Close()
        End If

        Dim NaamGebruiker As String = Trim(TxtNaam.Text)
        Dim Emailadres As String = TxtEmail.Text
        Dim Versie = Versienummer

        Try
            ' Name and email are escaped for the query string. Any failure ends in the catch with
            ' the same message, including an HTTP error status, which makes GetResponse throw.
            Dim request As WebRequest = CType(WebRequest.Create("https://www.scorebord-register.example/Userdatabase-scorebord/database.php?naam=" & Uri.EscapeDataString(NaamGebruiker) & "&versie=" & Versie & "&email=" & Uri.EscapeDataString(Emailadres)), HttpWebRequest)
            Using response As WebResponse = CType(request.GetResponse(), HttpWebResponse)

                Dim dataStream As Stream = response.GetResponseStream()
                Using reader As New StreamReader(dataStream)
                    Dim responseFromServer As String = reader.ReadToEnd()
                    MSG = responseFromServer
                End Using
            End Using
            Me.TopMost = False
            MsgBox(MSG, , "Aanmelding")
        Catch ex As Exception
            Me.TopMost = False
            MsgBox("Geen verbinding", , "Aanmelding")
        End Try

        ' Reached whether or not the server answered, so the file always ends up with the current
        ' entries. For example, the name " Kees " is written as Naam="Kees", and a blank email
        ' gives Email="".
        Dim Wr1 As New StreamWriter(Gegevens)

        If Emailadres <> "" Then
            Wr1.WriteLine("Naam=" & Chr(34) & Trim(NaamGebruiker) & Chr(34))
            Wr1.WriteLine("Email=" & Chr(34) & Trim(Emailadres) & Chr(34))
            Wr1.WriteLine("Versie=" & Chr(34) & Trim(Versie) & Chr(34))
            Wr1.Close()
        Else
            Wr1.WriteLine("Naam=" & Chr(34) & Trim(NaamGebruiker) & Chr(34))
            Wr1.WriteLine("Email=" & Chr(34) & Chr(34))
            Wr1.WriteLine("Versie=" & Chr(34) & Trim(Versie) & Chr(34))
            Wr1.Close()
        End If

        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmAanmelding_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.KeyPreview = True
        BtnAnnuleren.Focus()
    End Sub

    ''' <summary>
    ''' The form turns yellow while the name box has focus and returns to the grey (229, 229, 229)
    ''' when focus leaves.
    ''' </summary>
    Private Sub TxtNaam_Enter(sender As Object, e As EventArgs) Handles TxtNaam.Enter, TxtNaam.GotFocus
        Me.BackColor = Color.Yellow
    End Sub

    Private Sub TxtNaam_Leave(sender As Object, e As EventArgs) Handles TxtNaam.Leave, TxtNaam.LostFocus
        Me.BackColor = Color.FromArgb(229, 229, 229)
    End Sub

    Private Sub FrmAanmelding_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        FontMeldingen(Me.PointToScreen(New Point(Me.Width \ 2, ClientRectangle.Top)))
    End Sub

End Class
