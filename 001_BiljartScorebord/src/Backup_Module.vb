Module Backup_Module
    ''' <summary>
    ''' The drive letter of a volume in a device-change message: bit 0 of the unit mask is A, bit 1 is B, and so on.
    ''' </summary>
    Friend Function GetDriveLetterFromMask(unitmask As Integer) As String
        For i As Integer = 0 To 25
            If (unitmask And (1 << i)) <> 0 Then Return Chr(Asc("A"c) + i)
        Next
        Return ""
    End Function
End Module
