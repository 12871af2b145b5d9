''' <summary>
''' Asks the user to confirm or cancel, showing the path built from Form1.SaveMap and
''' Form1.OpenFile, and reports the choice through DialogResult when shown modally. On load it
''' measures the path text, sets a minimum width of 450, adds 100 * Verhh if Wider is set, then
''' sizes the form and label and centres the two buttons around the middle.
''' </summary>
Public Class Lijst_wissen
    ''' <summary>
    ''' Evaluated when the form is constructed, so Form1.OpenFile must already hold at least four
    ''' characters or Substring throws.
    ''' </summary>
    Private Lijst As String = Form1.OpenFile.Substring(0, Form1.OpenFile.Length - 4)
    Friend Wider As Boolean = False

    Private Sub Lijst_wissen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Font = New Font(Label1.Font.Name, Label1.Font.Size * Form1.Verhh, FontStyle.Regular)
        Label1.AutoSize = True
        Label1.Text = Form1.SaveMap + Form1.OpenFile
        Dim extraW As Integer = Label1.Width
        If extraW < 450 Then
            extraW = 450
        End If

        Label1.AutoSize = False

        Label1.Height = Label2.Height
        If Wider = True Then
            extraW += 100 * Form1.Verhh
        End If
        Label1.Width = extraW
        Me.Width = extraW + 20 * Form1.Verhh
        Label1.Left = 10 * Form1.Verhh
        Label2.Left = Label1.Left
        Label2.Width = Label1.Width

        ' The two buttons sit on either side of the middle, 50 * Verhh apart; with Width 470,
        ' Verhh 1 and button width 75, OkayB.Left = 235 - 75 - 25 = 135 and CancelB.Left = 260.
        OkayB.Left = ((Me.Width / 2) - OkayB.Width) - 25 * Form1.Verhh
        CancelB.Left = (Me.Width / 2) + 25 * Form1.Verhh

    End Sub

    Private Sub OkayB_Click(sender As Object, e As EventArgs) Handles OkayB.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelB_Click(sender As Object, e As EventArgs) Handles CancelB.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
