''' <summary>
''' What the registration, splash and help forms (frmAanmelding, frmSplashScreen, frmHelp) share.
''' </summary>
Module Common
    ''' <summary>The folder that holds Gegevens.txt, without a closing "\".</summary>
    Friend Pad As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Biljartscorebord"
    Friend Versienummer As String = Application.ProductVersion
    ''' <summary>The last answer of the registration server.</summary>
    Friend MSG As String = ""
    ''' <summary>The screen point (top centre of the calling form) where messages of that form are placed.</summary>
    Friend MeldingPlaats As Point

    Friend Sub FontMeldingen(plaats As Point)
        MeldingPlaats = plaats
    End Sub
End Module
