Imports System.IO

Namespace DradeTor
''' <summary>
''' File extensions of the saved files and the status-file texts. A file is saved under its main
''' extension and copied under its backup extension; the other names stand for one of the two.
''' </summary>
Public Module FileActions

    ''' <summary>The main extension: the extension as given (".ecf", ".pst", ".evt").</summary>
    Public Function FORMAT_EXT(extension As String) As String
        Return extension
    End Function

    ''' <summary>The backup extension: the main one with "bak" appended (".ecf" gives ".ecfbak").</summary>
    Public Function FORMAT_BACKUP_EXT(extension As String) As String
        Return extension & "bak"
    End Function

    Public ReadOnly FormatFileExtension As Func(Of String, String) = AddressOf FORMAT_EXT
    Public ReadOnly ConfigurationFileExtension As Func(Of String, String) = AddressOf FORMAT_EXT
    Public ReadOnly GetString As Func(Of String, String) = AddressOf FORMAT_EXT
    Public ReadOnly GetFileExtension As Func(Of String, String) = AddressOf FORMAT_BACKUP_EXT
    Public ReadOnly ResolveFileExtension As Func(Of String, String) = AddressOf FORMAT_BACKUP_EXT
    Public ReadOnly OldConfigurationFileExtension As Func(Of String, String) = AddressOf FORMAT_BACKUP_EXT

    ''' <summary>
    ''' Opens the stream, or returns Nothing when the file cannot be opened.
    ''' </summary>
    Public Function SafeFileStreamOpen(path As String, mode As FileMode, access As FileAccess) As FileStream
        Try
            Return New FileStream(path, mode, access)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ' The checksum text after the JSON of a saved file: eight hex digits.
    Public Const FORMAT_String As String = "X8"
    Public Const sHex_format As String = FORMAT_String
    Public Const LOAD_ERR As String = "Status file"
    Public Const LOAD_ERR_FILE As String = "The status file with the extension "
    Public Const LOAD_ERR_EXT_ROAM_CFG As String = " could not be read: it is damaged."
    Public Const LOAD_ERR_EXT_ROAM_CFG_OLD As String = " could not be read: the backup status file is damaged."
    Public Const EMPTY_MASTERPANEL_FILE_MESSAGE As String = ""

End Module
End Namespace
