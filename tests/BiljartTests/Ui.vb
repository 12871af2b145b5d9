Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code the way the programs run it: on a single-threaded apartment thread of its own, so each test gets fresh
''' default form instances (My.Forms), and with a message loop for the dialogs that a test answers.
''' </summary>
Friend Module Ui

    Sub OpUi(actie As Action)
        Dim fout As Exception = Nothing
        Dim draad As New Thread(Sub()
                                    Try
                                        actie()
                                    Catch ex As Exception
                                        fout = ex
                                    End Try
                                End Sub)
        draad.SetApartmentState(ApartmentState.STA)
        draad.Start()
        If Not draad.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("UI-draad hangt")
        If fout IsNot Nothing Then Throw New Exception(fout.ToString(), fout)
    End Sub

    ''' <summary>
    ''' Starts a program through its own entry point (My.MyApplication.Main), runs check on its main form once that form
    ''' is shown, then closes it.
    ''' </summary>
    Sub Start(programma As Reflection.Assembly, check As Action(Of Form))
        OpUi(Sub()
                 Dim fout As Exception = Nothing
                 Dim klok As New Windows.Forms.Timer With {.Interval = 300}
                 AddHandler klok.Tick, Sub()
                                           Dim hoofd = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible)
                                           If hoofd Is Nothing Then Return
                                           klok.Stop()
                                           Try
                                               check(hoofd)
                                           Catch ex As Exception
                                               fout = ex
                                           End Try
                                           hoofd.Close()
                                       End Sub
                 klok.Start()
                 programma.EntryPoint.Invoke(Nothing, {New String() {}})
                 If fout IsNot Nothing Then Throw New Exception(fout.ToString(), fout)
             End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next modal dialog that opens while the test code runs: antwoord gets that dialog and closes it.
    ''' </summary>
    Sub Beantwoord(antwoord As Action(Of Form))
        Dim open = Application.OpenForms.Cast(Of Form)().ToList()
        Dim klok As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler klok.Tick, Sub()
                                  Dim dialoog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not open.Contains(f))
                                  If dialoog Is Nothing Then Return
                                  klok.Stop()
                                  antwoord(dialoog)
                              End Sub
        klok.Start()
    End Sub

    ''' <summary>Answers the next file dialog (Mono's open or save dialog) with the given file.</summary>
    Sub KiesBestand(pad As String)
        Beantwoord(Sub(dialoog)
                       Dim naam = Alle(dialoog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                       naam.Text = pad
                       Alle(dialoog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
                   End Sub)
    End Sub

    Function Alle(bovenste As Control) As IEnumerable(Of Control)
        Return bovenste.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Alle(c)))
    End Function

    ''' <summary>A fresh folder for one test's files.</summary>
    Function NieuweMap() As String
        Dim map = Path.Combine(Path.GetTempPath(), "biljarttest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(map)
        Return map
    End Function
End Module
