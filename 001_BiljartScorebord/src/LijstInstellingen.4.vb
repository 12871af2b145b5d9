' Applies the discipline chosen in the list-settings dialog to the shared state on Spelers, and
' saves every dialog value so it can be restored later. CloseSettings branches on Sel (1–10). Each
' branch copies that discipline's turn limit, label text, storage subfolder and data file into
' Spelers, and adjusts the turn-limit mode and shot-timer flags as it goes. It then rewrites
' LastList.dat in a fixed 36-line order that covers all ten disciplines, not only the chosen one.
' Only after that file is closed does it call Spelers.Laadlijst and resetLijst, close the form and
' run CheckDoubleNames.
Imports System.IO
Partial Public Class LijstInstellingen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every case sets the same group of Spelers members (board flag, used flag, list names, turn
    ''' maximum, label, kind name, timer flags, list number, folder and data file). A new case must
    ''' set all of them too, or values from the previously chosen discipline stay in place.
    ''' </summary>
    Private Sub CloseSettings()
        ' Ring5 is cleared first. Only cases 1 and 5 set it True and case 9 copies Bel5, so every
        ' other discipline ends with it False. A Sel outside 1–10 also ends with it False.
        Spelers.Ring5 = False
        ' BelOn5 and Kleurwissel are copied whatever discipline is chosen.
        Spelers.BelOn5 = Bel5
        Spelers.Kleurwissel = Setbalkleur

        ' If Sel is outside 1–10, no case runs. Speeltype then keeps its earlier value, and that
        ' value is still written to LastList.dat below.
        Select Case Sel
            Case 1
                ' SetTSPBRT is recorded for this discipline before the zero-limit check further
                ' down can force it to False. The board entry therefore keeps the mode that was
                ' active on entry, even when the limit is 0.
                Spelers.SELTSPBoard(1) = Spelers.SetTSPBRT
                Spelers.UsedDisiplines(1) = True
                Spelers.Ring5 = True
                Speeltype = "KLVrijspel"
                Spelers.Lijst = "KLVrijspel"
                ' CInt converts the decimal control value. A value of 0 means no turn limit, as
                ' the label branch and the setMax step below show.
                Spelers.BeurtenMaximum = CInt(KLNumVrij.Value)
                Spelers.Onderdeel = "Kleine tafel Vrijspel"
                ' Label text by example: 0 gives the plain name and 1 uses the singular "beurt".
                ' For 25 with SetTSPBRT True, the result is "Kleine tafel Vrijspel " & Str(25) & "
                ' beurten". Str puts a space before non-negative numbers, so two spaces precede
                ' 25. When SetTSPBRT is False, "Max" is inserted.
                If KLNumVrij.Value = 0 Then
                    Spelers.CurrentList.Text = "Kleine tafel Vrijspel"
                ElseIf KLNumVrij.Value = 1 Then
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Kleine tafel Vrijspel 1 beurt"
                    Else
                        Spelers.CurrentList.Text = "Kleine tafel Vrijspel Max 1 beurt"

                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Kleine tafel Vrijspel " & Str(KLNumVrij.Value) & " beurten"
                    Else
                        Spelers.CurrentList.Text = "Kleine tafel Vrijspel Max " & Str(KLNumVrij.Value) & " beurten"
                    End If
                End If
                Spelers.SpelsoortNaam = "Klein-Vrijspel"
                ' A limit of 0 marks this discipline as MAX and turns SetTSPBRT off. A non-zero
                ' limit leaves setMax(1) as it was, because this method never sets it back to
                ' False.
                If KLNumVrij.Value = 0 Then
                    setMax(1) = True
                    Spelers.SetTSPBRT = False
                End If
                ' When the shot timer is on for this discipline, MultiInput is turned off. When it
                ' is off, only MeetAfstoottijd is cleared and MultiInput is left untouched.
                If SetShotTimer(1) = True Then
                    Spelers.MultiInput = False
                    Spelers.MeetAfstoottijd = True
                Else : Spelers.MeetAfstoottijd = False
                End If
                ' LijstNummer always equals the case number, and so equals Sel.
                Spelers.LijstNummer = 1
                ' The subfolder name is appended directly to WedstrijdOpslagMap, and the file name
                ' to SettingMap. Both base paths must therefore already end with a path separator
                ' for the results to land inside them.
                Spelers.WedstrijdOpslagSubMap = Spelers.WedstrijdOpslagMap + "Klein-Vrijspel\"
                Spelers.GegevensOpslagBestand = Spelers.SettingMap + "Klein-Vrijspel.dat"

            ' Same sequence as case 1, for the small-table band discipline. Ring5 stays False
            ' here.
            Case 2
                Spelers.SELTSPBoard(2) = Spelers.SetTSPBRT
                Spelers.UsedDisiplines(2) = True
                Speeltype = "KLBand"
                Spelers.Lijst = "KLBand"
                Spelers.BeurtenMaximum = CInt(KLNumBand.Value)
                Spelers.Onderdeel = "Kleine tafel Band"
                ' Same label rules as case 1: 0, singular 1, or plural count with or without
                ' "Max".
                If KLNumBand.Value = 0 Then
                    Spelers.CurrentList.Text = "Kleine tafel Band"
                ElseIf KLNumBand.Value = 1 Then
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Kleine tafel Band 1 beurt"
                    Else
                        Spelers.CurrentList.Text = "Kleine tafel Band Max 1 beurt"

                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Kleine tafel Band " & Str(KLNumBand.Value) & " beurten"
                    Else
                        Spelers.CurrentList.Text = "Kleine tafel Band Max " & Str(KLNumBand.Value) & " beurten"
                    End If
                End If
                Spelers.SpelsoortNaam = "Klein-Band"
                ' Zero limit: setMax(2) becomes True and SetTSPBRT becomes False. Otherwise both
                ' keep their values.
                If KLNumBand.Value = 0 Then
                    setMax(2) = True
                    Spelers.SetTSPBRT = False
                End If
                ' The shot-timer choice for index 2 decides whether MultiInput is switched off.
                If SetShotTimer(2) = True Then
                    Spelers.MultiInput = False
                    Spelers.MeetAfstoottijd = True
                Else : Spelers.MeetAfstoottijd = False
                End If
                Spelers.LijstNummer = 2
                Spelers.WedstrijdOpslagSubMap = Spelers.WedstrijdOpslagMap + "Klein-Band\"
                Spelers.GegevensOpslagBestand = Spelers.SettingMap + "Klein-Band.dat"

            ' Same sequence as case 1, for the small-table kader discipline, without setting
            ' Ring5.
            Case 3
                Spelers.SELTSPBoard(3) = Spelers.SetTSPBRT
                Spelers.UsedDisiplines(3) = True
                Speeltype = "KLKader"
                Spelers.Lijst = "KLKader"
                Spelers.BeurtenMaximum = CInt(KLNumKader.Value)
                Spelers.Onderdeel = "Kleine tafel Kader"
                If KLNumKader.Value = 0 Then
                    Spelers.CurrentList.Text = "Kleine tafel Kader"
                ElseIf KLNumKader.Value = 1 Then
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Kleine tafel Kader 1 beurt"
                    Else
                        Spelers.CurrentList.Text = "Kleine tafel Kader Max 1 beurt"

                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Kleine tafel Kader " & Str(KLNumKader.Value) & " beurten"
                    Else
                        Spelers.CurrentList.Text = "Kleine tafel Kader Max " & Str(KLNumKader.Value) & " beurten"
                    End If
                End If
                Spelers.SpelsoortNaam = "Klein-Kader"
                ' Zero limit: setMax(3) becomes True and SetTSPBRT becomes False, after
                ' SELTSPBoard(3) has already kept the entry value.
                If KLNumKader.Value = 0 Then
                    setMax(3) = True
                    Spelers.SetTSPBRT = False
                End If
                If SetShotTimer(3) = True Then
                    Spelers.MultiInput = False
                    Spelers.MeetAfstoottijd = True
                Else : Spelers.MeetAfstoottijd = False
                End If
                Spelers.LijstNummer = 3
                Spelers.WedstrijdOpslagSubMap = Spelers.WedstrijdOpslagMap + "Klein-Kader\"
                Spelers.GegevensOpslagBestand = Spelers.SettingMap + "Klein-Kader.dat"

            ' Same sequence as case 1, for small-table three-cushion, without setting Ring5.
            Case 4
                Spelers.SELTSPBoard(4) = Spelers.SetTSPBRT
                Spelers.UsedDisiplines(4) = True
                Speeltype = "KLDrieband"
                Spelers.Lijst = "KLDrieband"
                Spelers.BeurtenMaximum = CInt(KLNumDrieband.Value)
                Spelers.Onderdeel = "Kleine tafel Drieband"
                If KLNumDrieband.Value = 0 Then
                    Spelers.CurrentList.Text = "Kleine tafel Drieband"
                ElseIf KLNumDrieband.Value = 1 Then
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Kleine tafel Drieband 1 beurt"
                    Else
                        Spelers.CurrentList.Text = "Kleine tafel Drieband Max 1 beurt"
                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Kleine tafel Drieband " & Str(KLNumDrieband.Value) & " beurten"
                    Else
                        Spelers.CurrentList.Text = "Kleine tafel Drieband Max " & Str(KLNumDrieband.Value) & " beurten"
                    End If
                End If
                Spelers.SpelsoortNaam = "Klein-Drieband"
                ' Zero limit: setMax(4) becomes True and SetTSPBRT becomes False.
                If KLNumDrieband.Value = 0 Then
                    setMax(4) = True
                    Spelers.SetTSPBRT = False
                End If
                If SetShotTimer(4) = True Then
                    Spelers.MultiInput = False
                    Spelers.MeetAfstoottijd = True
                Else : Spelers.MeetAfstoottijd = False
                End If
                Spelers.LijstNummer = 4
                Spelers.WedstrijdOpslagSubMap = Spelers.WedstrijdOpslagMap + "Klein-Drieband\"
                Spelers.GegevensOpslagBestand = Spelers.SettingMap + "Klein-Drieband.dat"

            ' Match-table free game. Like case 1, it sets Ring5 to True.
            Case 5
                Spelers.SELTSPBoard(5) = Spelers.SetTSPBRT
                Spelers.UsedDisiplines(5) = True
                Spelers.Ring5 = True
                Speeltype = "MTVrijspel"
                Spelers.Lijst = "MTVrijspel"
                Spelers.BeurtenMaximum = CInt(MTNumVrij.Value)
                Spelers.Onderdeel = "Matchtafel Vrijspel"
                If MTNumVrij.Value = 0 Then
                    Spelers.CurrentList.Text = "Matchtafel Vrijspel"
                ElseIf MTNumVrij.Value = 1 Then
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Matchtafel Vrijspel 1 beurt"
                    Else
                        Spelers.CurrentList.Text = "Matchtafel Vrijspel Max 1 beurt"
                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Matchtafel Vrijspel " & Str(MTNumVrij.Value) & " beurten"
                    Else
                        Spelers.CurrentList.Text = "Matchtafel Vrijspel Max " & Str(MTNumVrij.Value) & " beurten"
                    End If
                End If
                Spelers.SpelsoortNaam = "Matchtafel-Vrijspel"
                ' Zero limit: setMax(5) becomes True and SetTSPBRT becomes False.
                If MTNumVrij.Value = 0 Then
                    setMax(5) = True
                    Spelers.SetTSPBRT = False
                End If
                If SetShotTimer(5) = True Then
                    Spelers.MultiInput = False
                    Spelers.MeetAfstoottijd = True
                Else : Spelers.MeetAfstoottijd = False
                End If
                Spelers.LijstNummer = 5
                Spelers.WedstrijdOpslagSubMap = Spelers.WedstrijdOpslagMap + "Matchtafel-Vrijspel\"
                Spelers.GegevensOpslagBestand = Spelers.SettingMap + "Matchtafel-Vrijspel.dat"

            ' Match-table band, following the case 1 pattern with its own controls, folder and
            ' file names.
            Case 6
                Spelers.SELTSPBoard(6) = Spelers.SetTSPBRT
                Spelers.UsedDisiplines(6) = True
                Speeltype = "MTBand"
                Spelers.Lijst = "MTBand"
                Spelers.BeurtenMaximum = CInt(MTNumBand.Value)
                Spelers.Onderdeel = "Matchtafel Band"
                If MTNumBand.Value = 0 Then
                    Spelers.CurrentList.Text = "Matchtafel Band"
                ElseIf MTNumBand.Value = 1 Then
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Matchtafel Band 1 beurt"
                    Else
                        Spelers.CurrentList.Text = "Matchtafel Band Max 1 beurt"
                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Matchtafel Band " & Str(MTNumBand.Value) & " beurten"
                    Else
                        Spelers.CurrentList.Text = "Matchtafel Band Max " & Str(MTNumBand.Value) & " beurten"
                    End If
                End If
                Spelers.SpelsoortNaam = "Matchtafel-Band"
                ' Zero limit: setMax(6) becomes True and SetTSPBRT becomes False.
                If MTNumBand.Value = 0 Then
                    setMax(6) = True
                    Spelers.SetTSPBRT = False
                End If
                If SetShotTimer(6) = True Then
                    Spelers.MultiInput = False
                    Spelers.MeetAfstoottijd = True
                Else : Spelers.MeetAfstoottijd = False
                End If
                Spelers.LijstNummer = 6
                Spelers.WedstrijdOpslagSubMap = Spelers.WedstrijdOpslagMap + "Matchtafel-Band\"
                Spelers.GegevensOpslagBestand = Spelers.SettingMap + "Matchtafel-Band.dat"

            ' Match-table kader, following the case 1 pattern.
            Case 7
                Spelers.SELTSPBoard(7) = Spelers.SetTSPBRT
                Spelers.UsedDisiplines(7) = True
                Speeltype = "MTKader"
                Spelers.Lijst = "MTKader"
                Spelers.BeurtenMaximum = CInt(MTNumKader.Value)
                Spelers.Onderdeel = "Matchtafel Kader"
                If MTNumKader.Value = 0 Then
                    Spelers.CurrentList.Text = "Matchtafel Kader"
                ElseIf MTNumKader.Value = 1 Then
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Matchtafel Kader 1 beurt"
                    Else
                        Spelers.CurrentList.Text = "Matchtafel Kader Max 1 beurt"
                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Matchtafel Kader " & Str(MTNumKader.Value) & " beurten"
                    Else
                        Spelers.CurrentList.Text = "Matchtafel Kader Max " & Str(MTNumKader.Value) & " beurten"
                    End If
                End If
                Spelers.SpelsoortNaam = "Matchtafel-Kader"
                ' Zero limit: setMax(7) becomes True and SetTSPBRT becomes False.
                If MTNumKader.Value = 0 Then
                    setMax(7) = True
                    Spelers.SetTSPBRT = False
                End If
                If SetShotTimer(7) = True Then
                    Spelers.MultiInput = False
                    Spelers.MeetAfstoottijd = True
                Else : Spelers.MeetAfstoottijd = False
                End If
                Spelers.LijstNummer = 7
                Spelers.WedstrijdOpslagSubMap = Spelers.WedstrijdOpslagMap + "Matchtafel-Kader\"
                Spelers.GegevensOpslagBestand = Spelers.SettingMap + "Matchtafel-Kader.dat"

            ' Match-table three-cushion, following the case 1 pattern.
            Case 8
                Spelers.SELTSPBoard(8) = Spelers.SetTSPBRT
                Spelers.UsedDisiplines(8) = True
                Speeltype = "MTDrieband"
                Spelers.Lijst = "MTDrieband"
                Spelers.BeurtenMaximum = CInt(MTNumDrieband.Value)
                Spelers.Onderdeel = "Matchtafel Drieband"
                If MTNumDrieband.Value = 0 Then
                    Spelers.CurrentList.Text = "Matchtafel Drieband"
                ElseIf MTNumDrieband.Value = 1 Then
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Matchtafel Drieband 1 beurt"
                    Else
                        Spelers.CurrentList.Text = "Matchtafel Drieband Max 1 beurt"
                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = "Matchtafel Drieband " & Str(MTNumDrieband.Value) & " beurten"
                    Else
                        Spelers.CurrentList.Text = "Matchtafel Drieband Max " & Str(MTNumDrieband.Value) & " beurten"
                    End If
                End If
                Spelers.SpelsoortNaam = "Matchtafel-Drieband"
                ' Zero limit: setMax(8) becomes True and SetTSPBRT becomes False.
                If MTNumDrieband.Value = 0 Then
                    setMax(8) = True
                    Spelers.SetTSPBRT = False
                End If
                If SetShotTimer(8) = True Then
                    Spelers.MultiInput = False
                    Spelers.MeetAfstoottijd = True
                Else : Spelers.MeetAfstoottijd = False
                End If
                Spelers.LijstNummer = 8
                Spelers.WedstrijdOpslagSubMap = Spelers.WedstrijdOpslagMap + "Matchtafel-Drieband\"
                Spelers.GegevensOpslagBestand = Spelers.SettingMap + "Matchtafel-Drieband.dat"


            ' User-named discipline. Unlike the fixed cases, Ring5 follows the Bel5 setting
            ' instead of a constant.
            Case 9
                Spelers.SELTSPBoard(9) = Spelers.SetTSPBRT
                Spelers.Ring5 = Bel5
                Spelers.UsedDisiplines(9) = True
                Speeltype = "Andere"
                Spelers.Lijst = "Andere"
                Spelers.BeurtenMaximum = CInt(AndereNum.Value)
                ' AndereLijstNaam serves as the label, the kind name and the match subfolder name.
                ' It must therefore also be usable as a folder name.
                Spelers.Onderdeel = Spelers.AndereLijstNaam
                ' Labels are built the same way as in case 1, with AndereLijstNaam in place of a
                ' fixed name. For example, 30 turns with "Max" gives the name, then " Max ", then
                ' " 30", then " beurten".
                If AndereNum.Value = 0 Then
                    Spelers.CurrentList.Text = Spelers.AndereLijstNaam
                ElseIf AndereNum.Value = 1 Then
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = Spelers.AndereLijstNaam & " 1 beurt"
                    Else
                        Spelers.CurrentList.Text = Spelers.AndereLijstNaam & " Max 1 beurt"
                    End If
                Else
                    If Spelers.SetTSPBRT = True Then
                        Spelers.CurrentList.Text = Spelers.AndereLijstNaam & " " & Str(AndereNum.Value) & " beurten"
                    Else
                        Spelers.CurrentList.Text = Spelers.AndereLijstNaam & " Max " & Str(AndereNum.Value) & " beurten"
                    End If
                End If
                Spelers.SpelsoortNaam = Spelers.AndereLijstNaam
                ' Zero limit: setMax(9) becomes True and SetTSPBRT becomes False.
                If AndereNum.Value = 0 Then
                    setMax(9) = True
                    Spelers.SetTSPBRT = False
                End If
                If SetShotTimer(9) = True Then
                    Spelers.MultiInput = False
                    Spelers.MeetAfstoottijd = True
                Else : Spelers.MeetAfstoottijd = False
                End If
                Spelers.LijstNummer = 9
                Spelers.WedstrijdOpslagSubMap = Spelers.WedstrijdOpslagMap + Spelers.AndereLijstNaam + "\"
                ' The data file name is fixed, whatever AndereLijstNaam is. Renaming the
                ' discipline therefore keeps the same data file but switches to a different match
                ' subfolder.
                Spelers.GegevensOpslagBestand = Spelers.SettingMap + "Andere-spelsoort.dat"


            ' Sets play. The turn maximum comes from SetsNumBRT, and the number of sets comes from
            ' SetsNumAant.
            Case 10
                Spelers.SELTSPBoard(10) = Spelers.SetTSPBRT
                Spelers.UsedDisiplines(10) = True
                Speeltype = "Sets"
                Spelers.Lijst = "Sets"
                Spelers.BeurtenMaximum = CInt(SetsNumBRT.Value)
                ' A set count below 2 is written back to the control as 1, so 0 becomes 1. The
                ' corrected value is what gets stored below and written to LastList.dat.
                If SetsNumAant.Value < 2 Then SetsNumAant.Value = 1
                ' CByte throws OverflowException above 255, so the set-count control must stay
                ' within a byte's range.
                Spelers.AantalSets = CByte(SetsNumAant.Value)
                Spelers.Onderdeel = "Sets"
                ' With a single set, every inner branch gives the same text. Only OngelijkeBrt
                ' matters: True gives "Sets zonder nabeurt", False gives "Sets met nabeurt".
                If SetsNumAant.Value = 1 Then
                    If Spelers.SetTSPBRT = True Then
                        If SetsNumBRT.Value = 1 Then
                            If OngelijkeBrt Then
                                Spelers.CurrentList.Text = "Sets zonder nabeurt"
                            Else
                                Spelers.CurrentList.Text = "Sets met nabeurt"
                            End If
                        Else
                            If OngelijkeBrt Then
                                Spelers.CurrentList.Text = "Sets zonder nabeurt"
                            Else
                                Spelers.CurrentList.Text = "Sets met nabeurt"
                            End If
                        End If
                    Else
                        If OngelijkeBrt Then
                            Spelers.CurrentList.Text = "Sets zonder nabeurt"
                        Else
                            Spelers.CurrentList.Text = "Sets met nabeurt"
                        End If
                    End If
                Else
                    ' Multi-set labels join the Decimal value directly with &, so no leading space
                    ' is added. For example, 3 sets, limit 1, OngelijkeBrt True and SetTSPBRT True
                    ' give "3 Sets naar 1 beurt zonder nabeurt".
                    If SetsNumBRT.Value = 1 Then
                        If OngelijkeBrt Then
                            If Spelers.SetTSPBRT = True Then
                                Spelers.CurrentList.Text = SetsNumAant.Value & " Sets naar 1 beurt zonder nabeurt"
                            Else
                                Spelers.CurrentList.Text = SetsNumAant.Value & " Sets naar Max 1 beurt zonder nabeurt"
                            End If
                        Else
                            If Spelers.SetTSPBRT = True Then
                                Spelers.CurrentList.Text = SetsNumAant.Value & " Sets naar 1 beurt met nabeurt"
                            Else
                                Spelers.CurrentList.Text = SetsNumAant.Value & " Sets naar Max 1 beurt met nabeurt"
                            End If
                        End If
                    Else
                        ' Example with 3 sets and 20 turns: SetTSPBRT True and OngelijkeBrt False
                        ' give "3 Sets met nabeurt naar 20 beurten". OngelijkeBrt True gives "3
                        ' Sets zonder nabeurt - Max 20 beurten". A turn limit of 0 drops the turn
                        ' part entirely.
                        If Spelers.SetTSPBRT = True Then
                            If OngelijkeBrt Then
                                If SetsNumBRT.Value = 0 Then
                                    Spelers.CurrentList.Text = SetsNumAant.Value & " Sets zonder nabeurt"
                                Else
                                    Spelers.CurrentList.Text = SetsNumAant.Value & " Sets zonder nabeurt - Max " & SetsNumBRT.Value & " beurten"
                                End If
                            Else
                                If SetsNumBRT.Value = 0 Then
                                    Spelers.CurrentList.Text = SetsNumAant.Value & " Sets met nabeurt"
                                Else
                                    Spelers.CurrentList.Text = SetsNumAant.Value & " Sets met nabeurt naar " & SetsNumBRT.Value & " beurten"
                                End If
                            End If
                        Else
                            ' When SetTSPBRT is False, "- Max n beurten" is used for both nabeurt
                            ' choices, for example "3 Sets met nabeurt - Max 20 beurten".
                            If SetsNumBRT.Value = 0 Then
                                If OngelijkeBrt Then
                                    Spelers.CurrentList.Text = SetsNumAant.Value & " Sets zonder nabeurt"
                                Else
                                    Spelers.CurrentList.Text = SetsNumAant.Value & " Sets met nabeurt"
                                End If
                            Else
                                If OngelijkeBrt Then
                                    Spelers.CurrentList.Text = SetsNumAant.Value & " Sets zonder nabeurt - Max " & SetsNumBRT.Value & " beurten"
                                Else
                                    Spelers.CurrentList.Text = SetsNumAant.Value & " Sets met nabeurt - Max " & SetsNumBRT.Value & " beurten"
                                End If
                            End If
                        End If
                    End If
                End If
                Spelers.SpelsoortNaam = "Sets"
                ' OngelijkeBeurten is copied only for Sets. The check after End Select clears it
                ' for every other Sel.
                Spelers.OngelijkeBeurten = OngelijkeBrt
                ' The zero-limit test uses the turn limit, not the set count. Setting 0 turns
                ' switches Sets to MAX mode.
                If SetsNumBRT.Value = 0 Then
                    setMax(10) = True
                    Spelers.SetTSPBRT = False
                End If
                ' The shot timer for Sets follows the same rule as the other cases: on switches
                ' MultiInput off.
                If SetShotTimer(10) = True Then
                    Spelers.MultiInput = False
                    Spelers.MeetAfstoottijd = True
                Else : Spelers.MeetAfstoottijd = False
                End If
                Spelers.LijstNummer = 10
                Spelers.WedstrijdOpslagSubMap = Spelers.WedstrijdOpslagMap + "Sets\"
                Spelers.GegevensOpslagBestand = Spelers.SettingMap + "Sets.dat"
        End Select
        ' This keeps the uneven-turns flag from carrying over when the user switches away from
        ' Sets.
        If Sel <> 10 Then
            Spelers.OngelijkeBeurten = False
        End If
        ' Pending window messages, such as repaints from the new label text, are processed before
        ' the file write starts.
        Application.DoEvents()
        ' SetAttribNormal is called on the path before it is opened for overwriting.
        Spelers.SetAttribNormal(Spelers.SettingMap + "LastList.dat")
        ' StreamWriter(path) creates the file or replaces its contents. If it throws, the
        ' exception leaves this method, and Laadlijst, resetLijst, Close and CheckDoubleNames do
        ' not run.
        Using GG As StreamWriter = New StreamWriter(Spelers.SettingMap + "LastList.dat")
            ' The file has 36 lines in fixed positions: a version marker, Speeltype, eleven
            ' counts, the nabeurt flag, ten MAX/TSP lines, ten shot-timer lines, the colour line
            ' and the bell line. Any reader depends on this exact order.
            GG.WriteLine("ListVersion-1")
            ' The list key saved here is the one the chosen case set, for example "MTKader" for
            ' Sel 7.
            GG.WriteLine(Speeltype)
            ' All eleven counts are saved, not only the selected one, so every control can be
            ' restored. Str adds a leading space, so 25 is written as " 25".
            GG.WriteLine(Str(KLNumVrij.Value))
            GG.WriteLine(Str(KLNumBand.Value))
            GG.WriteLine(Str(KLNumKader.Value))
            GG.WriteLine(Str(KLNumDrieband.Value))
            GG.WriteLine(Str(MTNumVrij.Value))
            GG.WriteLine(Str(MTNumBand.Value))
            GG.WriteLine(Str(MTNumKader.Value))
            GG.WriteLine(Str(MTNumDrieband.Value))
            GG.WriteLine(Str(AndereNum.Value))
            GG.WriteLine(Str(SetsNumBRT.Value))
            GG.WriteLine(Str(SetsNumAant.Value))
            ' The uneven-turns setting is saved as a word, whatever discipline was chosen.
            If OngelijkeBrt = True Then
                GG.WriteLine("Ongelijk")
            Else
                GG.WriteLine("Gelijk")
            End If

            ' Ten lines, indexed 1–10 in the same numbering as Sel. setMax must therefore accept
            ' index 10.
            For T As Integer = 1 To 10
                If setMax(T) = True Then
                    GG.WriteLine("MAX")
                Else
                    GG.WriteLine("TSP")
                End If
            Next
            ' Ten shot-timer lines in the same 1–10 order. The tokens are spelled "ShOn" and
            ' "SHOff" with different casing, so a case-sensitive reader must match them exactly.
            For T As Integer = 1 To 10
                If SetShotTimer(T) Then
                    GG.WriteLine("ShOn")
                Else
                    GG.WriteLine("SHOff")
                End If
            Next
            ' The ball-colour switch is saved as its own line, in the same state that was copied
            ' to Kleurwissel at the top.
            If Setbalkleur = True Then
                GG.WriteLine("Balkleur-On")
            Else
                GG.WriteLine("Balkleur-Off")
            End If
            ' The bell choice is saved as "BelOn5" or "BelOn3", matching Bel5.
            If Bel5 = True Then
                GG.WriteLine("BelOn5")
            Else
                GG.WriteLine("BelOn3")
            End If
        End Using
        ' These calls run only after the Using block has closed the writer, so the file is
        ' complete on disk before the list is reloaded and reset.
        Application.DoEvents()
        Spelers.Laadlijst()
        Spelers.resetLijst()
        ' Closed, not disposed: under Mono a modal dialog that disposes itself leaves the list disabled; the caller disposes it.
        Me.Close()
        ' Close returns control to this method, so CheckDoubleNames still runs after the form has
        ' closed.
        Spelers.CheckDoubleNames()

    End Sub
End Class
