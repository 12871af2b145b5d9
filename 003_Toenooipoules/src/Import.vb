''' <summary>
''' Shows up to 100 names with their points in a dialog so the user can mark which ones to import,
''' then hands the marked entries back to the calling form. The caller fills Names, TSP and Gegevens
''' (slots 1 to 100) before the form loads, because Load copies them into the text boxes it builds.
''' Clicks on those boxes toggle a lime background, and the lime colour is the only selection state:
''' OK, Alles, Deselect and the click handler all find the boxes again by the names "Naam1" to
''' "Naam100" and read or set their colour. After the dialog closes with OK, the caller reads
''' NrOfImports and the first NrOfImports slots (from 1) of the Import arrays. The running count of
''' selected boxes is kept in aant and shown in Aantal, and an optional cap of 15 players per list
''' is enforced against AantalInLijst.
''' </summary>
Public Class Import
    ''' <summary>
    ''' Top of the next text box row; it grows down each column and is reset to 10 before every new
    ''' column.
    ''' </summary>
    Dim LT As Integer = 10
    Dim LF As Font
    Dim TextBString As String = ""  'String waaruit de naam van de textboxen worden samengesteld
    Dim TextB As TextBox
    Dim BColor As Color = Color.White
    Friend Names(100) As String         'Array voor de namen 
    Friend TSP(100) As String       'Array voor de Toernooispeelpunten 
    Friend Gegevens(100) As String      'Array voor de overige gegevens 
    Friend NrOfImports As Byte = 0      'Aantal geselecteerde imoorten
    Friend Importnames(100) As Object
    Friend ImportTSP(100) As Object
    Friend ImportGegevens(100) As Object
    ''' <summary>
    ''' Count of lime name boxes after the last click, select-all or deselect; ClickHandler relies
    ''' on it holding the previous count.
    ''' </summary>
    Dim aant As Integer
    ''' <summary>
    ''' Read once, when the form instance is created, from the main form's list count; Val yields 0
    ''' for non-numeric text.
    ''' </summary>
    Dim AantalInLijst As Integer = Val(Form1.AantalInLijst.Text)
    Dim AantalSel As Integer = 0
    ''' <summary>
    ''' Copies the lime entries into the Import arrays in screen order from slot 1 up, so unselected
    ''' names leave no gaps; with 100 boxes NrOfImports never exceeds 100 and fits its Byte type.
    ''' </summary>
    Private Sub OK_Button_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim i As Integer

        NrOfImports = 0
        For i = 1 To 100
            TextBString = "Naam" & i
            TextB = Controls(TextBString)
            If TextB.BackColor = Color.Lime Then    'Textbox is geselecteerd naam moet geimporteerd worden
                NrOfImports += 1    'Neem op in de lijst
                Importnames(NrOfImports) = Names(i)
                ImportTSP(NrOfImports) = TSP(i)
                ImportGegevens(NrOfImports) = Gegevens(i)
            End If
        Next i
        DialogResult = DialogResult.OK  'Op de hoofdpagina na afsluiten bepalen welke waarden moeten worden geimporteerd
        Close()
    End Sub


    Private Sub Cancel_Button_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel  'Terug naar startpagina
        Close()
    End Sub

    Private Sub Import_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono has no window manager here to maximize the form: it gets the screen's size before it is laid out.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Bounds = Screen.PrimaryScreen.Bounds
        Dim CT As Integer
        Dim TestTB As New TextBox
        ' A throwaway box is used to find a font size at which 25 rows fill the form height; its
        ' Height follows the font.
        TestTB.Font = New Font("Microsoft Sans Serif", CType(Math.Round(15.75 * Form1.Verhh), Single), FontStyle.Regular)

        ' Either grow the font until 25 rows reach the space left above the bottom controls, or
        ' shrink it until they fit within a slightly larger margin (100 instead of 110), so the
        ' loop ends near the limit from either side.
        If TestTB.Height * 25 < Me.Height - 110 * Form1.Verhv Then
            Do While TestTB.Height * 25 < Me.Height - 110 * Form1.Verhv
                TestTB.Font = New Font(TestTB.Font.FontFamily, TestTB.Font.Size + 1)
            Loop
        Else
            Do While TestTB.Height * 25 > Me.Height - 100 * Form1.Verhv
                TestTB.Font = New Font(TestTB.Font.FontFamily, TestTB.Font.Size - 1)
            Loop
        End If
        Dim newFont As Font = TestTB.Font
        TestTB.Dispose()

        ' Four columns of 25 rows each: name box 330 wide plus a 50-wide points box right against
        ' it, at left edges 10, 409, 808 and 1207 (all scaled by Verhh), so entry CT lands in
        ' column (CT-1)\25.
        For CT = 1 To 25
            Dim m_txbBox As New TextBox
            m_txbBox.ReadOnly = True
            m_txbBox.Top = LT
            m_txbBox.Font = newFont
            m_txbBox.Left = 10 * Form1.Verhh
            m_txbBox.Width = 330 * Form1.Verhh
            m_txbBox.Text = Names(CT)
            ' This name is how every other method finds the box again; it must stay "Naam" & CT.
            m_txbBox.Name = "Naam" & CT
            m_txbBox.BackColor = BColor
            Me.Controls.Add(m_txbBox)
            Dim m_txbBox2 As New TextBox
            m_txbBox2.ReadOnly = True
            m_txbBox2.Top = LT
            m_txbBox2.Font = newFont
            m_txbBox2.Left = m_txbBox.Right
            m_txbBox2.Width = 50 * Form1.Verhh
            m_txbBox2.Text = TSP(CT)
            m_txbBox2.Name = "PNT" & CT
            m_txbBox2.BackColor = BColor
            m_txbBox2.TextAlign = HorizontalAlignment.Center
            ' The next row starts where this name box ends, so rows touch without gaps.
            LT = m_txbBox.Bottom

            Me.Controls.Add(m_txbBox2)
        Next
        LT = 10
        For CT = 26 To 50
            Dim m_txbBox As New TextBox
            m_txbBox.ReadOnly = True
            m_txbBox.Top = LT
            m_txbBox.Font = newFont
            m_txbBox.Left = 409 * Form1.Verhh
            m_txbBox.Width = 330 * Form1.Verhh
            m_txbBox.Text = Names(CT)
            m_txbBox.Name = "Naam" & CT
            m_txbBox.BackColor = BColor
            Me.Controls.Add(m_txbBox)

            Dim m_txbBox2 As New TextBox
            m_txbBox2.ReadOnly = True
            m_txbBox2.Top = LT
            m_txbBox2.Font = newFont
            m_txbBox2.Left = m_txbBox.Right
            m_txbBox2.Width = 50 * Form1.Verhh
            m_txbBox2.Text = TSP(CT)
            m_txbBox2.Name = "PNT" & CT
            m_txbBox2.BackColor = BColor
            m_txbBox2.TextAlign = HorizontalAlignment.Center
            LT = m_txbBox.Bottom

            Me.Controls.Add(m_txbBox2)
        Next
        LT = 10
        For CT = 51 To 75
            Dim m_txbBox As New TextBox
            m_txbBox.ReadOnly = True
            m_txbBox.Top = LT
            m_txbBox.Font = newFont
            m_txbBox.Left = 808 * Form1.Verhh
            m_txbBox.Width = 330 * Form1.Verhh
            m_txbBox.Text = Names(CT)
            m_txbBox.Name = "Naam" & CT
            m_txbBox.BackColor = BColor
            Me.Controls.Add(m_txbBox)

            Dim m_txbBox2 As New TextBox
            m_txbBox2.ReadOnly = True
            m_txbBox2.Top = LT
            m_txbBox2.Font = newFont
            m_txbBox2.Left = m_txbBox.Right
            m_txbBox2.Width = 50 * Form1.Verhh
            m_txbBox2.Text = TSP(CT)
            m_txbBox2.Name = "PNT" & CT
            m_txbBox2.BackColor = BColor
            m_txbBox2.TextAlign = HorizontalAlignment.Center
            LT = m_txbBox.Bottom

            Me.Controls.Add(m_txbBox2)
        Next
        LT = 10
        For CT = 76 To 100
            Dim m_txbBox As New TextBox
            m_txbBox.ReadOnly = True
            m_txbBox.Top = LT
            m_txbBox.Font = newFont
            m_txbBox.Left = 1207 * Form1.Verhh
            m_txbBox.Width = 330 * Form1.Verhh
            m_txbBox.Text = Names(CT)
            m_txbBox.Name = "Naam" & CT
            m_txbBox.BackColor = BColor
            Me.Controls.Add(m_txbBox)

            Dim m_txbBox2 As New TextBox
            m_txbBox2.ReadOnly = True
            m_txbBox2.Top = LT
            m_txbBox2.Font = newFont
            m_txbBox2.Left = m_txbBox.Right
            m_txbBox2.Width = 50 * Form1.Verhh
            m_txbBox2.Text = TSP(CT)
            m_txbBox2.Name = "PNT" & CT
            m_txbBox2.BackColor = BColor
            m_txbBox2.TextAlign = HorizontalAlignment.Center
            LT = m_txbBox.Bottom

            Me.Controls.Add(m_txbBox2)
        Next

        ' The bottom row is chained left to right: Label1, Aantal, OK, Cancel, Alles, Deselect,
        ' each placed from the right edge of the one before it, so this order of blocks must be
        ' kept.
        With Label1
            .Font = New Font(Label1.Font.Name, CType(Label1.Font.Size * Form1.Verhh, Single), FontStyle.Regular)
            .Top = Me.Bottom - 55 * Form1.Verhh
            .Left = 10 * Form1.Verhh
        End With

        With Aantal
            .Font = New Font(OK_Button.Font.Name, CType(OK_Button.Font.Size * Form1.Verhh, Single), FontStyle.Regular)
            .Height *= Form1.Verhh
            .Width *= Form1.Verhh
            .Left = Label1.Right + (20 * Form1.Verhh)
            ' Centres the control vertically on Label1 using the button height difference.
            .Top = (CType(Label1.Top - ((OK_Button.Height - Label1.Height) / 2), Integer))
        End With

        With OK_Button
            .Font = Aantal.Font
            .Height *= Form1.Verhh
            .Width *= Form1.Verhh
            .Left = Aantal.Right + (25 * Form1.Verhh)
            .Top = (CType(Label1.Top - ((OK_Button.Height - Label1.Height) / 2), Integer))
        End With

        With Cancel_Button
            .Top = OK_Button.Top
            .Font = OK_Button.Font
            .Height = OK_Button.Height
            .Width = OK_Button.Width
            .Left = OK_Button.Left + OK_Button.Width + (20 * Form1.Verhh)
        End With

        With Alles
            .Top = OK_Button.Top
            .Font = OK_Button.Font
            .Height = OK_Button.Height
            .Width *= Form1.Verhh
            .Left = Cancel_Button.Left + Cancel_Button.Width + (20 * Form1.Verhh)
        End With

        With Deselect
            .Top = OK_Button.Top
            .Font = OK_Button.Font
            .Height = OK_Button.Height
            .Width = Alles.Width
            .Left = Alles.Left + Alles.Width + (20 * Form1.Verhh)
        End With

        ' Only text boxes exist as dynamic controls here, so this wires all 200 boxes, points
        ' boxes included; the handler itself only looks at name boxes.
        For Each ci As Control In Me.Controls
            If TypeOf ci Is TextBox Then
                AddHandler ci.MouseDown, AddressOf ClickHandler     'Maak de textboxen selecteerbaar en aan de anderen niet

            End If
        Next

        Application.DoEvents()      'Verwerk de verkleining van de form op het scherm
        Opacity = 100               'Maak het form zichtbaar
    End Sub
    ''' <summary>
    ''' Rebuilds the selection count from scratch on every click: it saves the old count in
    ''' AantalSel, then walks all 100 name boxes, toggles the one that has focus and recounts the
    ''' lime ones.
    ''' </summary>
    Sub ClickHandler(sender As Object, e As MouseEventArgs)

        AantalSel = aant
        aant = 0
        For i = 1 To 100
            TextBString = "Naam" & i
            TextB = Controls(TextBString)
            If TextB.Focused Then
                ' An empty box is never selectable; clicking it just forces it white.
                If TextB.Text <> "" Then
                    If TextB.BackColor = BColor Then
                        ' The cap applies only when a white box is about to turn lime. Example:
                        ' AantalInLijst 10 and AantalSel 5 gives 15 > 14, so the warning is shown
                        ' and nothing changes.
                        If Form1.Max15 And (AantalInLijst + AantalSel) > 14 Then   'als maximaal 15 namen geselecteerd 
                            PopupMelding.Longtime = True
                            PopupMelding.Width = 650
                            PopupMelding.Label1.Text = "Maximum aantal spelers in deze thuislijst is 15"
                            PopupMelding.ShowDialog()
                            PopupMelding.Dispose()
                            ' Restores the count, since aant was zeroed above and the loop is left
                            ' early.
                            aant = AantalSel
                            Exit Sub
                        End If
                    End If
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
                aant += 1
            End If
        Next i
        Aantal.Text = CStr(aant)
    End Sub
    ''' <summary>
    ''' Selects non-empty names in order from slot 1 until the cap is reached. Example: with Max15
    ''' and AantalInLijst 12, the first three non-empty names go lime (aant 0, 1, 2 pass, but 12 + 3
    ''' &gt; 14 stops the rest) and every later box turns white.
    ''' </summary>
    Private Sub Alles_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Alles.Click
        Dim i As Integer
        aant = 0
        For i = 1 To 100
            TextBString = "Naam" & i
            TextB = Controls(TextBString)
            If TextB.Text <> "" And Not (Form1.Max15 And (AantalInLijst + aant) > 14) Then
                TextB.BackColor = Color.Lime
                aant += 1
            Else
                TextB.BackColor = BColor
            End If
        Next i
        Aantal.Text = CStr(aant)
    End Sub

    ''' <summary>
    ''' Clears every name box and resets both the shown and the stored count, so the next click
    ''' starts counting from zero.
    ''' </summary>
    Private Sub Deselect_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deselect.Click
        Dim i As Integer
        For i = 1 To 100
            TextBString = "Naam" & i
            TextB = Controls(TextBString)
            TextB.BackColor = BColor
        Next i
        Aantal.Text = "0"
        aant = 0
    End Sub
End Class
