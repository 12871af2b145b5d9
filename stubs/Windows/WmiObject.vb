' Stand-in for the COM moniker GetObject("Winmgmts:"), compiled into 001 (whose root namespace it takes): the VB
' runtime's GetObject cannot create ActiveX objects under Mono. The WMI service it hands back answers ExecQuery
' through the WMI stand-in (stubs/System.Management); any other name goes to the VB runtime as before.
Friend Module WmiObject
    Friend Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If PathName IsNot Nothing AndAlso PathName.StartsWith("winmgmts", StringComparison.OrdinalIgnoreCase) Then
            Return New System.Management.SWbemServices()
        End If
        Return Interaction.GetObject(PathName, [Class])
    End Function
End Module
