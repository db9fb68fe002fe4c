Namespace DradeTor
''' <summary>
''' The standard CRC-32 (polynomial 0xEDB88320, reflected, initial value and final XOR
''' 0xFFFFFFFF). Saved project and status files carry its 8-hex-digit text after the JSON.
''' </summary>
Public NotInheritable Class Crc32

    Private Shared ReadOnly Table As UInteger() = BuildTable()

    Private Shared Function BuildTable() As UInteger()
        Dim result(255) As UInteger
        For n As UInteger = 0 To 255
            Dim c As UInteger = n
            For k As Integer = 0 To 7
                If (c And 1UI) <> 0 Then
                    c = &HEDB88320UI Xor (c >> 1)
                Else
                    c >>= 1
                End If
            Next
            result(CInt(n)) = c
        Next
        Return result
    End Function

    Public Shared Function ComputeChecksum(bytes As Byte()) As UInteger
        Dim crc As UInteger = &HFFFFFFFFUI
        For Each b As Byte In bytes
            crc = Table(CInt((crc Xor b) And &HFFUI)) Xor (crc >> 8)
        Next
        Return crc Xor &HFFFFFFFFUI
    End Function

End Class
End Namespace
