Namespace DradeTor
''' <summary>
''' What FrmMain.CryptFile does with the file.
''' </summary>
Public Enum CryptoAction
    ActionEncrypt = 1
    ActionDecrypt = 2
End Enum
End Namespace
