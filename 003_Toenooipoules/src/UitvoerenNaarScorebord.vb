''' <summary>
''' A selection dialog that shows up to 100 names with their scores in four columns of 25 read-only
''' text box pairs, and copies the names the user selects back into shared arrays. The caller fills
''' SNames and STSP before the form loads. Load then builds boxes named "Naam"&amp;t and "PNT"&amp;t
''' and sizes the font so 25 rows fill the form height. A name is selected only while its Naam box
''' has a lime background; the click, Alles, Deselect and OK handlers all read that state by finding
''' the boxes by name. On OK the lime entries are packed into SImportnames and SImportTSP, from
''' index 1 up to SNrOfImports.
''' </summary>
Public Class UitvoerenNaarScorebord
    ''' <summary>
    ''' Running top position for the next row in a column; it is reset to 10 before each new column
    ''' starts.
    ''' </summary>
    Dim LT As Integer = 10
    Dim LF As Font
    Dim TextBString As String = ""
    Dim TextB As TextBox
    Dim BColor As Color = Color.White
    ''' <summary>
    ''' Indexed 1 to 100 with slot 0 unused; entry t is shown in boxes Naam t and PNT t, so these
    ''' must be filled before Load runs.
    ''' </summary>
    Friend SNames(100) As String
    Friend STSP(100) As String
    Friend SNrOfImports As Byte = 0
    ''' <summary>
    ''' Filled from index 1 upward with only the selected entries, so gaps in the source are closed
    ''' up.
    ''' </summary>
    Friend SImportnames(100)
    Friend SImportTSP(100)
    Dim Aant As Integer = 0
    ''' <summary>
    ''' Picks the 15 or 30 limit used to colour the live counter; the OK limit is chosen by
    ''' Form1.ThuisploegInvullen instead.
    ''' </summary>
    Friend Check15 As Boolean = False
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim i As Integer
        ' Reset so a second OK press after a rejected one recounts from scratch rather than
        ' appending.
        SNrOfImports = 0
        For i = 1 To 100
            TextBString = "Naam" & i
            TextB = Me.Controls(TextBString)
            ' Example: if only Naam3 and Naam7 are lime, SImportnames(1) = SNames(3),
            ' SImportnames(2) = SNames(7), and SNrOfImports ends at 2.
            If TextB.BackColor = Color.Lime Then
                SNrOfImports += 1
                SImportnames(SNrOfImports) = SNames(i)
                SImportTSP(SNrOfImports) = STSP(i)
            End If
        Next
        ' With nothing selected, the popup is shown and the dialog stays open without setting a
        ' DialogResult.
        If SNrOfImports = 0 Then
            PopupMelding.Label1.Text = "Geen spelers geselecteerd"
            PopupMelding.ShowDialog()
            PopupMelding.Dispose()
            Exit Sub
        End If
        ' The limit is 15 when filling in the home team and 30 otherwise.
        If Form1.ThuisploegInvullen = True Then
            If SNrOfImports > 15 Then
                ' Clears the import arrays so the caller sees no partial selection; the lime marks
                ' stay, so the user can deselect some names and press OK again.
                For i = 1 To 100
                    SImportnames(i) = ""
                    SImportTSP(i) = ""
                    SNrOfImports = 0
                Next
                PopupMelding.Longtime = True
                PopupMelding.Width = 520
                PopupMelding.Label1.Text = "Maximum te selecteren namen is 15"
                PopupMelding.ShowDialog()
                PopupMelding.Dispose()
                Exit Sub
            End If

        Else
            If SNrOfImports > 30 Then
                For i = 1 To 100
                    SImportnames(i) = ""
                    SImportTSP(i) = ""
                    SNrOfImports = 0
                Next
                PopupMelding.Longtime = True
                PopupMelding.Width = 520
                PopupMelding.Label1.Text = "Maximum te selecteren namen is 30"
                PopupMelding.ShowDialog()
                PopupMelding.Dispose()
                Exit Sub
            End If
        End If
        ' Only this path returns OK, which tells the caller the import arrays hold a valid
        ' selection.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub UitvoerenNaarScorebord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono has no window manager here to maximize the form: it gets the screen's size before it is laid out.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Bounds = Screen.PrimaryScreen.Bounds
        Dim TB As New TextBox
        Dim TB1 As TextBox
        Dim TB2 As TextBox
        Dim F As Font
        Dim TB3 As TextBox
        Dim TB4 As TextBox
        Dim t As Integer

        ' Starts from a base size scaled by Form1.Verhh and then adjusts it one point at a time to
        ' the form height.
        TB.Font = New Font("Microsoft Sans Serif", CSng(Math.Round(15.75 * Form1.Verhh)), FontStyle.Regular)
        ' TextBox height follows its font, so the size is grown until 25 rows reach the form
        ' height minus a button band. For example, with a target of 690 and a box height of 24, 25
        ' × 24 = 600 is too short, so the loop grows the font. The shrink loop stops at a 100
        ' margin instead of 110.
        If TB.Height * 25 < Me.Height - 110 * Form1.Verhv Then
            Do Until TB.Height * 25 >= Me.Height - 110 * Form1.Verhv
                Dim OldF As Font = TB.Font
                TB.Font = New Font(TB.Font.FontFamily, TB.Font.Size + 1)
                ' Each replaced font is disposed, since nothing else refers to it.
                OldF.Dispose()
            Loop
        Else
            Do Until TB.Height * 25 <= Me.Height - 100 * Form1.Verhv
                Dim OldF As Font = TB.Font
                TB.Font = New Font(TB.Font.FontFamily, TB.Font.Size - 1)
                OldF.Dispose()
            Loop
        End If
        ' The final font is kept and shared by all 200 boxes; only the measuring box is disposed.
        F = TB.Font
        TB.Dispose()

        ' Columns start at left 10, 409, 808 and 1207, scaled by Form1.Verhh; each holds a
        ' 330-wide name box followed by a 50-wide score box.
        For t = 1 To 25
            TB1 = New TextBox
            TB1.ReadOnly = True
            TB1.Top = LT
            TB1.Font = F
            TB1.Left = 10 * Form1.Verhh
            TB1.Width = 330 * Form1.Verhh
            TB1.Text = SNames(t)
            ' These names are the keys the other handlers use to look the boxes up, so they must
            ' stay "Naam"&t.
            TB1.Name = "Naam" & t
            TB1.BackColor = BColor
            Me.Controls.Add(TB1)

            TB2 = New TextBox
            TB2.ReadOnly = True
            TB2.Top = LT
            TB2.Font = F
            TB2.Left = TB1.Right
            TB2.Width = 50 * Form1.Verhh
            TB2.Text = STSP(t)
            TB2.Name = "PNT" & t
            TB2.BackColor = BColor
            TB2.TextAlign = HorizontalAlignment.Center
            ' Moving to the name box's bottom stacks the rows without gaps.
            LT = TB1.Bottom
            Me.Controls.Add(TB2)
        Next
        LT = 10

        For t = 26 To 50
            TB3 = New TextBox
            TB3.ReadOnly = True
            TB3.Top = LT
            TB3.Font = F
            TB3.Left = 409 * Form1.Verhh
            TB3.Width = 330 * Form1.Verhh
            TB3.Text = SNames(t)
            TB3.Name = "Naam" & t
            TB3.BackColor = BColor
            Me.Controls.Add(TB3)

            TB4 = New TextBox
            TB4.ReadOnly = True
            TB4.Top = LT
            TB4.Font = F
            TB4.Left = TB3.Right
            TB4.Width = 50 * Form1.Verhh
            TB4.Text = STSP(t)
            TB4.Name = "PNT" & t
            TB4.BackColor = BColor
            TB4.TextAlign = HorizontalAlignment.Center
            LT = TB3.Bottom
            Me.Controls.Add(TB4)
        Next
        LT = 10

        For t = 51 To 75
            TB1 = New TextBox
            TB1.ReadOnly = True
            TB1.Top = LT
            TB1.Font = F
            TB1.Left = 808 * Form1.Verhh
            TB1.Width = 330 * Form1.Verhh
            TB1.Text = SNames(t)
            TB1.Name = "Naam" & t
            TB1.BackColor = BColor
            Me.Controls.Add(TB1)

            TB2 = New TextBox
            TB2.ReadOnly = True
            TB2.Top = LT
            TB2.Font = F
            TB2.Left = TB1.Right
            TB2.Width = 50 * Form1.Verhh
            TB2.Text = STSP(t)
            TB2.Name = "PNT" & t
            TB2.BackColor = BColor
            TB2.TextAlign = HorizontalAlignment.Center
            LT = TB1.Bottom
            Me.Controls.Add(TB2)
        Next
        LT = 10

        For t = 76 To 100
            TB3 = New TextBox
            TB3.ReadOnly = True
            TB3.Top = LT
            TB3.Font = F
            TB3.Left = 1207 * Form1.Verhh
            TB3.Width = 330 * Form1.Verhh
            TB3.Text = SNames(t)
            TB3.Name = "Naam" & t
            TB3.BackColor = BColor
            Me.Controls.Add(TB3)

            TB4 = New TextBox
            TB4.ReadOnly = True
            TB4.Top = LT
            TB4.Font = F
            TB4.Left = TB3.Right
            TB4.Width = 50 * Form1.Verhh
            TB4.Text = STSP(t)
            TB4.Name = "PNT" & t
            TB4.BackColor = BColor
            TB4.TextAlign = HorizontalAlignment.Center
            LT = TB3.Bottom
            Me.Controls.Add(TB4)
        Next
        ' Bottom bar, left to right: Label1, the counter Aantal, then OK, Cancel, Alles and
        ' Deselect, each placed relative to the one before it.
        With Label1
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Form1.Verhh, FontStyle.Regular)
            .Top = Me.Bottom - 55 * Form1.Verhh
            .Left = 10 * Form1.Verhh
        End With

        With Aantal
            .Font = New Font(OK_Button.Font.Name, OK_Button.Font.Size * Form1.Verhh, FontStyle.Regular)
            .Height *= Form1.Verhh
            .Width *= Form1.Verhh
            .Left = Label1.Right + 20 * Form1.Verhh
            ' Centres the control vertically on the label by subtracting half the height
            ' difference from the label's top.
            .Top = Label1.Top - (CInt(OK_Button.Height * Form1.Verhh) - Label1.Height) / 2
        End With

        With OK_Button
            .Font = Aantal.Font
            .Height *= Form1.Verhh
            .Width *= Form1.Verhh
            .Left = Aantal.Right + 25 * Form1.Verhh
            .Top = Label1.Top - (OK_Button.Height - Label1.Height) / 2
        End With
        With Cancel_Button
            .Top = OK_Button.Top
            .Font = OK_Button.Font
            .Height = OK_Button.Height
            .Width = OK_Button.Width
            .Left = OK_Button.Left + OK_Button.Width + 20 * Form1.Verhh
        End With

        With Alles
            .Top = OK_Button.Top
            .Font = OK_Button.Font
            .Height = OK_Button.Height
            .Width *= Form1.Verhh
            .Left = Cancel_Button.Left + Cancel_Button.Width + 20 * Form1.Verhh
        End With
        With Deselect
            .Top = OK_Button.Top
            .Font = OK_Button.Font
            .Height = OK_Button.Height
            .Width = Alles.Width
            .Left = Alles.Left + Alles.Width + 20 * Form1.Verhh
        End With


        ' Attached to every TextBox, score boxes included; ClickHandler finds the clicked name box
        ' through its focus.
        For Each ctrl As Control In Controls
            If TypeOf ctrl Is TextBox Then
                AddHandler ctrl.MouseDown, AddressOf ClickHandler
            End If
        Next
        Application.DoEvents()
        ' Form.Opacity is clamped to 1, so this shows the form fully opaque once the layout and
        ' pending messages are processed.
        Me.Opacity = 100
    End Sub
    ''' <summary>
    ''' Toggles only the focused Naam box, forcing an empty one back to unselected, then recounts
    ''' every lime box. A score box never matches the loop, so clicking one changes no selection.
    ''' </summary>
    Private Sub ClickHandler(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Aant = 0
        For i = 1 To 100
            TextBString = "Naam" & i
            TextB = Me.Controls(TextBString)
            If TextB.Focused = True Then
                If TextB.Text <> "" Then
                    If TextB.BackColor <> Color.Lime Then
                        TextB.BackColor = Color.Lime
                    Else
                        TextB.BackColor = BColor
                    End If
                Else
                    TextB.BackColor = BColor
                End If
            End If
            If TextB.BackColor = Color.Lime Then
                Aant += 1

            End If
        Next
        Aantal.Text = Aant
        ' Over the limit, the counter turns red on yellow, otherwise lime on black; for example,
        ' with Check15 set and 16 selected it turns red.
        If Check15 = True Then
            If Aant > 15 Then
                Aantal.BackColor = Color.Red
                Aantal.ForeColor = Color.Yellow
            Else
                Aantal.BackColor = Color.Lime
                Aantal.ForeColor = Color.Black
            End If
        Else
            If Aant > 30 Then
                Aantal.BackColor = Color.Red
                Aantal.ForeColor = Color.Yellow
            Else
                Aantal.BackColor = Color.Lime
                Aantal.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects every non-empty name, so the count equals the number of names filled in.
    ''' </summary>
    Private Sub Alles_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Alles.Click
        Aant = 0
        For i = 1 To 100
            TextBString = "Naam" & i
            TextB = Me.Controls(TextBString)
            If TextB.Text <> "" Then
                TextB.BackColor = Color.Lime
                Aant += 1
            End If
        Next
        Aantal.Text = Aant
        If Check15 = True Then
            If Aant > 15 Then
                Aantal.BackColor = Color.Red
                Aantal.ForeColor = Color.Yellow
            Else
                Aantal.BackColor = Color.Lime
                Aantal.ForeColor = Color.Black
            End If
        Else
            If Aant > 30 Then
                Aantal.BackColor = Color.Red
                Aantal.ForeColor = Color.Yellow
            Else
                Aantal.BackColor = Color.Lime
                Aantal.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only non-empty boxes need resetting, because empty ones never turn lime here, so the counter
    ''' is set straight to 0 without a recount.
    ''' </summary>
    Private Sub Deselect_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deselect.Click
        For i = 1 To 100
            TextBString = "Naam" & i
            TextB = Me.Controls(TextBString)
            If TextB.Text <> "" Then
                TextB.BackColor = BColor
            End If
        Next
        Aantal.Text = "0"
        Aantal.BackColor = Color.Lime
        Aantal.ForeColor = Color.Black
    End Sub
End Class
