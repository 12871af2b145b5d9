' Lets the user swap one of the two players stored in the last-match file for the player given in
' TeVervangen and TeVervangenTSP. On load the form scales and places its controls using
' Spelers.Verhh and Spelers.Verhv, and reads both players and their TSP values from
' Spelers.LastMatchData. It refuses the swap when the incoming name already matches either player.
' Clicking a player label picks who leaves. OK asks for confirmation through Vragen, writes a
' rewritten copy to TempFile.dat in Spelers.TempMap, then moves that copy over the original.
Option Compare Text
Imports System.IO

Public Class SpelerVervangen
    Private SpelerA As String = ""
    Private SpelerATSP As String = ""
    Private SpelerB As String = ""
    Private SpelerBTSP As String = ""
    ''' <summary>
    ''' Filled by the caller before the form is shown. These are the incoming player's name and TSP,
    ''' which are written into the file in place of the chosen player.
    ''' </summary>
    Friend TeVervangen As String = ""
    Friend TeVervangenTSP As String = ""
    ''' <summary>
    ''' Name and TSP of the player chosen to leave, set by the label click handlers. OK does nothing
    ''' until both are non-empty.
    ''' </summary>
    Private Vervanger As String = ""
    Private VervangTSP As String = ""
    ''' <summary>
    ''' True only after the temp file has replaced LastMatchData without an exception. Callers read
    ''' this because DialogResult does not tell them whether the file changed.
    ''' </summary>
    Friend VervangingOkay As Boolean = False
    ''' <summary>
    ''' Set during load when the incoming player is already one of the two in the match. OK then
    ''' only shows a refusal popup.
    ''' </summary>
    Private NotOkay As Boolean = False

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If NotOkay = True Then
            Popup.Width = 600
            Popup.Label1.Text = "Speler kan niet vervangen worden"
            Popup.ShowDialog()
            Popup.Dispose()
            Exit Sub
        End If
        ' If no player has been picked yet, OK returns early and the form stays open.
        If Vervanger = "" Or VervangTSP = "" Then Exit Sub
        Vragen.Label1.Text = "Speler vervangen?"
        Vragen.ShowDialog()
        If Vragen.DialogResult = Windows.Forms.DialogResult.OK Then
            If File.Exists(Spelers.LastMatchData) Then
                Dim Text As String = ""
                Using sw As New StreamWriter(Spelers.TempMap & "TempFile.dat")
                    Using sr As New StreamReader(Spelers.LastMatchData)
                        While Not sr.EndOfStream
                            Text = sr.ReadLine
                            ' Option Compare Text makes this match case-insensitive. Every line
                            ' equal to the chosen name is replaced by the new name and TSP, and
                            ' the next line (the old TSP) is read and dropped. For example, if
                            ' Vervanger holds the sixth line's value, the sixth and seventh lines
                            ' become TeVervangen and TeVervangenTSP.
                            If Text = Vervanger Then
                                sw.WriteLine(TeVervangen)
                                sw.WriteLine(TeVervangenTSP)
                                sr.ReadLine()
                            Else
                                ' The final line is written without a line break, so the copy
                                ' never ends with a trailing newline.
                                If sr.EndOfStream Then
                                    sw.Write(Text)
                                Else
                                    sw.WriteLine(Text)
                                End If
                            End If
                        End While
                    End Using
                End Using
            End If
        End If

        Try
            ' The original is deleted first because File.Move throws when the destination already
            ' exists. Any exception is swallowed, so VervangingOkay stays False.
            If File.Exists(Spelers.TempMap & "TempFile.dat") Then
                File.Delete(Spelers.LastMatchData)
                System.Windows.Forms.Application.DoEvents()
                If Not File.Exists(Spelers.LastMatchData) Then File.Move(Spelers.TempMap & "TempFile.dat", Spelers.LastMatchData)
                System.Windows.Forms.Application.DoEvents()
                VervangingOkay = True
            End If
        Catch
        End Try
        ' Reached whether or not the user confirmed and whether or not the file was rewritten.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Vragen.Dispose()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' All sizes are multiplied by Spelers.Verhh or Spelers.Verhv. For example, with Verhh = 1.5
    ''' the form is 1350 wide, and Label1 is 1290 wide at left 30.
    ''' </summary>
    Private Sub SpelerVervangen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Spelers.cur
        TevervangenspelerA.Text = TeVervangen
        Me.Width = 900 * Spelers.Verhh
        With Label1
            .Width = Me.Width - (40 * Spelers.Verhh)
            .Left = 20 * Spelers.Verhh
            .Top = .Left
            .Height = 50 * Spelers.Verhv
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Spelers.Verhh)
        End With
        With TeVervangA
            .Width = 300 * Spelers.Verhh
            .Left = Label1.Left
            .Height = Label1.Height
            .Top = Label1.Bottom + (20 * Spelers.Verhh)
            .Font = Label1.Font
        End With
        With TeVervangB
            .Width = TeVervangA.Width
            .Left = Label1.Left
            .Height = Label1.Height
            .Top = TeVervangA.Bottom + (20 * Spelers.Verhh)
            .Font = Label1.Font
        End With
        With Vervangdoor
            .Width = TeVervangA.Width
            .Left = Label1.Left
            .Height = Label1.Height
            .Top = TeVervangB.Bottom + (20 * Spelers.Verhh)
            .Font = Label1.Font
        End With
        With TevervangenspelerA
            .Width = 450 * Spelers.Verhh
            .Left = TeVervangA.Right + (20 * Spelers.Verhh)
            .Height = Label1.Height
            .Top = TeVervangA.Top
            .Font = Label1.Font
        End With
        With TevervangenspelerB
            .Width = TevervangenspelerA.Width
            .Left = TevervangenspelerA.Left
            .Height = Label1.Height
            .Top = TeVervangB.Top
            .Font = Label1.Font
        End With
        With Vervangendoorspeler
            .Width = TevervangenspelerA.Width
            .Left = TevervangenspelerA.Left
            .Height = Label1.Height
            .Top = Vervangdoor.Top
            .Font = Label1.Font
        End With
        With TeVervangTSPA
            .Width = 70 * Spelers.Verhh
            .Left = TevervangenspelerA.Right + (20 * Spelers.Verhh)
            .Height = Label1.Height
            .Top = TeVervangA.Top
            .Font = Label1.Font
        End With
        With TeVervangTSPB
            .Width = TeVervangTSPA.Width
            .Left = TeVervangTSPA.Left
            .Height = Label1.Height
            .Top = TeVervangB.Top
            .Font = Label1.Font
        End With
        With VervangPunten
            .Width = TeVervangTSPA.Width
            .Left = TeVervangTSPA.Left
            .Height = Label1.Height
            .Top = Vervangdoor.Top
            .Font = Label1.Font
        End With
        With Label2
            .Width = 600 * Spelers.Verhh
            ' Centres Label2 on the form. With Verhh = 1.5 its left edge is 675 - 450 = 225.
            .Left = (Me.Width / 2) - (Label2.Width / 2)
            .Height = Label1.Height
            .Top = Vervangdoor.Bottom + (20 * Spelers.Verhv)
            .Font = Label1.Font
        End With

        With OK_Button
            .BackColor = Color.LightGray
            .Width = 170 * Spelers.Verhh
            ' Places the two buttons symmetrically around the centre line. With Verhh = 1.5 (width
            ' 255, gap 45), OK's left edge is (675 - 255) - 45 = 375 and Cancel's is 675 + 45 =
            ' 720.
            .Left = (Me.Width / 2 - .Width) - (30 * Spelers.Verhh)
            .Height = 60 * Spelers.Verhh
            .Top = Label2.Bottom + (20 * Spelers.Verhv)
            .Font = Label1.Font
        End With
        With Cancel_Button
            ' Cyan marks the highlighted button. Cancel starts highlighted and selected, so Enter
            ' without an arrow key cancels.
            .BackColor = Color.Cyan
            .Width = OK_Button.Width
            .Left = (Me.Width / 2) + (30 * Spelers.Verhh)
            .Height = OK_Button.Height
            .Top = OK_Button.Top
            .Font = Label1.Font
            .Select()
        End With
        ' Height follows the last control. The form is then centred on the screen size held in
        ' Spelers.ResH and Spelers.ResV.
        Me.Height = OK_Button.Bottom + (20 * Spelers.Verhv)
        Me.Left = Spelers.ResH / 2 - (Me.Width / 2)
        Me.Top = Spelers.ResV / 2 - (Me.Height / 2)

        ' The fourth to seventh lines of the match file hold player A's name, A's TSP, player B's
        ' name and B's TSP. If the file is missing or shorter, those fields stay empty.
        If File.Exists(Spelers.LastMatchData) Then
            Dim RegelCount As Integer = 0
            Dim Text As String = ""
            Using sr As New StreamReader(Spelers.LastMatchData)
                While Not sr.EndOfStream
                    RegelCount += 1
                    Text = sr.ReadLine
                    If RegelCount = 4 Then SpelerA = Text
                    If RegelCount = 5 Then SpelerATSP = Text
                    If RegelCount = 6 Then SpelerB = Text
                    If RegelCount = 7 Then SpelerBTSP = Text
                End While
            End Using
        End If
        TevervangenspelerA.Text = SpelerA
        TevervangenspelerB.Text = SpelerB
        TeVervangTSPA.Text = SpelerATSP
        TeVervangTSPB.Text = SpelerBTSP
        Vervangendoorspeler.Text = TeVervangen
        VervangPunten.Text = TeVervangenTSP
        ' This comparison is case-insensitive under Option Compare Text. An incoming player who is
        ' already in the match blocks the swap.
        If TeVervangen = SpelerA Or TeVervangen = SpelerB Then
            Label2.Text = "Vervangen van een speler is niet mogelijk"
            NotOkay = True
        End If
    End Sub

    ''' <summary>
    ''' Makes player A the one who leaves. Lime marks the chosen label and yellow the other.
    ''' </summary>
    Private Sub TevervangenspelerA_Click(sender As Object, e As EventArgs) Handles TevervangenspelerA.Click
        Vervanger = TevervangenspelerA.Text
        VervangTSP = TeVervangTSPA.Text
        TevervangenspelerA.BackColor = Color.Lime
        TevervangenspelerB.BackColor = Color.Yellow
    End Sub
    Private Sub TevervangenspelerB_Click(sender As Object, e As EventArgs) Handles TevervangenspelerB.Click
        Vervanger = TevervangenspelerB.Text
        VervangTSP = TeVervangTSPB.Text
        TevervangenspelerB.BackColor = Color.Lime
        TevervangenspelerA.BackColor = Color.Yellow
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Key codes 37, 39 and 13 are Left, Right and Enter. Left and Right move the cyan
        ' highlight and the focus between OK and Cancel. Enter clicks whichever button has focus.
        Select Case CStr(keyData)
            Case 37 'links
                OK_Button.BackColor = Color.Cyan
                Cancel_Button.BackColor = Color.LightGray
                OK_Button.Select()
                OK_Button.Focus()
            Case 39 'rechts
                OK_Button.BackColor = Color.LightGray
                Cancel_Button.BackColor = Color.Cyan
                Cancel_Button.Select()
                Cancel_Button.Focus()
            Case 13 'enter
                If OK_Button.Focused = True Then OK_Button.PerformClick()
                If Cancel_Button.Focused = True Then Cancel_Button.PerformClick()
        End Select
        ' Every key is reported as handled, so no key gets its default processing on this form.
        Return True
    End Function
End Class
