Imports System.Diagnostics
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

    ''' <summary>The texts of the dialogs that Start answered.</summary>
    Friend ReadOnly Meldingen As New List(Of String)

    ''' <summary>
    ''' The run (the runner's own AppDomain, -noappdomain) ends with the runner's exit code before Mono finalizes what is
    ''' left: libgdiplus was seen to free a font family twice there, an abort after the summary on which Mono's crash
    ''' report hung.
    ''' </summary>
    Private ReadOnly EindeIngesteld As Boolean = EindeZonderFinalizers()

    <Runtime.InteropServices.DllImport("libc")>
    Private Sub _exit(code As Integer)
    End Sub

    Private Function EindeZonderFinalizers() As Boolean
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            Console.Out.Flush()
                                                            _exit(Environment.ExitCode)
                                                        End Sub
        Return True
    End Function

    ''' <summary>
    ''' Starts a program through its own entry point (My.MyApplication.Main). Every modal dialog that opens meanwhile is
    ''' answered with its default button (its text is kept in Meldingen); once the main form T is shown with no dialog
    ''' open, check runs on it, then sluit closes the program (by default the form's Close).
    ''' </summary>
    Sub Start(Of T As Form)(check As Action(Of T), Optional sluit As Action(Of T) = Nothing)
        Meldingen.Clear()
        AntwoordFouten.Clear()
        OpUi(Sub()
                 Dim fout As Exception = Nothing
                 Dim rustig As Integer = 0
                 Dim klok As New Windows.Forms.Timer With {.Interval = 250}
                 AddHandler klok.Tick, Sub()
                                           Dim dialoog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Modal)
                                           If dialoog IsNot Nothing Then
                                               rustig = 0
                                               Meldingen.Add(String.Join(" ", Alle(dialoog).OfType(Of Label)().Select(Function(l) l.Text)))
                                               KlikStandaard(dialoog)
                                               Return
                                           End If
                                           ' A tick inside a form's Load (its DoEvents) comes before that form is ready.
                                           If New StackTrace().GetFrames().Any(Function(f) f.GetMethod().Name = "OnLoad") Then rustig = 0 : Return
                                           Dim hoofd = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                           rustig += 1
                                           If hoofd Is Nothing OrElse rustig < 4 Then Return
                                           klok.Stop()
                                           Try
                                               check(hoofd)
                                               If AntwoordFouten.Any() Then Throw New AggregateException(AntwoordFouten)
                                           Catch ex As Exception
                                               fout = ex
                                           End Try
                                           If sluit Is Nothing Then hoofd.Close() Else sluit(hoofd)
                                       End Sub
                 klok.Start()
                 Try
                     GetType(T).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
                 Catch ex As Exception
                     Throw New Exception("Meldingen: " & String.Join(" | ", Meldingen), ex)
                 Finally
                     ' What the run left open (a board that the test did not close) goes, so that the next run has
                     ' only its own forms.
                     For Each over In Application.OpenForms.Cast(Of Form)().ToArray()
                         over.Dispose()
                     Next
                 End Try
                 If fout IsNot Nothing Then Throw New Exception(fout.ToString(), fout)
             End Sub)
    End Sub

    ''' <summary>Presses a dialog's default button: its AcceptButton, else the one that says yes or okay.</summary>
    Sub KlikStandaard(dialoog As Form)
        Dim knop = TryCast(dialoog.AcceptButton, Button)
        If knop Is Nothing Then knop = Alle(dialoog).OfType(Of Button)().FirstOrDefault(Function(b) {"Okay", "OK", "Ja", "Opslaan"}.Contains(b.Text.Replace("&", "")))
        If knop IsNot Nothing Then knop.PerformClick() Else dialoog.Close()
    End Sub

    ''' <summary>
    ''' Answers the modal dialogs that open while the test code runs, in order: each answer gets the next new dialog and
    ''' closes it (or leaves it open for the answer after it, when it opens a dialog of its own).
    ''' </summary>
    Sub Beantwoord(ParamArray antwoorden() As Action(Of Form))
        Dim gezien As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible))
        Dim rij As New Queue(Of Action(Of Form))(antwoorden)
        Dim klok As New Windows.Forms.Timer With {.Interval = 150}
        AddHandler klok.Tick, Sub()
                                  Dim dialoog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not gezien.Contains(f))
                                  If dialoog Is Nothing OrElse InLoad() Then Return
                                  gezien.Add(dialoog)
                                  Dim antwoord = rij.Dequeue()
                                  If rij.Count = 0 Then klok.Stop()
                                  Try
                                      antwoord(dialoog)
                                  Catch ex As Exception
                                      ' A dialog that could not be answered is closed, and the test fails on it.
                                      AntwoordFouten.Add(ex)
                                      dialoog.Close()
                                  End Try
                              End Sub
        klok.Start()
    End Sub

    ''' <summary>
    ''' True while a form's Load runs (the timer can tick in its DoEvents): its dialog is not ready to be answered.
    ''' </summary>
    Function InLoad() As Boolean
        Return New StackTrace().GetFrames().Any(Function(f) f.GetMethod()?.Name = "OnLoad")
    End Function

    ''' <summary>What went wrong while answering dialogs; Start fails the test on it.</summary>
    Friend ReadOnly AntwoordFouten As New List(Of Exception)

    ''' <summary>The answer to a file dialog (Mono's open or save dialog): the given file.</summary>
    Function Bestand(pad As String) As Action(Of Form)
        Return Sub(dialoog)
                   Dim naam = Alle(dialoog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   naam.Text = pad
                   Alle(dialoog).OfType(Of Button)().First(Function(b) {"Open", "Save", "Openen", "Opslaan"}.Contains(b.Text.Replace("&", ""))).PerformClick()
               End Sub
    End Function

    ''' <summary>The answer that presses the button with this text.</summary>
    Function Knop(tekst As String) As Action(Of Form)
        Return Sub(dialoog) Alle(dialoog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = tekst).PerformClick()
    End Function

    Function Alle(bovenste As Control) As IEnumerable(Of Control)
        Return bovenste.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Alle(c)))
    End Function

    ''' <summary>A fresh folder for one test's files.</summary>
    Function NieuweMap() As String
        Dim map = Path.Combine(Path.GetTempPath(), "biljarttest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(map)
        Return map
    End Function

    ''' <summary>The PDFs that the CUPS-PDF printer has written so far (for root in its spool folder, or ~/PDF).</summary>
    Function PdfBestanden() As List(Of String)
        Return {"/root/PDF", "/var/spool/cups-pdf/ANONYMOUS", Environment.GetEnvironmentVariable("HOME") & "/PDF"}.
            Where(Function(m) Directory.Exists(m)).SelectMany(Function(m) Directory.GetFiles(m, "*.pdf")).Distinct().ToList()
    End Function

    ''' <summary>The text of a printed PDF (pdftotext).</summary>
    Function PdfTekst(pdf As String) As String
        Dim info As New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(info)
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    ''' <summary>The text of the PDF that the printer writes after the PDFs in eerder (waited for at most 30 s).</summary>
    Function NieuwePdfTekst(eerder As List(Of String)) As String
        Dim tot = Date.Now.AddSeconds(30)
        While Not PdfBestanden().Except(eerder).Any() And Date.Now < tot
            ' Messages are handled on the programs' own (STA) threads only.
            If Thread.CurrentThread.GetApartmentState() = ApartmentState.STA Then Application.DoEvents()
            Thread.Sleep(100)
        End While
        Return PdfTekst(Assert.Single(PdfBestanden().Except(eerder)))
    End Function

    ''' <summary>A mouse button pressed on a control, as the mouse gives it (at height y in the control).</summary>
    Sub Muis(c As Control, knop As MouseButtons, Optional y As Integer = 5)
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New MouseEventArgs(knop, 1, 5, y, 0)})
    End Sub

    ''' <summary>A click on a control that has no PerformClick (a label), as the mouse gives it.</summary>
    Sub Klik(c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub
End Module
