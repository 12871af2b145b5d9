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

    ''' <summary>
    ''' Under Mono the font that stands in for Microsoft Sans Serif is wider, and a line that no longer fits in its control is
    ''' broken onto a line that Mono does not draw: there the control's font is made small enough for tekst to stand on one
    ''' line, as on Windows.
    ''' </summary>
    Friend Sub OpEenRegel(vak As Control, tekst As String)
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            Do While TextRenderer.MeasureText(tekst, vak.Font).Width > vak.ClientSize.Width - 8
                vak.Font = New Font(vak.Font.FontFamily, vak.Font.Size - 1, vak.Font.Style)
            Loop
        End If
    End Sub
End Module
