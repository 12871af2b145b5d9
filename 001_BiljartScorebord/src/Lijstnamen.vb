' Lets the user choose, add and delete list names, which are saved to Lijstnamen.dat under
' Spelers.SettingMap only when OK is accepted. Typed names are cleaned of file-name characters and
' dots on every change and capped by their rendered width, measured on a hidden label. A name is
' rejected if it matches any of eight name fields on LijstInstellingen. Timers finish focus moves
' and the over-length warning after the key event has returned. ProcessCmdKey lets Left/Right pick
' between OK_Button and Button3, and Enter presses the highlighted one. Option Compare Text makes
' the plain = and <> string comparisons in this file case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Text.RegularExpressions

Public Class Lijstnamen

    ''' <summary>
    ''' Result of the last width check in TextBox1_KeyDown. It keeps its old value while the warning
    ''' text is showing, because the check is skipped then.
    ''' </summary>
    Private MaxWTL As Boolean = False
    ''' <summary>
    ''' Caret position to restore after TextBox1_TextChanged rewrites the text.
    ''' </summary>
    Private pos As Integer
    ''' <summary>
    ''' Text as it was before the over-length key, put back by Timer1_Tick.
    ''' </summary>
    Private TestB As String = ""
    ''' <summary>
    ''' Name written back to LijstInstellingen.Invoernaam when Button3 closes the dialog.
    ''' </summary>
    Friend VorigeNaam As String
    ''' <summary>
    ''' False only after an ordinary key press. It keeps the nested TextChanged raised by
    ''' reassigning Text from overwriting pos.
    ''' </summary>
    Private Checking As Boolean = False
    ''' <summary>
    ''' Set when Down, not Up, sent focus to the list, so Timer2_Tick knows which arrow key to
    ''' replay.
    ''' </summary>
    Private KDown As Boolean = False

    ''' <summary>
    ''' Hands the selected name to LijstInstellingen. It saves the whole list only if that name does
    ''' not clash with one of the eight name fields.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        LijstInstellingen.Invoernaam = ListBox1.SelectedItem
        ' UCase on both sides keeps this check case-insensitive whatever the compare option.
        If UCase(LijstInstellingen.KLVrij.Text) = UCase(LijstInstellingen.Invoernaam) Or
            UCase(LijstInstellingen.KLBand.Text) = UCase(LijstInstellingen.Invoernaam) Or
            UCase(LijstInstellingen.KLKader.Text) = UCase(LijstInstellingen.Invoernaam) Or
            UCase(LijstInstellingen.KLDrieband.Text) = UCase(LijstInstellingen.Invoernaam) Or
            UCase(LijstInstellingen.MTVrij.Text) = UCase(LijstInstellingen.Invoernaam) Or
            UCase(LijstInstellingen.MTBand.Text) = UCase(LijstInstellingen.Invoernaam) Or
            UCase(LijstInstellingen.MTKader.Text) = UCase(LijstInstellingen.Invoernaam) Or
            UCase(LijstInstellingen.MTDrieband.Text) = UCase(LijstInstellingen.Invoernaam) Then
            Dialog1.Label1.Text = "Lijstnaam is reeds gebruikt"
            Dialog1.ShowDialog()
            Dialog1.Dispose()
            ' On a clash the dialog stays open and nothing is written.
            Exit Sub
        End If
        Try
            ' The file is overwritten each time with one list item per line, so deletions made
            ' with Button2 persist only through this path.
            Using writer As New StreamWriter(Spelers.SettingMap & "Lijstnamen.dat")
                For l As Integer = 0 To ListBox1.Items.Count - 1
                    writer.WriteLine(ListBox1.Items(l))
                Next
            End Using
        Catch ex As Exception

        End Try

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns False for Nothing or for any character from GetInvalidPathChars. An empty string
    ''' passes as True.
    ''' </summary>
    Function IsValidFileNameOrPath(ByVal name As String) As Boolean
        ' Determines if the name is Nothing.
        If name Is Nothing Then
            Return False
        End If

        ' Determines if there are bad characters in the name.
        For Each badChar As Char In System.IO.Path.GetInvalidPathChars
            If InStr(name, badChar) > 0 Then
                Return False
            End If
        Next

        ' The name does not contain any bad characters.
        Return True
    End Function

    ''' <summary>
    ''' Builds one regex character class from all invalid file-name and path characters and replaces
    ''' each match. For example, "a:b*c" becomes "abc" on Windows.
    ''' </summary>
    Public Shared Function RemoveIllegalFileNameChars(ByVal input As String, Optional replacement As String = "") As String
        Dim restrictedStrings As String = New String(Path.GetInvalidFileNameChars()) & New String(Path.GetInvalidPathChars())
        ' Regex.Escape stops characters such as '\' or '|' from changing the meaning of the class.
        Dim restrictedStringsRegex As New Regex(String.Format("[{0}]", Regex.Escape(restrictedStrings)))
        Return restrictedStringsRegex.Replace(input, replacement)
    End Function

    ''' <summary>
    ''' Adds the typed name unless it is empty, clashes with a LijstInstellingen field or is already
    ''' listed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text <> "" Then
            If UCase(LijstInstellingen.KLVrij.Text) = UCase(TextBox1.Text) Or
                    UCase(LijstInstellingen.KLBand.Text) = UCase(TextBox1.Text) Or
                    UCase(LijstInstellingen.KLKader.Text) = UCase(TextBox1.Text) Or
                    UCase(LijstInstellingen.KLDrieband.Text) = UCase(TextBox1.Text) Or
                    UCase(LijstInstellingen.MTVrij.Text) = UCase(TextBox1.Text) Or
                    UCase(LijstInstellingen.MTBand.Text) = UCase(TextBox1.Text) Or
                    UCase(LijstInstellingen.MTKader.Text) = UCase(TextBox1.Text) Or
                    UCase(LijstInstellingen.MTDrieband.Text) = UCase(TextBox1.Text) Then
                Dialog1.Label1.Text = "Lijstnaam is reeds gebruikt"
                Dialog1.ShowDialog()
                Dialog1.Dispose()
                Exit Sub
            End If
            Dim gevonden As Boolean = False
            ' Option Compare Text makes this duplicate check ignore case. Typing "Club" when
            ' "club" is listed adds nothing and leaves the selection unchanged.
            For tel = 0 To ListBox1.Items.Count - 1
                If ListBox1.Items(tel).ToString = TextBox1.Text Then
                    gevonden = True
                End If
            Next
            If gevonden = False Then
                ListBox1.Items.Add(TextBox1.Text)
                ' Finds the new item's index, since the list may sort or place it elsewhere.
                For tel = 0 To ListBox1.Items.Count - 1
                    If ListBox1.Items(tel).ToString = TextBox1.Text Then
                        ListBox1.SelectedIndex = tel
                    End If
                Next
                ListBox1.Select()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Example: the text "ab" with "/" typed becomes "ab/", and is reassigned as "ab" with the
    ''' caret put back. Reassigning Text moves the caret, which is why SelectionStart is restored.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If Checking = False Then
            pos = TextBox1.SelectionStart
        End If
        Checking = True
        TextBox1.Text = RemoveIllegalFileNameChars(TextBox1.Text, "")
        TextBox1.Text = TextBox1.Text.Replace(".", "")
        TextBox1.SelectionStart = pos
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Up/Down hand focus to the list. The textbox is disabled so it cannot keep the key, and
        ' Timer2 replays the arrow once the event is over.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            If e.KeyCode = Keys.Down Then KDown = True
            TextBox1.Enabled = False
            ListBox1.Select()
            Timer2.Start()
        Else
            Checking = False
            ' Enter is swallowed so it does not reach the form. It acts as a click on the add
            ' button instead.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                e.Handled = True
                Application.DoEvents()
                Button1.PerformClick()
                Exit Sub
            End If
            ' Editing and caret keys cannot lengthen the text, so they skip the width test.
            If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Delete Then Exit Sub
            pos = TextBox1.SelectionStart
            If TextBox1.Text <> "Maximum tekens is bereikt" Then
                TestB = TextBox1.Text
                TestLabel.Text = TextBox1.Text
                Application.DoEvents()

                ' Width is measured on the hidden label, which has the same font, after DoEvents
                ' lets it update. The text tested is the text before this key is applied. With
                ' Verhh = 1 the limit is 350 pixels; with Verhh = 1.5 it is 525.
                If TestLabel.Width > 350 * Spelers.Verhh Then
                    MaxWTL = True
                Else
                    MaxWTL = False
                End If
            End If
            ' The key is suppressed and the warning text is shown until Timer1 restores TestB.
            If MaxWTL = True Then
                TextBox1.Enabled = False
                TextBox1.Text = "Maximum tekens is bereikt"
                e.SuppressKeyPress = True
                Timer1.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lays every control out relative to TextBox1, scaled by Spelers.Verhh. With Verhh = 1,
    ''' TextBox1 spans 15–415 and Button1 spans 430–610, so the form is 625 wide. It is then centred
    ''' in ResH × ResV.
    ''' </summary>
    Private Sub Lijstnamen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With TextBox1
            .Left = 15 * Spelers.Verhh
            .Top = .Left
            .Font = New Font(TextBox1.Font.Name, 24 * Spelers.Verhh)
            .Height = 55
            .Width = 400 * Spelers.Verhh
            .Select()
        End With

        With TestLabel
            .Left = 0
            .Text = ""
            .Visible = False
            .Font = TextBox1.Font
        End With

        With ListBox1
            .Left = TextBox1.Left
            .Top = TextBox1.Bottom + 30 * Spelers.Verhh
            .Width = TextBox1.Width
            .ItemHeight = 40 * Spelers.Verhh
            .Font = TextBox1.Font
            ' The list shows ten rows at the scaled item height.
            .Height = 10 * .ItemHeight
        End With

        With Button1
            .Left = TextBox1.Right + 15 * Spelers.Verhh
            .Top = TextBox1.Top
            .Height = TextBox1.Height
            .Width = 180 * Spelers.Verhh
            .Font = New Font(Button1.Font.Name, OK_Button.Font.Size * Spelers.Verhh)
        End With

        With Button2
            .Left = Button1.Left
            .Top = 180 * Spelers.Verhh
            .Height = Button1.Height
            .Width = Button1.Width
            .Font = Button1.Font
        End With

        With OK_Button
            .Left = TextBox1.Left
            .Top = ListBox1.Bottom + 30 * Spelers.Verhh
            .Height = Button1.Height
            .Width = 270 * Spelers.Verhh
            .Font = Button1.Font
            .BackColor = Color.Aqua
        End With

        With Button3
            ' Button3 is right-aligned with Button1. With Verhh = 1 its left edge is 610 − 270 =
            ' 340.
            .Left = Button1.Right - OK_Button.Width
            .Top = OK_Button.Top
            .Height = Button1.Height
            .Width = OK_Button.Width
            .Font = Button1.Font
            .BackColor = Color.LightGray
        End With

        Width = Button1.Right + 15 * Spelers.Verhh
        Height = OK_Button.Bottom + 30 * Spelers.Verhh
        Left = Spelers.ResH / 2 - Width / 2
        Top = Spelers.ResV / 2 - Height / 2
    End Sub

    ''' <summary>
    ''' Ends the over-length warning. It restores the earlier text and puts the caret at its end.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        TextBox1.Enabled = True
        TextBox1.BackColor = Color.White
        TextBox1.Text = TestB
        TextBox1.Select()
        TextBox1.SelectionLength = 0
        TextBox1.SelectionStart = TextBox1.TextLength
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Stop()
        ListBox1.Select()
        Application.DoEvents()
        TextBox1.Enabled = True
        ' Replays the arrow key that moved focus into the list. Up is sent only if an item above
        ' the first one exists.
        If KDown Then
            SendKeys.SendWait("{DOWN}")
        Else
            If ListBox1.SelectedIndex > 0 Then
                SendKeys.SendWait("{UP}")
            End If
        End If
        KDown = False
    End Sub

    ''' <summary>
    ''' Removes the item from the list only. The file changes only when OK is accepted.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dialog3.Label1.Text = ListBox1.SelectedItem
        Dialog3.Label2.Text = "Deze lijstnaam verwijderen?"
        Dialog3.ShowDialog()
        If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
            ListBox1.Items.Remove(ListBox1.SelectedItem)
        End If
        Dialog3.Dispose()
    End Sub

    ''' <summary>
    ''' Restores the previous name and closes without saving the list.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        LijstInstellingen.Invoernaam = VorigeNaam
        Close()
    End Sub

    ''' <summary>
    ''' The function ends without a Return, so it yields False and does not mark the key as handled.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                ' Enter acts only when the list has a selection and the textbox is not focused. It
                ' presses whichever of OK_Button and Button3 is coloured Aqua. OK_Button starts
                ' Aqua on load.
                If ListBox1.SelectedItem <> "" AndAlso Not TextBox1.Focused Then
                    If OK_Button.BackColor = Color.Aqua Then
                        OK_Button.PerformClick()
                    Else
                        Button3.PerformClick()
                    End If
                    Exit Select
                End If
                Exit Select
            ' Left and Right move the Aqua highlight between OK_Button and Button3, but only while
            ' the textbox is not focused, so caret movement keeps working.
            Case Keys.Left
                If Not TextBox1.Focused Then
                    OK_Button.Select()
                    OK_Button.BackColor = Color.Aqua
                    Button3.BackColor = Color.LightGray
                End If
                Exit Select
            Case Keys.Right
                If Not TextBox1.Focused Then
                    Button3.Select()
                    Button3.BackColor = Color.Aqua
                    OK_Button.BackColor = Color.LightGray
                End If
                Exit Select
        End Select
        'NOTE: If you do not want to pass the keystroke to the control with the focus,
        ' return True to bypass the default processing.  To allow the control with 
        ' the focus to process the keystroke, call the base class's ProcessCmdKey method.		
    End Function

End Class
