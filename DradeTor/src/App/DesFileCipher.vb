Imports System
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace App
Module DesFileCipher
    Declare Sub ZeroMemory Lib "kernel32.dll" Alias "ZeroMemory" (ByVal p0 As IntPtr, ByVal p1 As Int32)

    Function GenerateKey() As String
        Dim desProvider As DESCryptoServiceProvider = DES.Create
        Return ASCIIEncoding.ASCII.GetString(desProvider.Key)
    End Function
    Public Sub EncryptFile(sInputFilename As String,
    sOutputFilename As String,
    key As String)

        Dim fsInput As New FileStream(sInputFilename, FileMode.Open, FileAccess.Read)
        Dim fsEncrypted As New FileStream(sOutputFilename, FileMode.Create, FileAccess.Write)

        Dim IDESP As New DESCryptoServiceProvider()
        IDESP.Key = ASCIIEncoding.ASCII.GetBytes(key)
        IDESP.IV = ASCIIEncoding.ASCII.GetBytes(key)

        Dim desencrypt As ICryptoTransform = IDESP.CreateEncryptor()
        Dim cryptostream As New CryptoStream(fsEncrypted,
        desencrypt,
        CryptoStreamMode.Write)

        Dim bytearrayinput(fsInput.Length - 1) As Byte
        fsInput.Read(bytearrayinput, 0, bytearrayinput.Length)
        cryptostream.Write(bytearrayinput, 0, bytearrayinput.Length)
        cryptostream.Close()

    End Sub ' EncryptFile

    Public Sub DecryptFile(sInputFilename As String,
    sOutputFilename As String,
    key As String)

        Dim IDESP As New DESCryptoServiceProvider()
        IDESP.Key = ASCIIEncoding.ASCII.GetBytes(key)
        IDESP.IV = ASCIIEncoding.ASCII.GetBytes(key)

        Dim fsInput As New FileStream(sInputFilename, FileMode.Open, FileAccess.Read)
        Dim desdencrypt As ICryptoTransform = IDESP.CreateDecryptor()
        Dim cryptostreamDecr As New CryptoStream(fsInput,
        desdencrypt,
        CryptoStreamMode.Read)
        Dim fsDecrypted As New StreamWriter(sOutputFilename)
        fsDecrypted.Write(New StreamReader(cryptostreamDecr).ReadToEnd)
        fsDecrypted.Flush()
        fsDecrypted.Close()
    End Sub ' DecryptFile
End Module
End Namespace
