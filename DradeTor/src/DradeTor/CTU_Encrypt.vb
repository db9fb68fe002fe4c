Namespace DradeTor
''' <summary>
''' Cipher of the radio payload (shared with the gateway side). Length-preserving; each output
''' byte depends only on the input bytes before it and itself, so the callers' trailing dummy
''' byte can be dropped after encryption. The random first byte of a payload changes every
''' byte after it. CTU_Decrypt inverts EncryptBuffer.
''' </summary>
Public NotInheritable Class CTU_Encrypt

    Private Shared ReadOnly Key As Byte() = {&H5A, &H3C, &H96, &HE1, &H27, &HB4, &H4D, &H78}

    Public Shared Function EncryptBuffer(plain As Byte()) As Byte()
        Dim result(plain.Length - 1) As Byte
        Dim feedback As Integer = Key(Key.Length - 1)
        For i As Integer = 0 To plain.Length - 1
            result(i) = CByte(plain(i) Xor Key(i Mod Key.Length) Xor feedback)
            feedback = (feedback * 31 + result(i)) And &HFF
        Next
        Return result
    End Function

    Public Shared Function CTU_Decrypt(cipher As Byte()) As Byte()
        Dim result(cipher.Length - 1) As Byte
        Dim feedback As Integer = Key(Key.Length - 1)
        For i As Integer = 0 To cipher.Length - 1
            result(i) = CByte(cipher(i) Xor Key(i Mod Key.Length) Xor feedback)
            feedback = (feedback * 31 + cipher(i)) And &HFF
        Next
        Return result
    End Function

End Class
End Namespace
