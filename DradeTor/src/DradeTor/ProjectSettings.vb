Namespace DradeTor
''' <summary>
''' Separators, formats and bounds the EventTextMapper helpers use.
''' </summary>
Public NotInheritable Class ProjectSettings
    Public Const StringStartSign As String = ""
    ' Put before each hex pair so that ChrW reads it as a hexadecimal number.
    Public Const StringEndSign As String = "&H"
    Public Const StringNullChar As String = ""
    Public Const StringSizeSeperationSign As String = "x"
    Public Const StringIpSplitSign As String = "{0}.{1}.{2}.{3}"
    ' The loader reads the last 8 characters as the checksum.
    Public Const StringHexNumber As String = "X8"
    Public Const StringHexSubStringLength As String = "X8"
    Public Const StringNotApplicable As String = "-"
    Public Const ParentEventValueInTblConnection As String = "-"
    Public Const StackTraceString As String = vbCrLf
    Public Const regexStringIp As String = "^\d{1,3}\.\d{1,3}\.\d{1,3}\.\d{1,3}$"
    Public Const regexStringEmail As String = "^[^@\s]+@[^@\s]+\.[^@\s]+$"
    Public Const ErrorInAlarmName As String = "Unknown language: {0}"
    Public Const ErrorInScheduleName As String = "Unknown language: {0}"
    Public Const ErrorOutOfTruncateBitRange As String = "The number of bits must be between 0 and 8."
    ' The three ranges of hex digits: A-F, a-f and 0-9.
    Public Const hexavalueAlphaStart_Cap As Char = "A"c
    Public Const hexavalueAlphaEnd_Cap As Char = "F"c
    Public Const hexavalueAlphaStart_small As Char = "a"c
    Public Const hexavalueAlphaEnd_small As Char = "f"c
    Public Const hexavalueDigitStart As Char = "0"c
    Public Const hexavalueDigitEnd As Char = "9"c
End Class
End Namespace
