' Stand-in for System.Windows.Forms.SystemInformation, compiled into 001 (whose root namespace it takes), because
' Mono's SystemInformation.PowerStatus throws NotImplementedException. PowerStatus reports mains power from
' /sys/class/power_supply (online when the machine has no mains supply there to ask); the other members the
' program reads hand on to the real class.
Friend NotInheritable Class SystemInformation

    Friend Class StroomStatus
        ''' <summary>Offline only when a mains supply is listed and reports that it is not connected.</summary>
        Friend ReadOnly Property PowerLineStatus As PowerLineStatus
            Get
                Dim map As String = "/sys/class/power_supply"
                If IO.Directory.Exists(map) Then
                    For Each voeding In IO.Directory.GetDirectories(map)
                        Dim soort = IO.Path.Combine(voeding, "type"), aan = IO.Path.Combine(voeding, "online")
                        If IO.File.Exists(soort) AndAlso IO.File.ReadAllText(soort).Trim() = "Mains" AndAlso IO.File.Exists(aan) Then
                            If IO.File.ReadAllText(aan).Trim() = "0" Then Return PowerLineStatus.Offline
                        End If
                    Next
                End If
                Return PowerLineStatus.Online
            End Get
        End Property
    End Class

    Friend Shared ReadOnly Property PowerStatus As New StroomStatus

    Friend Shared ReadOnly Property VerticalScrollBarWidth As Integer
        Get
            Return Windows.Forms.SystemInformation.VerticalScrollBarWidth
        End Get
    End Property

    Friend Shared ReadOnly Property MouseWheelScrollLines As Integer
        Get
            Return Windows.Forms.SystemInformation.MouseWheelScrollLines
        End Get
    End Property
End Class
