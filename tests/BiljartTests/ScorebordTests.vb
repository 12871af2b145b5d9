Imports Biljart_Scorebord

Public Class ScorebordTests
    Private Shared ReadOnly Instellingen As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Biljartscorebord/"
    Private Shared ReadOnly Uitslagen As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/Biljart Scorebord Uitslagen/"

    ''' <summary>Starts 001 on list Klein-Band with the given players (name, points to play).</summary>
    Friend Shared Sub MetSpelers(spelers As String(), check As Action(Of Spelers))
        Directory.CreateDirectory(Instellingen)
        File.WriteAllText(Instellingen & "Clubnaam.dat", "Testclub")
        File.WriteAllLines(Instellingen & "LastList.dat", {"ListVersion-1", "KLBand"})
        File.WriteAllLines(Instellingen & "Klein-Band.dat", spelers)
        For Each marker In {"WedstrijdNotEnded", "FileNotSaved", "SetSerieNotEnded", "MatchData.dat"}
            If File.Exists(Instellingen & "Temp/" & marker) Then File.Delete(Instellingen & "Temp/" & marker)
        Next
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
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(naam, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
            Application.DoEvents()
        Next
        Klik(lijst.OpenScore)
        Wacht(2000)
        Return Application.OpenForms.OfType(Of Scorebord)().Single()
    End Function

    <Fact>
    Sub DubbeleNamenInDeLijstWordenGemeld()
        MetSpelers({"Anna", "30", "Bert", "20", "anna ", "25"}, Sub(lijst) Assert.Equal("anna", lijst.TextBox3.Text))
        Assert.Contains(Meldingen, Function(m) m.Contains("Identieke spelersnamen"))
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
