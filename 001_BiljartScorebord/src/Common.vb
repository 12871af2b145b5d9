''' <summary>
''' What the registration, splash and help forms (frmAanmelding, frmSplashScreen, frmHelp) share, and the spin boxes' typed numbers.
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
    ''' Mono's spin box (NumericUpDown) does not take the first change of its text after it wrote that text itself
    ''' for the user's, so that a typed number stayed out of its Value. Under Mono the spin boxes in the control take
    ''' the number they show into their Value (within their range), as Windows does when Value is read.
    ''' </summary>
    Friend Sub GetypteGetallen(houder As Control)
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        For Each vak As Control In houder.Controls
            If TypeOf vak Is NumericUpDown AndAlso IsNumeric(vak.Text) Then
                With CType(vak, NumericUpDown)
                    .Value = Math.Min(Math.Max(CDec(.Text), .Minimum), .Maximum)
                End With
            End If
            GetypteGetallen(vak)
        Next
    End Sub
End Module
