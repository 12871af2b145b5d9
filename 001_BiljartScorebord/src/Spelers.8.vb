' Keeps the colours and focus of 30 numbered rows of Label, LabelN, textBox and TSP controls
' consistent, finding each control by name. GoLeft either deselects a focused name box or, through
' ClearListColor, recolours every row and learns which TSP box has focus. It then selects the name
' box numbered one lower. Knipper is stopped before recolouring and started again afterwards.
' TextboxKnipper is cleared when Nr is 2 or the row is missing text.
Option Compare Text
Partial Public Class Spelers
    Inherits System.Windows.Forms.Form

    Public Sub GoLeft()
        Knipper.Stop()
        TextboxKnipper = True

        ' Every index from 1 to 30 must have all four named controls, or the cast yields Nothing
        ' and the property access that follows fails.
        For Index As Integer = 1 To 30

            Labelstring = "Label" & Index
            Labelbox = CType(Me.Controls(Labelstring), Label)
            Labelnummerstring = "LabelN" & Index
            LabelNr = CType(Me.Controls(Labelnummerstring), Label)
            Ttextboxstring = "textBox" & Index
            TtextBox = CType(Me.Controls(Ttextboxstring), TextBox)

            TTSPBoxstring = "TSP" & Index
            TTSPbox = CType(Me.Controls(TTSPBoxstring), TextBox)

            If TtextBox.Focused Then
                ' A focused name box that is already selected gets deselected. Its SelectedName
                ' and SelectedTextbox entries are cleared and Nr drops by one, never below zero.
                If TtextBox.BackColor = SelectionBoxColor Or TtextBox.BackColor = SelBackColor Then
                    SelectedTxtbox = TtextBox
                    SelectedLabel = Labelbox
                    TtextBox.BackColor = Color.LightBlue
                    TtextBox.ForeColor = Color.Black
                    BackColorA = False
                    SelectedName(Index) = ""
                    SelectedTextbox(Index) = False
                    If Nr > 0 Then Nr -= 1
                End If
                ' TextboxKnipper stays True only when Nr is not 2 and both the name box and the
                ' TSP box hold text.
                If Nr = 2 Or TtextBox.Text = "" Or TTSPbox.Text = "" Then
                    TextboxKnipper = False
                End If
                Labelbox.BackColor = TtextBox.BackColor
                Knipper.Start()
                Exit Sub
            End If
        Next
        ' No name box had focus. FocusedNameNr is set only if a TSP box is focused; otherwise it
        ' keeps its earlier value.
        ClearListColor()

        ' With FocusedNameNr 5 the target is textBox4. Rows 1 and below fall back to textBox1.
        If FocusedNameNr > 1 Then
            Ttextboxstring = "textBox" & FocusedNameNr - 1
            Labelstring = "Label" & FocusedNameNr - 1
            TTSPBoxstring = "TSP" & FocusedNameNr - 1
        Else
            Ttextboxstring = "textBox1"
            Labelstring = "Label1"
            TTSPBoxstring = "TSP1"
        End If
        Labelbox = CType(Me.Controls(Labelstring), Label)
        TtextBox = CType(Me.Controls(Ttextboxstring), TextBox)
        TTSPbox = CType(Me.Controls(TTSPBoxstring), TextBox)
        TtextBox.Select()
        SelectedTxtbox = TtextBox
        SelectedLabel = Labelbox
        ' A selected target keeps SelectionBoxColor and sets BackColorA; any other target is
        ' highlighted light blue.
        If TtextBox.BackColor = SelectionBoxColor Or TtextBox.BackColor = SelBackColor Then
            TtextBox.BackColor = SelectionBoxColor
            BackColorA = True
        Else
            TtextBox.BackColor = Color.LightBlue
            TtextBox.ForeColor = Color.Black

            If Nr = 2 Or TtextBox.Text = "" Or TTSPbox.Text = "" Then
                TextboxKnipper = False
            End If

            BackColorA = False
        End If
        Labelbox.BackColor = TtextBox.BackColor
        Knipper.Start()
    End Sub
    Public Sub ClearListColor()
        For Index As Integer = 1 To 30
            Labelstring = "Label" & Index
            Labelbox = CType(Me.Controls(Labelstring), Label)
            Ttextboxstring = "textBox" & Index
            TtextBox = CType(Me.Controls(Ttextboxstring), TextBox)
            TTSPBoxstring = "TSP" & Index
            TTSPbox = CType(Me.Controls(TTSPBoxstring), TextBox)

            ' Rows in either selection colour are normalised to SelectionBoxColor, and all other
            ' rows go back to white.
            If Not TtextBox.BackColor = SelectionBoxColor And Not TtextBox.BackColor = SelBackColor Then
                TtextBox.BackColor = Color.White
                TtextBox.ForeColor = Color.Black

            Else
                TtextBox.BackColor = SelectionBoxColor
                TtextBox.ForeColor = Color.Black
            End If
            ' Each label mirrors the colour of its name box.
            Labelbox.BackColor = TtextBox.BackColor
            If TTSPbox.Focused Then
                FocusedName = TtextBox.Name
                FocusedNameNr = Index
            End If
        Next
    End Sub
End Class
