' Stand-in for System.Printing (the Windows print spooler API, which Mono does not have).
' Only the members the programs call; every answer comes from this machine's CUPS spooler
' through its command-line tools (lpstat, cancel).
Imports System.Diagnostics

Namespace Global.System.Printing

    Public Enum PrintSystemDesiredAccess
        None = 0
        AdministrateServer
        AdministratePrinter
    End Enum

    Public Class PrintServer
        Implements IDisposable

        ''' <summary>The CUPS default destination (lpstat -d); Nothing when none is set.</summary>
        Public ReadOnly Property DefaultPrintQueue As PrintQueue
            Get
                Dim antwoord As String = Cups.Run("lpstat", "-d")
                Dim plek As Integer = antwoord.IndexOf(":"c)
                If plek < 0 Then Return Nothing
                Return New PrintQueue(Me, antwoord.Substring(plek + 1).Trim(), PrintSystemDesiredAccess.AdministratePrinter)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class LocalPrintServer
        Inherits PrintServer

        Public Sub New()
        End Sub

        Public Sub New(desiredAccess As PrintSystemDesiredAccess)
        End Sub
    End Class

    Public Class PrintQueue
        Implements IDisposable

        Private ReadOnly Naam As String

        Public Sub New(printServer As PrintServer, printQueueName As String, desiredAccess As PrintSystemDesiredAccess)
            If String.IsNullOrEmpty(printQueueName) Then Throw New ArgumentException("Geen printer", NameOf(printQueueName))
            Naam = printQueueName
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Naam
            End Get
        End Property

        Public ReadOnly Property FullName As String
            Get
                Return Naam
            End Get
        End Property

        ''' <summary>The jobs still waiting in this queue (lpstat -o).</summary>
        Public ReadOnly Property NumberOfJobs As Integer
            Get
                Dim regels = Cups.Run("lpstat", "-o " & Naam).Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                Return regels.Count(Function(r) r.StartsWith(Naam & "-"))
            End Get
        End Property

        Public Sub Refresh()
        End Sub

        ''' <summary>Cancels every job of this queue (cancel -a).</summary>
        Public Sub Purge()
            Cups.Run("cancel", "-a " & Naam)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Friend Module Cups
        Function Run(programma As String, argumenten As String) As String
            Dim info As New ProcessStartInfo(programma, argumenten) With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}
            Using p As Process = Process.Start(info)
                Dim uit As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return uit
            End Using
        End Function
    End Module

End Namespace
