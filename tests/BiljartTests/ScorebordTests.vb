Imports Biljart_Scorebord

Public Class ScorebordTests
    Private Shared ReadOnly Instellingen As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Biljartscorebord/"
    Private Shared ReadOnly Uitslagen As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/Biljart Scorebord Uitslagen/"

    ''' <summary>Starts 001 on list Klein-Band with the given players (name, points to play).</summary>
    Friend Shared Sub MetSpelers(spelers As String(), check As Action(Of Spelers), Optional lijstinstelling As String() = Nothing, Optional sluit As Action(Of Spelers) = Nothing)
        Directory.CreateDirectory(Instellingen)
        File.WriteAllText(Instellingen & "Clubnaam.dat", "Testclub")
        File.WriteAllLines(Instellingen & "LastList.dat", If(lijstinstelling, {"ListVersion-1", "KLBand"}))
        File.WriteAllLines(Instellingen & "Klein-Band.dat", spelers)
        For Each marker In {"WedstrijdNotEnded", "FileNotSaved", "SetSerieNotEnded", "MatchData.dat"}
            If File.Exists(Instellingen & "Temp/" & marker) Then File.Delete(Instellingen & "Temp/" & marker)
        Next
        If sluit Is Nothing Then Opnieuw(check) Else Start(Of Spelers)(check, sluit)
    End Sub

    ''' <summary>Starts 001 again on the files the last run left, then closes it as its restart does.</summary>
    Friend Shared Sub Opnieuw(check As Action(Of Spelers))
        Start(Of Spelers)(check, Sub(lijst)
                                     GetType(Spelers).GetField("ProgrammaRestart", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(lijst, True)
                                     lijst.Close()
                                 End Sub)
    End Sub

    ''' <summary>A key pressed and released on a form, through its own KeyDown and KeyUp handling.</summary>
    Friend Shared Sub Toets(scherm As Form, toets As Keys)
        Dim args As New KeyEventArgs(toets)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(scherm, {args})
        Application.DoEvents()
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(scherm, {New KeyEventArgs(toets)})
        Application.DoEvents()
    End Sub

    ''' <summary>Keys held down together (a modifier first), then released in reverse order.</summary>
    Friend Shared Sub Toetsen(scherm As Form, ParamArray toetsen() As Keys)
        For Each t In toetsen
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(scherm, {New KeyEventArgs(t)})
            Application.DoEvents()
        Next
        For Each t In toetsen.Reverse()
            GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(scherm, {New KeyEventArgs(t)})
            Application.DoEvents()
        Next
    End Sub

    Friend Shared Sub Wacht(ms As Integer)
        Dim tot = Date.Now.AddMilliseconds(ms)
        While Date.Now < tot
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Chooses two rows of the list with the mouse and starts the match.</summary>
    Friend Shared Function WedstrijdStarten(lijst As Spelers, rijA As Integer, rijB As Integer) As Scorebord
        For Each rij In {rijA, rijB}
            Dim naam = lijst.Controls("TextBox" & rij)
            naam.Focus()
            Muis(naam, MouseButtons.Left)
            Application.DoEvents()
        Next
        Klik(lijst.OpenScore)
        Wacht(2000)
        Return Biljart_Scorebord.My.MyProject.Forms.Scorebord
    End Function

    <Fact>
    Sub DubbeleNamenInDeLijstWordenGemeld()
        MetSpelers({"Anna", "30", "Bert", "20", "anna ", "25"}, Sub(lijst) Assert.Equal("anna", lijst.TextBox3.Text))
        Assert.Contains(Meldingen, Function(m) m.Contains("Identieke spelersnamen"))
    End Sub

    <Fact>
    Sub ScorenWisselenEnCorrigeren()
        MetSpelers({"Anna", "10", "Bert", "10"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                ' Before the first point the players can change places.
                Toetsen(bord, Keys.ControlKey, Keys.O)
                Assert.Equal({"Bert", "Anna"}, {bord.SPA.Text, bord.SPB.Text})
                Toets(bord, Keys.Add)
                Toets(bord, Keys.Add)
                Assert.Equal("2", bord.NPA.Text)
                Toets(bord, Keys.B)
                Assert.Equal({"2", "1", "2", "2,000"}, {bord.BPA.Text, bord.BRT.Text, bord.HSA.Text, bord.GemA.Text})
                Assert.True(bord.NPB.Visible)
                Toets(bord, Keys.Add)
                Toets(bord, Keys.B)
                Assert.Equal("1", bord.BPB.Text)
                Assert.True(bord.NPA.Visible)
                ' A correction reopens the last turn: B's point goes back into B's run.
                Toets(bord, Keys.Divide)
                Assert.Equal({"0", "1"}, {bord.BPB.Text, bord.NPB.Text})
                Assert.True(bord.NPB.Visible)
                ' A second one goes back to A's turn of the first inning.
                Toets(bord, Keys.Divide)
                Assert.Equal({"0", "2", "0"}, {bord.BPA.Text, bord.NPA.Text, bord.BRT.Text})
            End Sub)
    End Sub

    <Fact>
    Sub WedstrijdEindigtBijHetMaximumAantalBeurten()
        ' List Klein-Band with at most 3 innings (LastList.dat: list, 10 innings limits, sets, unequal innings, 10 flags).
        Dim lijstInstelling = {"ListVersion-1", "KLBand", "0", "3", "0", "0", "0", "0", "0", "0", "0", "0", "1", "Gelijk"}.
            Concat(Enumerable.Repeat("TSP", 10)).ToArray()
        MetSpelers({"Anna", "50", "Bert", "50"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                Assert.True(bord.MaximumBrt)
                For beurt = 1 To 3
                    Toets(bord, Keys.Add)
                    Toets(bord, Keys.B)
                    Assert.False(bord.BeginKnop.Visible)
                    Toets(bord, Keys.B)
                    ' B confirms at most twice in a row, until the board's BeurtenTimer has passed.
                    Wacht(800)
                Next
                Assert.Equal("3", bord.BRT.Text)
                Assert.True(bord.BeginKnop.Visible)
                bord.BeginKnop.PerformClick()
                Wacht(500)
            End Sub, lijstInstelling)
        Dim dag = File.ReadAllText(Uitslagen & "Klein-Band/" & Date.Today.ToString("dd-MM-yyyy") & ".txt")
        Assert.Contains("Anna" & ChrW(160) & "- Bert" & ChrW(160) & "  2 - 0", dag)
    End Sub

    <Fact>
    Sub OnderbrokenWedstrijdWordtHersteld()
        MetSpelers({"Anna", "10", "Bert", "10"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                Toets(bord, Keys.Add)
                Toets(bord, Keys.Add)
                Toets(bord, Keys.B)
                Toets(bord, Keys.Add)
            End Sub)
        ' The program stopped with the match unfinished; at its next start the match is offered back (answered Ja).
        Opnieuw(Sub(lijst)
                    Wacht(2500)
                    Dim bord = Biljart_Scorebord.My.MyProject.Forms.Scorebord
                    Assert.True(bord.Visible)
                    Assert.Equal({"Anna", "Bert", "2", "1"}, {bord.SPA.Text, bord.SPB.Text, bord.BPA.Text, bord.BRT.Text})
                End Sub)
        Assert.Contains(Meldingen, Function(m) m.Contains("Deze wedstrijd openen?"))
    End Sub

    <Fact>
    Sub WedstrijdSpelenEnUitslagBewaren()
        MetSpelers({"Anna", "3", "Bert", "3"},
            Sub(lijst)
                Dim bord = WedstrijdStarten(lijst, 1, 2)
                Assert.Equal({"Anna", "Bert", "3", "3"}, {bord.SPA.Text, bord.SPB.Text, bord.TSPA.Text, bord.TSPB.Text})
                For i = 1 To 3
                    Toets(bord, Keys.Add)
                Next
                Assert.Equal("3", bord.NPA.Text)
                Toets(bord, Keys.B)
                Assert.Equal("3", bord.BPA.Text)
                Toets(bord, Keys.B)
                Wacht(500)
                Assert.True(bord.BeginKnop.Visible)
                bord.BeginKnop.PerformClick()
                Wacht(500)
                ' The results of the list show the day's file.
                Dim getoond As String = Nothing
                Beantwoord(Sub(scherm)
                               getoond = CType(scherm, Uitslagen).TextBox1.Text
                               Knop("Sluiten")(scherm)
                           End Sub)
                Klik(lijst.UitslagenKnop)
                Assert.Contains("Anna" & ChrW(160) & "- Bert", getoond)
            End Sub)
        Dim dag = Uitslagen & "Klein-Band/" & Date.Today.ToString("dd-MM-yyyy") & ".txt"
        Assert.True(File.Exists(dag), dag)
        Assert.Contains("Anna" & ChrW(160) & "- Bert", File.ReadAllText(dag))
    End Sub
End Class
