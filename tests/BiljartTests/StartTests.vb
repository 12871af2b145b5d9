''' <summary>
''' Starts each program through the shared Start helper and checks its first window: the sync tool's
''' button text and width, the pool program's main form as its own default instance, and the
''' scoreboard's player list loaded from files prepared beforehand.
''' </summary>
Public Class StartTests

    <Fact>
    Sub ScorebordSyncStartMetZijnVenster()
        Start(Of BiljartScorebordSync.ScorebordSync)(
            Sub(sync)
                Assert.Equal("Selecteren", sync.OkayKnop.Text)
                ' The width scales with the screen width: 1500 on a 1600-pixel-wide screen, and
                ' 1800 on a 1920-pixel-wide one.
                Assert.Equal(CInt(1500 * Screen.PrimaryScreen.Bounds.Width / 1600), sync.Width)
            End Sub)
    End Sub

    <Fact>
    Sub ToenooipoulesStartMetForm1()
        Start(Of Toenooipoules.Form1)(
            Sub(hoofd)
                Assert.Same(Toenooipoules.My.MyProject.Forms.Form1, hoofd)
                Assert.Equal("Spelerslijst", hoofd.Text)
            End Sub)
    End Sub

    <Fact>
    Sub ScorebordStartMetDeLaatstGekozenLijst()
        Dim map = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Biljartscorebord/"
        Directory.CreateDirectory(map)
        File.WriteAllText(map & "Clubnaam.dat", "Testclub")
        File.WriteAllLines(map & "LastList.dat", {"ListVersion-1", "KLBand"})
        ' Thirty players, player i with 20 + i points to play, so the first has 21 and the
        ' thirtieth has 50, as the checks below expect.
        File.WriteAllLines(map & "Klein-Band.dat", Enumerable.Range(1, 30).SelectMany(Function(i) {"Speler " & i, CStr(20 + i)}))
        Start(Of Biljart_Scorebord.Spelers)(
            Sub(spelers)
                Assert.Equal(2, spelers.LijstNummer)
                Assert.Equal("Speler 1", spelers.TextBox1.Text)
                Assert.Equal("21", spelers.TSP1.Text)
                Assert.Equal("Speler 30", spelers.Controls("TextBox30").Text)
                Assert.Equal("50", spelers.Controls("TSP30").Text)
            End Sub,
            Sub(spelers)
                ' Closed as the restart closes it, without the exit jobs (those have tests of their own).
                GetType(Biljart_Scorebord.Spelers).GetField("ProgrammaRestart", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(spelers, True)
                spelers.Close()
            End Sub)
    End Sub
End Class
