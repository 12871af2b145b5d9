' Stand-in for ManagedWifi.dll (NativeWifi): only the members 001's CheckWifi calls. It reports the wireless
' interfaces Linux lists under /sys/class/net (those with a "wireless" folder); one whose link is up is connected,
' to the network that iwgetid names. A machine without Wi-Fi, such as this one, has none.
Public Class WlanClient

    Public ReadOnly Property Interfaces As WlanInterface()
        Get
            Dim lijst As New List(Of WlanInterface)
            If IO.Directory.Exists("/sys/class/net") Then
                For Each kaart In IO.Directory.GetDirectories("/sys/class/net")
                    If IO.Directory.Exists(IO.Path.Combine(kaart, "wireless")) Then lijst.Add(New WlanInterface(IO.Path.GetFileName(kaart)))
                Next
            End If
            Return lijst.ToArray()
        End Get
    End Property

    Public Class WlanInterface
        Private ReadOnly Naam As String

        Friend Sub New(naam As String)
            Me.Naam = naam
        End Sub

        ''' <summary>The current connection; throws when the interface is not connected, as the Windows API does.</summary>
        Public ReadOnly Property CurrentConnection As Wlan.WlanConnectionAttributes
            Get
                Dim status = IO.File.ReadAllText(IO.Path.Combine("/sys/class/net", Naam, "operstate")).Trim()
                If status <> "up" Then Throw New ComponentModel.Win32Exception(&H139F, "Niet verbonden")
                Dim info As New Diagnostics.ProcessStartInfo("iwgetid", Naam & " -r") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                Dim naamNet As String = ""
                Try
                    Using p = Diagnostics.Process.Start(info)
                        naamNet = p.StandardOutput.ReadToEnd().Trim()
                    End Using
                Catch ex As ComponentModel.Win32Exception
                End Try
                Dim ssid = Text.Encoding.ASCII.GetBytes(naamNet)
                Return New Wlan.WlanConnectionAttributes With {
                    .wlanAssociationAttributes = New Wlan.WlanAssociationAttributes With {
                        .dot11Ssid = New Wlan.Dot11Ssid With {.SSID = ssid, .SSIDLength = CUInt(ssid.Length)}}}
            End Get
        End Property
    End Class
End Class

Public Class Wlan
    Public Structure Dot11Ssid
        Public SSIDLength As UInteger
        Public SSID As Byte()
    End Structure

    Public Structure WlanAssociationAttributes
        Public dot11Ssid As Dot11Ssid
    End Structure

    Public Structure WlanConnectionAttributes
        Public wlanAssociationAttributes As WlanAssociationAttributes
    End Structure
End Class
