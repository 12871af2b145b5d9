Public Class StartTests

    <Fact>
    Sub ScorebordSyncStartMetZijnVenster()
        Start(GetType(BiljartScorebordSync.ScorebordSync).Assembly,
              Sub(hoofd)
                  Dim sync = Assert.IsType(Of BiljartScorebordSync.ScorebordSync)(hoofd)
                  Assert.Equal("Selecteren", sync.OkayKnop.Text)
                  Assert.Equal(CInt(1500 * Screen.PrimaryScreen.Bounds.Width / 1600), sync.Width)
              End Sub)
    End Sub

    <Fact>
    Sub ToenooipoulesStartMetForm1()
        Start(GetType(Toenooipoules.Form1).Assembly,
              Sub(hoofd)
                  Assert.Same(Toenooipoules.My.MyProject.Forms.Form1, hoofd)
                  Assert.Equal("Spelerslijst", hoofd.Text)
              End Sub)
    End Sub
End Class
