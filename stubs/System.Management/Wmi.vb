' Stand-in for WMI (System.Management): Mono's ManagementObjectSearcher.Get throws NotImplementedException.
' Only the members and the WMI classes the programs query, answered from this machine:
' Win32_Printer from CUPS (lpstat), Win32_LogicalDisk and Win32_DiskDrive (and the partitions that join them) from its drives (and the folder
' named in BILJART_USB as a removable disk), Win32_BaseBoard and Win32_Processor serial numbers taken from
' /etc/machine-id, so they stay the same on every run of this machine.
Imports System.Collections
Imports System.Diagnostics
Imports System.Dynamic
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Global.System.Management

    Public Class ManagementException
        Inherits Exception
    End Class

    Public Class ManagementScope
        ''' <summary>
        ''' The path is ignored and Connect does nothing here, so it never fails; in
        ''' System.Management, Connect binds to the named WMI namespace and throws when it cannot.
        ''' </summary>
        Public Sub New(path As String)
        End Sub

        Public Sub Connect()
        End Sub
    End Class

    Public Class PropertyData
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class PropertyDataCollection
        Implements IEnumerable

        Private ReadOnly Lijst As New List(Of PropertyData)

        Friend Sub Add(naam As String, waarde As Object)
            Lijst.Add(New PropertyData With {.Name = naam, .Value = waarde})
        End Sub

        Default Public ReadOnly Property Item(naam As String) As PropertyData
            Get
                Return Lijst.Find(Function(p) String.Equals(p.Name, naam, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Lijst.GetEnumerator()
        End Function
    End Class

    ''' <summary>One WMI row; its properties are also reachable late-bound (obj.Caption).</summary>
    Public Class ManagementObject
        Inherits DynamicObject

        Public ReadOnly Property Properties As New PropertyDataCollection

        Default Public ReadOnly Property Item(naam As String) As Object
            Get
                Return GetPropertyValue(naam)
            End Get
        End Property

        Public Function GetPropertyValue(naam As String) As Object
            Dim p = Properties(naam)
            If p Is Nothing Then Throw New ManagementException()
            Return p.Value
        End Function

        Public Overrides Function TryGetMember(binder As GetMemberBinder, ByRef result As Object) As Boolean
            Dim p = Properties(binder.Name)
            result = If(p Is Nothing, Nothing, p.Value)
            Return p IsNot Nothing
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable, IDisposable

        Friend ReadOnly Rijen As New List(Of ManagementObject)

        Public ReadOnly Property Count As Integer
            Get
                Return Rijen.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Rijen.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private ReadOnly Vraag As String

        Public Sub New(queryString As String)
            Vraag = queryString
        End Sub

        ''' <summary>SELECT * FROM class [WHERE Name LIKE 'pattern'], with % as wildcard, or ASSOCIATORS OF {class.DeviceID='id'}.</summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim uitkomst As New ManagementObjectCollection
            If Vraag.StartsWith("ASSOCIATORS OF", StringComparison.OrdinalIgnoreCase) Then
                uitkomst.Rijen.AddRange(Machine.Verwanten(Vraag.Split("'"c)(1).Replace("\\", "\")))
                Return uitkomst
            End If
            Dim woorden = Vraag.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' Only the class after FROM and a LIKE pattern are read, and that pattern is always
            ' tested against Name; any other WHERE condition is ignored here, whereas WMI applies
            ' every condition of the WQL query.
            Dim klasse As String = woorden(Array.FindIndex(woorden, Function(w) w.ToUpper() = "FROM") + 1)
            Dim filter As String = Nothing
            Dim plek As Integer = Vraag.ToUpper().IndexOf(" LIKE '")
            If plek > 0 Then filter = Vraag.Substring(plek + 7).TrimEnd("'"c).Replace("\\", "\").Replace("\'", "'")
            For Each rij In Machine.Rijen(klasse)
                If filter Is Nothing OrElse Lijkt(CStr(rij("Name")), filter) Then uitkomst.Rijen.Add(rij)
            Next
            Return uitkomst
        End Function

        Private Shared Function Lijkt(naam As String, patroon As String) As Boolean
            ' Only % becomes a wildcard here; WQL's LIKE also treats _ and [ ] as wildcards, which
            ' this pattern matches literally.
            Dim regex = "^" & Text.RegularExpressions.Regex.Escape(patroon).Replace("%", ".*") & "$"
            Return Text.RegularExpressions.Regex.IsMatch(naam, regex, Text.RegularExpressions.RegexOptions.IgnoreCase)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>What GetObject("Winmgmts:") hands back: its ExecQuery answers the same queries.</summary>
    Public Class SWbemServices
        Public Function ExecQuery(query As String) As ManagementObjectCollection
            Return New ManagementObjectSearcher(query).Get()
        End Function
    End Class

    Friend Module Machine
        Function Rijen(klasse As String) As List(Of ManagementObject)
            Dim lijst As New List(Of ManagementObject)
            ' A class not listed below gives an empty result here; WMI answers an unknown class
            ' with a ManagementException (invalid class).
            Select Case klasse.ToLower()
                Case "win32_printer"
                    For Each regel In Run("lpstat", "-p").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                        Dim w = regel.Split(" "c)
                        If w.Length > 2 AndAlso w(0) = "printer" Then lijst.Add(Rij("Name", w(1), "WorkOffline", regel.Contains("disabled")))
                    Next
                Case "win32_logicaldisk"
                    lijst.Add(Rij("Caption", "C:", "MediaType", 12, "Name", "C:"))
                    Dim usb = Environment.GetEnvironmentVariable("BILJART_USB")
                    If Not String.IsNullOrEmpty(usb) Then lijst.Add(Rij("Caption", usb.TrimEnd("/"c, "\"c), "MediaType", 12, "Name", usb))
                Case "win32_diskdrive"
                    lijst.Add(Rij("Caption", "Vaste schijf", "MediaType", "Fixed hard disk media", "Name", "Disk0", "DeviceID", "\\.\PHYSICALDRIVE0"))
                    If Not String.IsNullOrEmpty(Environment.GetEnvironmentVariable("BILJART_USB")) Then
                        lijst.Add(Rij("Caption", "USB schijf", "MediaType", "External hard disk media", "Name", "Disk1", "DeviceID", "\\.\PHYSICALDRIVE1"))
                    End If
                Case "win32_baseboard"
                    lijst.Add(Rij("SerialNumber", Serienummer("baseboard"), "Name", "Base Board"))
                Case "win32_processor"
                    lijst.Add(Rij("ProcessorId", Serienummer("processor"), "Name", "Processor"))
            End Select
            Return lijst
        End Function

        ''' <summary>
        ''' Each disk drive holds one partition, "Disk #n, Partition #0", and that partition holds the logical disk
        ''' of the same place in the list (C: on the fixed disk, BILJART_USB on the USB disk).
        ''' </summary>
        Function Verwanten(deviceId As String) As List(Of ManagementObject)
            Dim lijst As New List(Of ManagementObject)
            Dim schijf As Integer = Rijen("win32_diskdrive").FindIndex(Function(r) CStr(r("DeviceID")) = deviceId)
            If schijf >= 0 Then lijst.Add(Rij("DeviceID", "Disk #" & schijf & ", Partition #0"))
            If deviceId.StartsWith("Disk #") Then lijst.Add(Rijen("win32_logicaldisk")(CInt(deviceId.Split("#"c, ","c)(1))))
            Return lijst
        End Function

        Private Function Rij(ParamArray paren() As Object) As ManagementObject
            Dim mo As New ManagementObject
            For i = 0 To paren.Length - 1 Step 2
                mo.Properties.Add(CStr(paren(i)), paren(i + 1))
            Next
            Return mo
        End Function

        ''' <summary>A fixed 16-digit hex number for this machine and this WMI class.</summary>
        Private Function Serienummer(soort As String) As String
            Dim id As String = If(File.Exists("/etc/machine-id"), File.ReadAllText("/etc/machine-id").Trim(), Environment.MachineName)
            Using sha As SHA256 = SHA256.Create()
                Return BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(soort & id)), 0, 8).Replace("-", "")
            End Using
        End Function

        Function Run(programma As String, argumenten As String) As String
            Dim info As New ProcessStartInfo(programma, argumenten) With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}
            Try
                Using p As Process = Process.Start(info)
                    Dim uit As String = p.StandardOutput.ReadToEnd()
                    p.WaitForExit()
                    Return uit
                End Using
            Catch ex As ComponentModel.Win32Exception
                ' When lpstat cannot be started, no printers are reported here rather than an
                ' error.
                Return ""
            End Try
        End Function
    End Module

End Namespace
