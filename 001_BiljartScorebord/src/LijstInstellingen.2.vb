' Sizes and places every control on the settings form for choosing a game list, loads the
' last-used list settings from LastList.dat in Spelers.SettingMap, and marks the active list row.
' Layout runs first: the first row fixes the column positions and the control height, and every
' later row copies them, so row-one values must be set before the rows below. The file is read in
' one of two line formats, chosen by its first line, into the shared fields MaximumBeurten,
' setMax, SetShotTimer, Speeltype, TeSpelenSets, OngelijkeBrt and Bel5. Those fields then drive
' the numeric controls, the toggle images and the Select Case that highlights one row yellow. With
' Option Compare Text, every string comparison here ignores case, including the file markers and
' the Select Case on Speeltype.
Option Compare Text

Imports System.IO

Partial Public Class LijstInstellingen
    Inherits Form

    ''' <summary>
    ''' Runs once when the form loads, in four stages: layout, reading the settings file, setting
    ''' the toggle images, then highlighting the selected list and showing the mouse pointer. Each
    ''' stage reads values written by the stage before it, so the stages must stay in this order.
    ''' </summary>
    Private Sub LijstInstellingen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim VVV As String, VVI As String
        Dim Grootte As Integer
        Dim F As Font
        Dim Afstand As Integer

        ' TextlengteTest is only a hidden measuring label for fitting the Andere caption further
        ' down, so it is never shown.
        TextlengteTest.Visible = False
        ' Every size below is multiplied by Spelers.Verhh. This width is a first value only,
        ' because the form is sized again from the final layout at the end.
        Me.Width = 1570 * Spelers.Verhh
        ' Math.Floor keeps the scaled font size whole. For example, size 14 with Verhh 0.75 gives
        ' 10.5, which becomes 10.
        Grootte = Math.Floor(KLVrij.Font.Size * Spelers.Verhh)
        F = New Font(KLVrij.Font.Name, Grootte, FontStyle.Regular)
        ' Afstand is the vertical gap between rows. Gaps of two Afstand set off the second block
        ' of rows and the Sets row, and gaps of half an Afstand place the rows under Sets.
        Afstand = 10 * Spelers.Verhh
        ' The first row sets the column grid used by every other row. With Verhh = 1, the columns
        ' run 10–270, 285–545, 560–820, 835–915 for the numeric control, 930–1160, 1175–1360 and
        ' 1375–1420 for the square toggle.
        With KLVrij
            .Top = Afstand
            .Left = 10 * Spelers.Verhh
            .Height = 45 * Spelers.Verhh
            .Width = 260 * Spelers.Verhh
            .Font = F
        End With
        With KLMaxVrij
            .Top = KLVrij.Top
            ' Each column starts 15 units (times Verhh) right of the previous control's Right, so
            ' resizing any column shifts every column after it.
            .Left = KLVrij.Right + 15 * Spelers.Verhh
            .Height = KLVrij.Height
            .Width = 260 * Spelers.Verhh
            .Font = F
        End With
        With KLVrijTSP
            .Top = KLVrij.Top
            .Left = KLMaxVrij.Right + 15 * Spelers.Verhh
            .Height = KLVrij.Height
            .Width = 260 * Spelers.Verhh
            .Font = F
        End With
        With KLNumVrij
            .Left = KLVrijTSP.Right + 15 * Spelers.Verhh
            .Width = 80 * Spelers.Verhh
            .Height = KLVrij.Height
            .Font = F
            ' The numeric control is centred vertically on the row, using its actual Height after
            ' the font is applied. For example, a 45-high row with a 30-high control gives
            ' (45−30)/2 = 7.5, which rounds to an offset of 8 when assigned to the integer Top.
            .Top = KLVrij.Top + (KLVrij.Height - KLNumVrij.Height) / 2
        End With
        With Off1
            .Left = KLNumVrij.Right + 15 * Spelers.Verhh
            .Width = 230 * Spelers.Verhh
            .Height = KLVrij.Height
            .Font = F
            .Top = KLVrij.Top
        End With
        With ShotL1
            .Left = Off1.Right + 15 * Spelers.Verhh
            .Width = 185 * Spelers.Verhh
            .Height = KLVrij.Height
            .Font = F
            .Top = KLVrij.Top
        End With
        With ShotOn1
            .Left = ShotL1.Right + 15 * Spelers.Verhh
            .Top = KLVrij.Top
            ' The toggle picture box is a square as wide as it is high, using the row height.
            .Width = KLVrij.Height
            .Height = KLVrij.Height
        End With
        ' Each later row stacks under the one above at Bottom + Afstand and copies its Left and
        ' Width from the matching row-one control. To move a column, change row one only.
        With KLBand
            .Top = KLVrij.Bottom + Afstand
            .Left = KLVrij.Left
            .Height = KLVrij.Height
            .Width = KLVrij.Width
            .Font = F
        End With
        With KLMaxBand
            .Top = KLBand.Top
            .Left = KLMaxVrij.Left
            .Height = KLVrij.Height
            .Width = KLMaxVrij.Width
            .Font = F
        End With
        With KLBandTSP
            .Top = KLBand.Top
            .Left = KLVrijTSP.Left
            .Height = KLVrij.Height
            .Width = KLVrijTSP.Width
            .Font = F
        End With
        With KLNumBand
            .Left = KLNumVrij.Left
            .Width = KLNumVrij.Width
            .Font = F
            ' The numeric controls below are centred the same way as in row one. Later rows use
            ' the KLVrij and KLNumVrij heights, which holds only while all rows keep the same
            ' height.
            .Top = KLBand.Top + (KLBand.Height - KLNumBand.Height) / 2
        End With
        With Off2
            .Left = Off1.Left
            .Width = Off1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = KLBand.Top
        End With
        With ShotL2
            .Left = ShotL1.Left
            .Width = ShotL1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = KLBand.Top
        End With
        With ShotOn2
            .Left = ShotOn1.Left
            .Top = KLBand.Top
            .Width = KLVrij.Height
            .Height = KLVrij.Height
        End With
        With KLKader
            .Top = KLBand.Bottom + Afstand
            .Left = KLVrij.Left
            .Height = KLVrij.Height
            .Width = KLVrij.Width
            .Font = F
        End With
        With KLMaxKader
            .Top = KLKader.Top
            .Left = KLMaxVrij.Left
            .Height = KLVrij.Height
            .Width = KLMaxVrij.Width
            .Font = F
        End With
        With KLKaderTSP
            .Left = KLVrijTSP.Left
            .Width = KLVrijTSP.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = KLKader.Top
        End With
        With KLNumKader
            .Left = KLNumVrij.Left
            .Width = KLNumVrij.Width
            .Font = F
            .Top = KLKader.Top + (KLVrij.Height - KLNumVrij.Height) / 2
        End With
        With Off3
            .Left = Off1.Left
            .Width = Off1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = KLKader.Top
        End With
        With ShotL3
            .Left = ShotL1.Left
            .Width = ShotL1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = KLKader.Top
        End With
        With ShotOn3
            .Left = ShotOn1.Left
            .Top = KLKader.Top
            .Width = KLVrij.Height
            .Height = KLVrij.Height
        End With
        With KLDrieband
            .Top = KLKader.Bottom + Afstand
            .Left = KLVrij.Left
            .Height = KLVrij.Height
            .Width = KLVrij.Width
            .Font = F
        End With
        With KLMaxDrieband
            .Top = KLDrieband.Top
            .Left = KLMaxVrij.Left
            .Height = KLVrij.Height
            .Width = KLMaxVrij.Width
            .Font = F
        End With
        With KlDriebandTSP
            .Left = KLVrijTSP.Left
            .Width = KLVrijTSP.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = KLDrieband.Top
        End With
        With KLNumDrieband
            .Left = KLNumVrij.Left
            .Width = KLNumVrij.Width
            .Font = F
            .Top = KLDrieband.Top + (KLVrij.Height - KLNumVrij.Height) / 2
        End With
        With Off4
            .Left = Off1.Left
            .Width = Off1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = KLDrieband.Top
        End With
        With ShotL4
            .Left = ShotL1.Left
            .Width = ShotL1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = KLDrieband.Top
        End With
        With ShotOn4
            .Left = ShotOn1.Left
            .Top = KLDrieband.Top
            .Width = KLVrij.Height
            .Height = KLVrij.Height
        End With
        ' The extra gap of two Afstand separates this block of four rows from the first block.
        With MTVrij
            .Top = KLDrieband.Bottom + 2 * Afstand
            .Left = KLVrij.Left
            .Height = KLVrij.Height
            .Width = KLVrij.Width
            .Font = F
        End With
        With MTMaxVrij
            .Top = MTVrij.Top
            .Left = KLMaxVrij.Left
            .Height = KLVrij.Height
            .Width = KLMaxVrij.Width
            .Font = F
        End With
        With MTVrijTSP
            .Left = KLVrijTSP.Left
            .Width = KLVrijTSP.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = MTVrij.Top
        End With
        With MTNumVrij
            .Left = KLNumVrij.Left
            .Width = KLNumVrij.Width
            .Font = F
            .Top = MTVrij.Top + (KLVrij.Height - KLNumVrij.Height) / 2
        End With
        With Off5
            .Left = Off1.Left
            .Width = Off1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = MTVrij.Top
        End With
        With ShotL5
            .Left = ShotL1.Left
            .Width = ShotL1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = MTVrij.Top
        End With
        With ShotOn5
            .Left = ShotOn1.Left
            .Top = MTVrij.Top
            .Width = KLVrij.Height
            .Height = KLVrij.Height
        End With
        With MTBand
            .Top = MTVrij.Bottom + Afstand
            .Left = KLVrij.Left
            .Height = KLVrij.Height
            .Width = KLVrij.Width
            .Font = F
        End With
        With MTMaxBand
            .Top = MTBand.Top
            .Left = KLMaxVrij.Left
            .Height = KLVrij.Height
            .Width = KLMaxVrij.Width
            .Font = F
        End With
        With MTBandTSP
            .Left = KLVrijTSP.Left
            .Width = KLVrijTSP.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = MTBand.Top
        End With
        With MTNumBand
            .Left = KLNumVrij.Left
            .Width = KLNumVrij.Width
            .Font = F
            .Top = MTBand.Top + (KLVrij.Height - KLNumVrij.Height) / 2
        End With
        With Off6
            .Left = Off1.Left
            .Width = Off1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = MTBand.Top
        End With
        With ShotL6
            .Left = ShotL1.Left
            .Width = ShotL1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = MTBand.Top
        End With
        With ShotOn6
            .Left = ShotOn1.Left
            .Top = MTBand.Top
            .Width = KLVrij.Height
            .Height = KLVrij.Height
        End With
        With MTKader
            .Top = MTBand.Bottom + Afstand
            .Left = KLVrij.Left
            .Height = KLVrij.Height
            .Width = KLVrij.Width
            .Font = F
        End With
        With MTMaxKader
            .Top = MTKader.Top
            .Left = KLMaxVrij.Left
            .Height = KLVrij.Height
            .Width = KLMaxVrij.Width
            .Font = F
        End With
        With MTKaderTSP
            .Left = KLVrijTSP.Left
            .Width = KLVrijTSP.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = MTKader.Top
        End With
        With MTNumKader
            .Left = KLNumVrij.Left
            .Width = KLNumVrij.Width
            .Font = F
            .Top = MTKader.Top + (KLVrij.Height - KLNumVrij.Height) / 2
        End With
        With Off7
            .Left = Off1.Left
            .Width = Off1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = MTKader.Top
        End With
        With ShotL7
            .Left = ShotL1.Left
            .Width = ShotL1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = MTKader.Top
        End With
        With ShotOn7
            .Left = ShotOn1.Left
            .Top = MTKader.Top
            .Width = KLVrij.Height
            .Height = KLVrij.Height
        End With
        With MTDrieband
            .Top = MTKader.Bottom + Afstand
            .Left = KLVrij.Left
            .Height = KLVrij.Height
            .Width = KLVrij.Width
            .Font = F
        End With
        With MTMaxDrieband
            .Top = MTDrieband.Top
            .Left = KLMaxVrij.Left
            .Height = KLVrij.Height
            .Width = KLMaxVrij.Width
            .Font = F
        End With
        With MTDriebandTSP
            .Left = KLVrijTSP.Left
            .Width = KLVrijTSP.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = MTDrieband.Top
        End With
        With MTNumDrieband
            .Left = KLNumVrij.Left
            .Width = KLNumVrij.Width
            .Font = F
            .Top = MTDrieband.Top + (KLVrij.Height - KLNumVrij.Height) / 2
        End With
        With Off8
            .Left = Off1.Left
            .Width = Off1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = MTDrieband.Top
        End With
        With ShotL8
            .Left = ShotL1.Left
            .Width = ShotL1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = MTDrieband.Top
        End With
        With ShotOn8
            .Left = ShotOn1.Left
            .Top = MTDrieband.Top
            .Width = KLVrij.Height
            .Height = KLVrij.Height
        End With
        With Sets
            ' The Sets row is placed under the last list row, again with a double gap.
            .Top = MTMaxDrieband.Bottom + 2 * Afstand
            .Left = KLVrij.Left
            .Height = KLVrij.Height
            .Width = KLVrij.Width
            .Font = F
        End With
        With SetsMax
            .Top = Sets.Top
            .Left = KLMaxVrij.Left
            .Height = KLVrij.Height
            .Width = KLMaxVrij.Width
            .Font = F
        End With
        With SetsMaxTSP
            .Left = KLVrijTSP.Left
            .Width = KLVrijTSP.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = Sets.Top
        End With
        With SetsNumBRT
            .Left = KLNumVrij.Left
            .Width = KLNumVrij.Width
            .Font = F
            .Top = Sets.Top + (KLVrij.Height - KLNumVrij.Height) / 2
        End With
        With OffS
            .Left = Off1.Left
            .Width = Off1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = Sets.Top
        End With
        With ShotL10
            .Left = ShotL1.Left
            .Width = ShotL1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = Sets.Top
        End With
        With ShotOn10
            .Left = ShotOn1.Left
            .Top = Sets.Top
            .Width = KLVrij.Height
            .Height = KLVrij.Height
        End With
        ' SetsAant, BalWisselL and OngelijkeB share one line under the Sets row, placed half an
        ' Afstand lower.
        With SetsAant
            .Left = KLNumVrij.Left
            .Width = 183 * Spelers.Verhh
            .Height = KLVrij.Height
            .Font = F
            .Top = Sets.Bottom + Afstand / 2
        End With
        With BalWisselL
            .Left = SetsMax.Left
            .Width = 480 * Spelers.Verhh
            .Height = KLVrij.Height
            .Font = F
            .Top = SetsAant.Top
        End With
        With Balwissel
            .Width = ShotOn1.Width
            ' Balwissel is right-aligned, so its right edge lines up with the right edge of the
            ' third column.
            .Left = SetsMaxTSP.Right - Balwissel.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = SetsAant.Top

        End With
        With SetsNumAant
            .Width = 60 * Spelers.Verhh
            .Font = F
            .Top = SetsAant.Top + (KLVrij.Height - KLNumVrij.Height) / 2
            ' SetsNumAant sits just right of SetsAant, and OngelijkeB then starts just right of
            ' SetsNumAant. Changing the width of either one moves OngelijkeB.
            .Left = SetsAant.Right + Afstand
        End With
        With OngelijkeB
            .Left = SetsNumAant.Right + Afstand
            ' OngelijkeB stretches from its left edge to the right edge of the ShotL column, so
            ' its width depends on where SetsNumAant ends.
            .Width = ShotL1.Right - .Left
            .Height = KLVrij.Height
            .Font = F
            .Top = Sets.Bottom + Afstand / 2
        End With
        With Ongelijk
            .Left = ShotOn1.Left
            .Top = OngelijkeB.Top
            .Width = KLVrij.Height
            ' The Ongelijk toggle is made square by copying its own width into its height.
            .Height = .Width

        End With
        With Andere
            .Top = OngelijkeB.Bottom + Afstand * 2
            .Left = KLVrij.Left
            .Height = KLVrij.Height
            .Width = KLVrij.Width
            .Font = F
            ' The caption is set before the font-fitting loop below, because that loop measures
            ' this text.
            .Text = Spelers.AndereLijstNaam
        End With
        ' The measurement starts from the common row font F, copied here from MTDrieband.
        TextlengteTest.Font = MTDrieband.Font
        TextlengteTest.Text = Andere.Text
        ' The loop lowers the font size one point at a time until the measured text fits inside
        ' Andere. It can only stop if TextlengteTest's width changes with its font and text.
        Do Until TextlengteTest.Width <= Andere.Width
            TextlengteTest.Font = New Font(Andere.Font.Name, TextlengteTest.Font.Size - 1, FontStyle.Regular)
        Loop
        ' Andere alone gets the shrunken font. The other controls in its row keep F.
        Andere.Font = TextlengteTest.Font
        With AndereMax
            .Top = Andere.Top
            .Left = KLMaxVrij.Left
            .Height = KLVrij.Height
            .Width = KLMaxVrij.Width
            .Font = F
        End With
        With AndereTSP
            .Left = KLVrijTSP.Left
            .Width = KLVrijTSP.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = Andere.Top
        End With
        With AndereNum
            .Left = KLNumVrij.Left
            .Width = KLNumVrij.Width
            .Font = F
            .Top = Andere.Top + (KLVrij.Height - KLNumVrij.Height) / 2
        End With
        With Off9
            .Left = Off1.Left
            .Width = Off1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = Andere.Top
        End With
        With ShotL9
            .Left = ShotL1.Left
            .Width = ShotL1.Width
            .Height = KLVrij.Height
            .Font = F
            .Top = Andere.Top
        End With
        With ShotOn9
            .Left = ShotOn1.Left
            .Top = Andere.Top
            .Width = KLVrij.Height
            .Height = KLVrij.Height
        End With
        With EditListName
            .Left = KLVrij.Left
            .Top = Andere.Bottom + Afstand / 2
            .Width = KLVrij.Width
            .Height = KLVrij.Height
            ' This font is 45% of the box height, not the shared font F. For example, a height of
            ' 45 gives a 20.25-point font.
            .Font = New Font(EditListName.Font.Name, EditListName.Height * 0.45)
        End With
        With BelBij5
            .Left = AndereMax.Left
            .Width = AndereMax.Width
            .Top = EditListName.Top
            .Height = AndereTSP.Height
            .Font = F
        End With

        ' The Sluiten button spans the whole grid, from the first column's left edge to the right
        ' edge of the last toggle.
        With Sluiten
            .Top = EditListName.Bottom + 21 * Spelers.Verhh
            .Left = KLVrij.Left
            .Width = ShotOn1.Right - KLVrij.Left
            .Height = 49 * Spelers.Verhh
            .Font = F
        End With
        ' The final form size comes from the laid-out controls. With Verhh = 1, the width is 1420
        ' + 10 = 1430.
        Me.Width = ShotOn1.Right + Afstand
        Me.Height = Sluiten.Bottom + 21 * Spelers.Verhh
        ' The form is centred on the screen size in Spelers.ResH and Spelers.ResV. For example,
        ' 1920 wide with a 1430-wide form gives Left = 245.
        Me.Left = Spelers.ResH / 2 - Me.Width / 2
        Me.Top = Spelers.ResV / 2 - Me.Height / 2


        ' setMax is cleared for indexes 0 to 10 first, because the reading code below only ever
        ' sets entries to True.
        For i = 0 To 10
            setMax(i) = False
        Next
        ' The mouse pointer is moved to the centre of the screen, which is also where the form has
        ' just been placed.
        SetCursorPos(Spelers.ResH / 2, Spelers.ResV / 2)
        VVV = ""
        VVI = ""

        ' Without a saved file, the Else branch applies the defaults.
        If File.Exists(Spelers.SettingMap + "LastList.dat") Then
            Using LaatsteLijst As New StreamReader(Spelers.SettingMap + "LastList.dat")
                VVV = LaatsteLijst.ReadLine
                ' A first line of "ListVersion-1" marks the newer format, which has 10 entries per
                ' group plus the sets fields. Any other first line is taken as the list type of
                ' the older 9-entry format.
                If VVV = "ListVersion-1" Then
                    ' For list number 9, the saved list type is read and discarded, so the reader
                    ' stays aligned with the lines that follow.
                    If Spelers.LijstNummer = 9 Then
                        Speeltype = "Andere"
                        LaatsteLijst.ReadLine()
                    Else
                        Speeltype = LaatsteLijst.ReadLine
                    End If
                    ' Val turns each line into a number, and text that is not numeric gives 0. For
                    ' example, "25" gives 25 and "abc" gives 0.
                    For i = 1 To 10
                        VVI = LaatsteLijst.ReadLine() : MaximumBeurten(i) = Val(VVI)
                    Next i
                    ' The number of sets is read before the Ongelijk line. Values below 2 are
                    ' later forced to 1.
                    TeSpelenSets = Val(LaatsteLijst.ReadLine)

                    ' Only the text "Ongelijk" (in any case) switches this on. Any other text
                    ' leaves OngelijkeBrt as it was.
                    VVI = LaatsteLijst.ReadLine()   'ongelijkebrt
                    If VVI = "Ongelijk" Then
                        OngelijkeBrt = True
                    End If
                    ' Each "MAX" line marks that list for maximum mode. Any other text leaves its
                    ' entry False after the reset above.
                    For i = 1 To 10
                        VVI = LaatsteLijst.ReadLine() : If VVI = "MAX" Then setMax(i) = True
                    Next i
                    ' The Ongelijk option is kept only when the Sets list (index 10) is in MAX
                    ' mode.
                    If Not setMax(10) And OngelijkeBrt Then OngelijkeBrt = False
                    For i = 1 To 10
                        ' For the list matching Spelers.LijstNummer, the shot-timer setting comes
                        ' from Spelers.MeetAfstoottijd, not from the file. Its line is still read
                        ' so that the lines after it stay in step.
                        If i = Spelers.LijstNummer Then
                            SetShotTimer(i) = Spelers.MeetAfstoottijd
                            LaatsteLijst.ReadLine()
                        Else
                            VVI = LaatsteLijst.ReadLine() : If VVI = "ShOn" Then SetShotTimer(i) = True
                        End If
                    Next i
                    ' The colour line (Balkleur-On/Off) comes before the bell line.
                    LaatsteLijst.ReadLine()
                    ' "BelOn5" selects the bell at 5 remaining. Every other value, including a
                    ' missing line, selects the bell at 3.
                    VVI = LaatsteLijst.ReadLine()
                    If VVI = "BelOn5" Then
                        Bel5 = True
                        BelBij5.Text = "Bel bij nog 5"
                    Else
                        Bel5 = False
                        BelBij5.Text = "Bel bij nog 3"
                    End If

                Else
                    ' In the older format, the first line already read is the list type, unless
                    ' Spelers.LijstIsAndere sends Spelers.LaatsteWedstrijdLijst instead.
                    If Spelers.LijstIsAndere Then
                        Speeltype = Spelers.LaatsteWedstrijdLijst
                    Else
                        Speeltype = VVV
                    End If
                    ' The older format holds only entries 1 to 9. It has no sets count, Ongelijk
                    ' line or colour line, so the reads below run in that order.
                    For i = 1 To 9
                        VVI = LaatsteLijst.ReadLine() : MaximumBeurten(i) = Val(VVI)
                    Next i
                    For i = 1 To 9
                        VVI = LaatsteLijst.ReadLine() : If VVI = "MAX" Then setMax(i) = True
                    Next i
                    For i = 1 To 9
                        If i = Spelers.LijstNummer Then
                            SetShotTimer(i) = Spelers.MeetAfstoottijd
                            LaatsteLijst.ReadLine()
                        Else
                            VVI = LaatsteLijst.ReadLine() : If VVI = "ShOn" Then SetShotTimer(i) = True
                        End If
                    Next i
                    VVI = LaatsteLijst.ReadLine()
                    If VVI = "BelOn5" Then
                        Bel5 = True
                        BelBij5.Text = "Bel bij nog 5"
                    Else
                        Bel5 = False
                        BelBij5.Text = "Bel bij nog 3"
                    End If
                    ' The fields missing from the older format get fixed values: 3 sets and
                    ' Ongelijk switched on.
                    TeSpelenSets = 3
                    OngelijkeBrt = True
                    setMax(10) = True    'in oude lijst staat alleen Max bij juist
                End If
            End Using
            ' Stored counts above 99 are limited to 99 before they reach the numeric controls. For
            ' example, 150 becomes 99.
            For i = 0 To 10
                If MaximumBeurten(i) > 99 Then MaximumBeurten(i) = 99
            Next i
            ' Entries 1 to 10 map in order onto the ten numeric controls, from the first block
            ' through AndereNum to SetsNumBRT.
            KLNumVrij.Value = MaximumBeurten(1)
            KLNumBand.Value = MaximumBeurten(2)
            KLNumKader.Value = MaximumBeurten(3)
            KLNumDrieband.Value = MaximumBeurten(4)
            MTNumVrij.Value = MaximumBeurten(5)
            MTNumBand.Value = MaximumBeurten(6)
            MTNumKader.Value = MaximumBeurten(7)
            MTNumDrieband.Value = MaximumBeurten(8)
            AndereNum.Value = MaximumBeurten(9)
            SetsNumBRT.Value = MaximumBeurten(10)
            ' A sets count of 0 or below, or a non-numeric line, becomes 1. For example, 0 gives
            ' 1, while 3 stays 3.
            If TeSpelenSets < 2 Then TeSpelenSets = 1
            SetsNumAant.Value = TeSpelenSets
        Else
            ' These are the first-run defaults: every list in MAX mode, shot timers off, the
            ' KLVrijspel list, counts at 0 and 3 sets.
            For i = 1 To 10
                setMax(i) = True
                SetShotTimer(i) = False
            Next i
            Speeltype = "KLVrijspel"
            KLNumVrij.Value = 0
            KLNumBand.Value = 0
            KLNumKader.Value = 0
            KLNumDrieband.Value = 0
            MTNumVrij.Value = 0
            MTNumBand.Value = 0
            MTNumKader.Value = 0
            MTNumDrieband.Value = 0
            AndereNum.Value = 0
            SetsNumBRT.Value = 0
            SetsNumAant.Value = 3
            OngelijkeBrt = True
        End If

        ' The Uit picture is set when the timer is off, or when it is on and Spelers.MultiInput is
        ' set. When the timer is on without MultiInput, the picture is left as it was.
        If SetShotTimer(1) Then If Spelers.MultiInput Then ShotOn1.Image = My.Resources.Uit Else Else ShotOn1.Image = My.Resources.Uit
        ' The bell button is yellow only for list number 9.
        If Spelers.LijstNummer = 9 Then
            BelBij5.BackColor = Color.Yellow
        Else
            BelBij5.BackColor = Color.LightCyan
        End If
        If SetShotTimer(2) Then If Spelers.MultiInput Then ShotOn2.Image = My.Resources.Uit Else Else ShotOn2.Image = My.Resources.Uit
        If SetShotTimer(3) Then If Spelers.MultiInput Then ShotOn3.Image = My.Resources.Uit Else Else ShotOn3.Image = My.Resources.Uit
        If SetShotTimer(4) Then If Spelers.MultiInput Then ShotOn4.Image = My.Resources.Uit Else Else ShotOn4.Image = My.Resources.Uit
        If SetShotTimer(5) Then If Spelers.MultiInput Then ShotOn5.Image = My.Resources.Uit Else Else ShotOn5.Image = My.Resources.Uit
        If SetShotTimer(6) Then If Spelers.MultiInput Then ShotOn6.Image = My.Resources.Uit Else Else ShotOn6.Image = My.Resources.Uit
        If SetShotTimer(7) Then If Spelers.MultiInput Then ShotOn7.Image = My.Resources.Uit Else Else ShotOn7.Image = My.Resources.Uit
        If SetShotTimer(8) Then If Spelers.MultiInput Then ShotOn8.Image = My.Resources.Uit Else Else ShotOn8.Image = My.Resources.Uit
        If SetShotTimer(9) Then If Spelers.MultiInput Then ShotOn9.Image = My.Resources.Uit Else Else ShotOn9.Image = My.Resources.Uit
        If SetShotTimer(10) Then If Spelers.MultiInput Then ShotOn10.Image = My.Resources.Uit Else Else ShotOn10.Image = My.Resources.Uit
        ' The ball-change toggle shows a tick only when Setbalkleur is set.
        If Setbalkleur Then Balwissel.Image = My.Resources.Vinkje Else Balwissel.Image = My.Resources.Uit
        ' Ongelijk starts unticked and pale. Only the Sets case below can tick it.
        Ongelijk.Image = My.Resources.Uit
        OngelijkeB.BackColor = Color.LightCyan
        ' Only the row for the current Speeltype is made active: its numeric control is enabled,
        ' its controls turn yellow, Spelers.Lijst and Sel are set, and the row gets focus. If
        ' Speeltype matches no case, no row is highlighted.
        Select Case Speeltype
            Case "Sets"
                SelectedNr = 10
                If OngelijkeBrt Then Ongelijk.Image = My.Resources.Vinkje : OngelijkeB.BackColor = Color.Yellow Else Ongelijk.Image = My.Resources.Uit : OngelijkeB.BackColor = Color.LightCyan
                SetsNumBRT.Enabled = True : SetsNumAant.Enabled = True
                SetsNumBRT.BackColor = Color.Yellow : SetsNumAant.BackColor = Color.Yellow

                Spelers.Lijst = "Sets"
                Sets.BackColor = Color.Yellow
                ShotL10.BackColor = Color.Yellow
                SetsAant.BackColor = Color.Yellow
                ' Spelers.SetTSPBRT is the opposite of setMax for the chosen list, and either the
                ' Max column or the TSP column is highlighted to match. Every case below follows
                ' the same rule.
                If setMax(10) Then Spelers.SetTSPBRT = False : SetsMax.BackColor = Color.Yellow Else Spelers.SetTSPBRT = True : SetsMaxTSP.BackColor = Color.Yellow
                If Setbalkleur Then Balwissel.Image = My.Resources.Vinkje : BalWisselL.BackColor = Color.Yellow Else Balwissel.Image = My.Resources.Uit : BalWisselL.BackColor = Color.LightCyan
                Sel = 10
                Sets.Select()
            Case "KLVrijspel"
                SelectedNr = 1
                KLNumVrij.Enabled = True : KLNumVrij.BackColor = Color.Yellow
                Spelers.Lijst = "KLVrijspel"
                KLVrij.BackColor = Color.Yellow
                ShotL1.BackColor = Color.Yellow
                If setMax(1) Then Spelers.SetTSPBRT = False : KLMaxVrij.BackColor = Color.Yellow Else Spelers.SetTSPBRT = True : KLVrijTSP.BackColor = Color.Yellow
                Sel = 1
                KLVrij.Select()
            Case "KLBand"
                SelectedNr = 2
                KLNumBand.Enabled = True : KLNumBand.BackColor = Color.Yellow
                Spelers.Lijst = "KLBand"
                KLBand.BackColor = Color.Yellow
                ShotL2.BackColor = Color.Yellow
                If setMax(2) Then Spelers.SetTSPBRT = False : KLMaxBand.BackColor = Color.Yellow Else Spelers.SetTSPBRT = True : KLBandTSP.BackColor = Color.Yellow
                Sel = 2
                KLBand.Select()
            Case "KLKader"
                SelectedNr = 3
                KLNumKader.Enabled = True : KLNumKader.BackColor = Color.Yellow
                Spelers.Lijst = "KLKader"
                KLKader.BackColor = Color.Yellow
                ShotL3.BackColor = Color.Yellow
                If setMax(3) Then Spelers.SetTSPBRT = False : KLMaxKader.BackColor = Color.Yellow Else Spelers.SetTSPBRT = True : KLKaderTSP.BackColor = Color.Yellow
                Sel = 3
                KLKader.Select()
            Case "KLDrieband"
                SelectedNr = 4
                KLNumDrieband.Enabled = True : KLNumDrieband.BackColor = Color.Yellow
                Spelers.Lijst = "KLDrieband"
                KLDrieband.BackColor = Color.Yellow
                ShotL4.BackColor = Color.Yellow
                If setMax(4) Then Spelers.SetTSPBRT = False : KLMaxDrieband.BackColor = Color.Yellow Else Spelers.SetTSPBRT = True : KlDriebandTSP.BackColor = Color.Yellow
                Sel = 4
                KLDrieband.Select()
            Case "MTVrijspel"
                SelectedNr = 5
                MTNumVrij.Enabled = True : MTNumVrij.BackColor = Color.Yellow
                Spelers.Lijst = "MTVrijspel"
                MTVrij.BackColor = Color.Yellow
                ShotL5.BackColor = Color.Yellow
                If setMax(5) Then Spelers.SetTSPBRT = False : MTMaxVrij.BackColor = Color.Yellow Else Spelers.SetTSPBRT = True : MTVrijTSP.BackColor = Color.Yellow
                Sel = 5
                MTVrij.Select()
            Case "MTBand"
                SelectedNr = 6
                MTNumBand.Enabled = True : MTNumBand.BackColor = Color.Yellow
                Spelers.Lijst = "MTBand"
                MTBand.BackColor = Color.Yellow
                ShotL6.BackColor = Color.Yellow
                If setMax(6) Then Spelers.SetTSPBRT = False : MTMaxBand.BackColor = Color.Yellow Else Spelers.SetTSPBRT = True : MTBandTSP.BackColor = Color.Yellow
                Sel = 6
                MTBand.Select()
            Case "MTKader"
                SelectedNr = 7
                MTNumKader.Enabled = True : MTNumKader.BackColor = Color.Yellow
                Spelers.Lijst = "MTKader"
                MTKader.BackColor = Color.Yellow
                ShotL7.BackColor = Color.Yellow
                If setMax(7) Then Spelers.SetTSPBRT = False : MTMaxKader.BackColor = Color.Yellow Else Spelers.SetTSPBRT = True : MTKaderTSP.BackColor = Color.Yellow
                Sel = 7
                MTKader.Select()
            Case "MTDrieband"
                SelectedNr = 8
                MTNumDrieband.Enabled = True : MTNumDrieband.BackColor = Color.Yellow
                Spelers.Lijst = "MTDrieband"
                MTDrieband.BackColor = Color.Yellow
                ShotL8.BackColor = Color.Yellow
                If setMax(8) Then Spelers.SetTSPBRT = False : MTMaxDrieband.BackColor = Color.Yellow Else Spelers.SetTSPBRT = True : MTDriebandTSP.BackColor = Color.Yellow
                Sel = 8
                MTDrieband.Select()
            ' For the Andere list, the caption is set again, and the bell text also depends on the
            ' mode and on Spelers.BellOn.
            Case "Andere"
                SelectedNr = 9
                AndereNum.Enabled = True : AndereNum.BackColor = Color.Yellow
                Andere.Text = Spelers.AndereLijstNaam
                Spelers.Lijst = "Andere"
                ShotL9.BackColor = Color.Yellow
                Andere.BackColor = Color.Yellow
                If setMax(9) Then
                    Spelers.SetTSPBRT = False : AndereMax.BackColor = Color.Yellow
                ElseIf Not Spelers.BellOn Then
                    BelBij5.Text = "Bel staat uit"
                    BelBij5.BackColor = Color.LightGray
                    Spelers.SetTSPBRT = True : AndereTSP.BackColor = Color.Yellow
                Else
                    ' If not in MAX mode and the bell is on, the button is greyed only when a
                    ' count above 0 is set. Otherwise it keeps the text chosen from the file.
                    If AndereNum.Value > 0 Then
                        BelBij5.Text = "Bel uitgeschakeld"
                        BelBij5.BackColor = Color.LightGray
                    End If
                    Spelers.SetTSPBRT = True : AndereTSP.BackColor = Color.Yellow
                End If
                EditListName.BackColor = Color.Yellow
                Sel = 9
                Andere.Select()
        End Select

        ' Switching TopMost on and back off, with DoEvents in between, brings the form to the
        ' front without keeping it above other windows.
        TopMost = True : Application.DoEvents() : TopMost = False
        Cursor = Spelers.cur
        Application.DoEvents()
        ' Spelers.ShowCursor(-1) is called repeatedly until the value it returns, stored in
        ' MouseStatus, is 0 or more, which makes the pointer visible.
        Do Until Spelers.MouseStatus >= 0
            Spelers.MouseStatus = Spelers.ShowCursor(-1)
        Loop
        ' The blink timer starts only after all controls and fields are set, so its first tick
        ' sees the final state.
        KnipperTimer.Start()
    End Sub
End Class
