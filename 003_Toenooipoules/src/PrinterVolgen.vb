' Shows a small topmost form, scaled by Form1.Verhh and centred on the primary screen, that polls
' the local default print queue on each PrintTimer tick. Once the queue is seen empty, it reports
' success and closes itself ten ticks later. At tick 120 it shows a printer error and stops
' polling.
Imports System.Printing
Imports System.Management
Public Class PrinterVolgen
    ''' <summary>
    ''' Counts timer ticks since loading and drives both the timeout and the delayed close.
    ''' </summary>
    Dim Pticks As Integer = 0
    Dim PReady As Boolean = False
    Dim EndTicks As Integer = 0
    Private Sub PrinterVolgen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True
        Me.Width = 500 * Form1.Verhh
        With Label1
            .Font = Form1.ListBox1.Font
            .Left = 5 * Form1.Verhh
            .Top = .Left
            .Width = 300 * Form1.Verhh
            .Height = 70 * Form1.Verhh

        End With
        ' Recomputed so the label keeps equal margins on both sides.
        Me.Width = Label1.Width + (2 * Label1.Left)
        With Button1
            .Font = Label1.Font
            .Width = .Width * Form1.Verhh
            .Height = .Height * Form1.Verhh
            .Left = (Me.Width / 2) - (.Width / 2)
            .Top = Label1.Bottom + (20 * Form1.Verhh)
        End With
        Me.Height = Button1.Bottom + (20 * Form1.Verhh)

        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width / 2) - (Me.Width / 2)
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height / 2) - (Me.Height / 2)

        PrintTimer.Start()
    End Sub

    Private Sub PrintTimer_Tick(sender As Object, e As EventArgs) Handles PrintTimer.Tick
        Pticks += 1
        If PReady And EndTicks = Pticks Then 'terug sluiten
            PrintTimer.Stop()
            Me.Close()
            MyBase.Dispose()
            Exit Sub
        End If

        If Pticks = 120 Then 'printerfout
            Label1.Text = "Printerfout"
            Application.DoEvents()
            PrintTimer.Stop()
        End If
        ' Any exception while reading the queue is swallowed, and the next tick tries again.
        Try
            Using LocPrServ As New LocalPrintServer()
            Using PrQueue As PrintQueue = LocPrServ.DefaultPrintQueue
            If PrQueue.NumberOfJobs < 1 Then
                Label1.Text = "Document is afgedrukt"
                ' Set only once, so EndTicks stays fixed: an empty queue first seen at tick 7
                ' closes the form at tick 17.
                If PReady = False Then
                    PReady = True
                    EndTicks = Pticks + 10
                End If
                Exit Sub

            End If
            End Using
            End Using

        Catch 'afdrukken is volbracht of onderbroken door de gebruiker
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
        MyBase.Dispose()
    End Sub
End Class
