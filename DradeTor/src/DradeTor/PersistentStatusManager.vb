' Keeps an encrypted snapshot of MasterPanel1's runtime status on disk and restores it at startup.
' A one-minute timer calls Update_Persistent_Status_File_IfNeeded, which serializes MasterPanel1
' to JSON with GetStatusToSave and passes it to PersistentStatusSave only when the text differs
' from LastSaved_Status. PersistentStatusSave appends a CRC32 text, encrypts the result, and
' writes the same ciphertext to a main file and to a twin with the backup extension.
' PersistentStatusLoad reverses those steps, verifies the checksum and copies status fields into
' MasterPanel1 where list counts agree, and TryToLoadStatusIxneria2File falls back from main file
' to backup to a fresh save. Option Compare Text makes the = and <> string tests here
' case-insensitive, including the extension checks and the checksum comparison.
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Threading
Imports NamedPipeWrapper

Imports Newtonsoft.Json

Imports App

Imports Timer = System.Timers.Timer
Imports ElapsedEventArgs = System.Timers.ElapsedEventArgs
Namespace DradeTor
Public Class PersistentStatusManager
#Region "Members"
    ''' <summary>
    ''' Serializes Update_Persistent_Status_File_IfNeeded so a timed call and a direct call cannot
    ''' compute and write at the same time.
    ''' </summary>
    Private sem_Pers_Status_writing As New Semaphore(1, 1)
    ''' <summary>
    ''' Guards saving_is_Suspended; the timer handler holds it for the whole save, so Suspend blocks
    ''' until a timed save already running has finished.
    ''' </summary>
    Private sem_suspendCount As New Semaphore(1, 1)
    ''' <summary>
    ''' Elapsed fires on a thread-pool thread every 60000 ms and repeats, because AutoReset keeps
    ''' its default of True.
    ''' </summary>
    Private tmrSaveOnInterval As Timer = New Timer() With {.Interval = 60000}
    ''' <summary>
    ''' Nesting count set by Suspend and Release; two Suspend calls need two Release calls before
    ''' timed saves resume.
    ''' </summary>
    Private saving_is_Suspended As Integer
#End Region

#Region "Constructors"
    ''' <summary>
    ''' The first tick comes one minute after construction and writes nothing until LastSaved_Status
    ''' has been set by a load or save.
    ''' </summary>
    Public Sub New()
        ' Hook up the Elapsed event for the timer. 
        AddHandler tmrSaveOnInterval.Elapsed, AddressOf PersistentStatusTimer_Elapsed
        tmrSaveOnInterval.Start()
    End Sub
#End Region

#Region "EventHandlers"
    Private Sub PersistentStatusTimer_Elapsed(sender As Object, e As ElapsedEventArgs)
        sem_suspendCount.WaitOne()
        ' The early return must release the semaphore too, or the next tick, Suspend or Release
        ' would block forever.
        If (saving_is_Suspended > 0) Then
            sem_suspendCount.Release()
            Return
        End If
        Update_Persistent_Status_File_IfNeeded()
        sem_suspendCount.Release()
    End Sub
#End Region

#Region "Physical data access functions"
    ''' <summary>
    ''' The backup is written beside pathToSave under the same base name with the backup extension.
    ''' When status_string is Nothing, the live MasterPanel1 is serialized here. Errors are toasted
    ''' and logged, not rethrown, so the caller cannot tell whether the write succeeded.
    ''' </summary>
    Public Sub PersistentStatusSave(ByVal pathToSave As String, Optional status_string As String = Nothing)
        'Check to see that the user has input a file path to save and set the file in it
        Dim filepath As String = pathToSave
        Dim backUpFileName As String = Path.ChangeExtension(filepath, FORMAT_BACKUP_EXT(GenDef._AppPersistentStatusFileExt)) 'backup file name

        Try
            Dim statusStr As String = If(status_string Is Nothing, GetStatusToSave, status_string)

            ' Stored before the checksum and encryption so that it equals the plain JSON that
            ' HaveStausChange later compares. It stays updated even if a later step returns early
            ' or throws.
            LastSaved_Status = statusStr

            Dim checksum = Crc32.ComputeChecksum(Encoding.UTF8.GetBytes(statusStr)).ToString(FORMAT_String)

            ' PersistentStatusLoad treats the last 8 characters of the decrypted text as this
            ' checksum, so the appended text has to be exactly 8 characters long.
            statusStr = statusStr + checksum

            Dim encryptedMsg As String = Encrypt.EncryptString(statusStr)

            'Making sure the directory alredy exist or creatin it
            If Not Directory.Exists(Path.GetDirectoryName(filepath)) Then
                Directory.CreateDirectory(Path.GetDirectoryName(filepath))
            End If

            ' Creo un file vuoto (anche se il file esiste già)
            Dim bkup_file_Stream As FileStream = SafeFileStreamOpen(filepath, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            ' A Nothing stream ends the save without a toast or log entry and leaves the remaining
            ' files unwritten.
            If bkup_file_Stream Is Nothing Then
                Return
            End If
            Dim bkupStreamWriter As StreamWriter = New StreamWriter(bkup_file_Stream, Encoding.Default)
            bkupStreamWriter.Close()
            bkup_file_Stream.Close()

            Dim file_Stream As FileStream = SafeFileStreamOpen(filepath, FileMode.Create, FileAccess.Write)
            If file_Stream Is Nothing Then
                Return
            End If
            Dim SW As StreamWriter = New StreamWriter(file_Stream, Encoding.Default)
            SW.Write(encryptedMsg)
            SW.Close()
            file_Stream.Close()

            ' Scrivo il file di backup
            Dim emptyBackUp_file_Stream As FileStream = SafeFileStreamOpen(backUpFileName, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            If emptyBackUp_file_Stream Is Nothing Then
                Return
            End If
            Dim emptyBackUpSW As StreamWriter = New StreamWriter(emptyBackUp_file_Stream, Encoding.Default)
            emptyBackUpSW.Close()
            emptyBackUp_file_Stream.Close()

            ' The backup gets the identical ciphertext, so either file alone restores the same
            ' state.
            Dim backUp_file_Stream As FileStream = SafeFileStreamOpen(backUpFileName, FileMode.Create, FileAccess.Write)
            If backUp_file_Stream Is Nothing Then
                Return
            End If
            Dim backUpSW As StreamWriter = New StreamWriter(backUp_file_Stream, Encoding.Default)
            backUpSW.Write(encryptedMsg)
            backUpSW.Close()
            backUp_file_Stream.Close()

        Catch ex As Exception
            FrmMain.ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(LOAD_ERR, ex.Message & ControlChars.NewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once the file decrypts, verifies and parses, even if count mismatches mean
    ''' nothing was copied. A missing file returns False quietly. A failed decryption or checksum
    ''' shows a message chosen by the file extension, and any other error is toasted and logged.
    ''' </summary>
    Public Function PersistentStatusLoad(ByVal statusFile_Path As String) As Boolean
        Dim file_Path As String = statusFile_Path

        Try
            ' Create or open file and read text
            Dim check_Stream As FileStream = New FileStream(file_Path, FileMode.Open, FileAccess.Read)
            Dim checkSR As StreamReader = New StreamReader(check_Stream, Encoding.Default)
            checkSR.Close()
            check_Stream.Close()

            Dim file_Stream As FileStream = New FileStream(file_Path, FileMode.Open, FileAccess.Read)
            Dim SR As StreamReader = New StreamReader(file_Stream, Encoding.Default)
            Dim statusMsg As String = SR.ReadToEnd()
            SR.Close()
            file_Stream.Close()

            Dim decryptedMsg As String
            Try
                decryptedMsg = Encrypt.DecryptString(statusMsg)
            Catch ex As Exception
                If Path.GetExtension(statusFile_Path) = FORMAT_EXT(GenDef._AppPersistentStatusFileExt) Then
                    MsgBox(LOAD_ERR_FILE & Path.GetExtension(statusFile_Path) & LOAD_ERR_EXT_ROAM_CFG)
                    Return False
                ElseIf Path.GetExtension(statusFile_Path) = (FORMAT_BACKUP_EXT(GenDef._AppPersistentStatusFileExt)) Then
                    MsgBox(LOAD_ERR_FILE & Path.GetExtension(statusFile_Path) & LOAD_ERR_EXT_ROAM_CFG_OLD)
                    Return False
                Else
                    Return False
                End If
            End Try

            ' Example: 1000 decrypted characters give the checksum from positions 992 to 999 and
            ' the JSON from the first 992. Text shorter than 8 characters makes Substring throw,
            ' which the outer Catch reports before returning False.
            Dim ChkSum1 As String = decryptedMsg.Substring(decryptedMsg.Length - 8)
            decryptedMsg = decryptedMsg.Substring(0, decryptedMsg.Length - 8)

            Dim ChkSum2 = Crc32.ComputeChecksum(Encoding.UTF8.GetBytes(decryptedMsg)).ToString(FORMAT_String)

            ' Under Option Compare Text, letter-case differences between the stored checksum text
            ' and the recomputed one do not count as a mismatch.
            If ChkSum1 <> ChkSum2 Then

                If Path.GetExtension(statusFile_Path) = FORMAT_EXT(GenDef._AppPersistentStatusFileExt) Then
                    MsgBox(LOAD_ERR_FILE & Path.GetExtension(statusFile_Path) & LOAD_ERR_EXT_ROAM_CFG)
                    Return False
                ElseIf Path.GetExtension(statusFile_Path) = (FORMAT_BACKUP_EXT(GenDef._AppPersistentStatusFileExt)) Then
                    MsgBox(LOAD_ERR_FILE & Path.GetExtension(statusFile_Path) & LOAD_ERR_EXT_ROAM_CFG_OLD)
                    Return False
                Else
                    Return False
                End If

            End If

            ' Set before the merge so the next timed check compares the live status against what
            ' this file held.
            LastSaved_Status = decryptedMsg

            Dim fileMM As New MasterPanel
            ' De-serialization
            fileMM = JsonConvert.DeserializeObject(Of MasterPanel)(decryptedMsg, New JsonSerializerSettings() With {
                .ContractResolver = New HoneySerializationContractResolver(Of JsonPersistenceAttrib)
            })


            ' Restoring is positional: gateway i in the file updates gateway i in MasterPanel1, so
            ' it runs only when both gateway counts are equal. With 3 gateways in the file and 4
            ' live, nothing is copied and the method still returns True.
            If fileMM.Gateways.Count = MasterPanel1.Gateways.Count Then

                For Gtw = 0 To fileMM.Gateways.Count - 1

                    MasterPanel1.Gateways(Gtw).Status = fileMM.Gateways(Gtw).Status

                    ' A zero counter or a False timed-out flag in the file never overwrites the
                    ' live value; only non-zero counters and True flags carry over.
                    If (fileMM.Gateways(Gtw).TimeoutCounter <> 0) Then
                        MasterPanel1.Gateways(Gtw).TimeoutCounter = fileMM.Gateways(Gtw).TimeoutCounter
                    End If
                    If fileMM.Gateways(Gtw).Communication_TimedOut = True Then
                        MasterPanel1.Gateways(Gtw).Communication_TimedOut = fileMM.Gateways(Gtw).Communication_TimedOut
                    End If


                    ' Each child list is matched by position and restored only when its own count
                    ' agrees. A mismatch skips just that list, while the gateway fields above are
                    ' still restored.
                    If fileMM.Gateways(Gtw).WLessLuminairies.Count = MasterPanel1.Gateways(Gtw).WLessLuminairies.Count Then


                        For Lum = 0 To fileMM.Gateways(Gtw).WLessLuminairies.Count - 1
                            MasterPanel1.Gateways(Gtw).WLessLuminairies(Lum).Status = fileMM.Gateways(Gtw).WLessLuminairies(Lum).Status
                            If (fileMM.Gateways(Gtw).WLessLuminairies(Lum).TimeoutCounter <> 0) Then
                                MasterPanel1.Gateways(Gtw).WLessLuminairies(Lum).TimeoutCounter = fileMM.Gateways(Gtw).WLessLuminairies(Lum).TimeoutCounter
                            End If
                            If fileMM.Gateways(Gtw).WLessLuminairies(Lum).Communication_TimedOut = True Then
                                MasterPanel1.Gateways(Gtw).WLessLuminairies(Lum).Communication_TimedOut = fileMM.Gateways(Gtw).WLessLuminairies(Lum).Communication_TimedOut
                            End If
                        Next
                    End If
                    If fileMM.Gateways(Gtw).Extenders.Count = MasterPanel1.Gateways(Gtw).Extenders.Count Then


                        For Lum = 0 To fileMM.Gateways(Gtw).Extenders.Count - 1
                            MasterPanel1.Gateways(Gtw).Extenders(Lum).Status = fileMM.Gateways(Gtw).Extenders(Lum).Status
                            If (fileMM.Gateways(Gtw).Extenders(Lum).TimeoutCounter <> 0) Then
                                MasterPanel1.Gateways(Gtw).Extenders(Lum).TimeoutCounter = fileMM.Gateways(Gtw).Extenders(Lum).TimeoutCounter
                            End If
                            If fileMM.Gateways(Gtw).Extenders(Lum).Communication_TimedOut = True Then
                                MasterPanel1.Gateways(Gtw).Extenders(Lum).Communication_TimedOut = fileMM.Gateways(Gtw).Extenders(Lum).Communication_TimedOut
                            End If
                        Next
                    End If
                Next
            End If

            Return True

        Catch ex As System.IO.FileNotFoundException
            Return False
        Catch ex As Exception
            FrmMain.ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(LOAD_ERR, ex.Message & ControlChars.NewLine & ex.StackTrace)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Tries the main file, then the backup-extension file, then falls back to saving the current
    ''' state; each save rewrites both files. A successful backup load leaves the main file as it is
    ''' until a later timed save finds a changed status. Except when both files exist and both fail,
    ''' the fallback save builds its target path from CurrentWorkingFilePath, not ConfigFile_Path.
    ''' </summary>
    Public Sub TryToLoadStatusIxneria2File(ByVal ConfigFile_Path As String)
        Dim statusFile_Path As String = BuildBackupFilePath(ConfigFile_Path, FORMAT_EXT(GenDef._AppPersistentStatusFileExt))
        If (File.Exists(statusFile_Path)) Then
            If Not PersistentStatusLoad(statusFile_Path) Then
                If (File.Exists(Path.ChangeExtension(statusFile_Path, FORMAT_BACKUP_EXT(GenDef._AppPersistentStatusFileExt)))) Then
                    If Not PersistentStatusLoad(Path.ChangeExtension(statusFile_Path, FORMAT_BACKUP_EXT(GenDef._AppPersistentStatusFileExt))) Then
                        ' Ricrea il file di stato Ixneria
                        PersistentStatusSave(statusFile_Path, GetStatusToSave)
                    End If
                Else
                    ' Ricrea il file di stato Ixneria
                    PersistentStatusSave(BuildBackupFilePath(CurrentWorkingFilePath, FORMAT_EXT(GenDef._AppPersistentStatusFileExt)), GetStatusToSave)
                End If
            End If
        ElseIf (File.Exists(Path.ChangeExtension(statusFile_Path, FORMAT_BACKUP_EXT(GenDef._AppPersistentStatusFileExt)))) Then
            If Not PersistentStatusLoad(Path.ChangeExtension(statusFile_Path, FORMAT_BACKUP_EXT(GenDef._AppPersistentStatusFileExt))) Then
                PersistentStatusSave(BuildBackupFilePath(CurrentWorkingFilePath, FORMAT_EXT(GenDef._AppPersistentStatusFileExt)), GetStatusToSave)
            End If
        Else
            ' Ricrea il file di stato Ixneria
            PersistentStatusSave(BuildBackupFilePath(CurrentWorkingFilePath, FORMAT_EXT(GenDef._AppPersistentStatusFileExt)), GetStatusToSave)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same contract resolver type as PersistentStatusLoad, so saving and loading handle
    ''' the same member set. The returned text also serves as the change-detection key.
    ''' </summary>
    Private Function GetStatusToSave() As String

        Dim settings As New JsonSerializerSettings() With {
            .ReferenceLoopHandling = ReferenceLoopHandling.Serialize,
            .ContractResolver = New HoneySerializationContractResolver(Of JsonPersistenceAttrib)
        }

        Dim mm As New MasterPanel
        ' Serialization
        'Serialize MasterPanel to Json string to save
        Dim statusStr As String = JsonConvert.SerializeObject(MasterPanel1, Formatting.Indented, settings)

        Return statusStr
    End Function

    ''' <summary>
    ''' Does nothing while LastSaved_Status is Nothing, so no file is written before a load or save
    ''' has run. Otherwise it serializes all of MasterPanel1 on every call, even when nothing has
    ''' changed.
    ''' </summary>
    Public Sub Update_Persistent_Status_File_IfNeeded()

        sem_Pers_Status_writing.WaitOne()

        Try
            If LastSaved_Status IsNot Nothing Then
                Dim newStatus As String = GetStatusToSave()
                If HaveStausChange(LastSaved_Status, newStatus) Then
                    'Update  status files

                    PersistentStatusSave(BuildBackupFilePath(CurrentWorkingFilePath, FORMAT_EXT(GenDef._AppPersistentStatusFileExt)), newStatus)

                End If
            End If

        Catch ex As Exception
            FrmMain.ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(LOAD_ERR, ex.Message & ControlChars.NewLine & ex.StackTrace)

        End Try

        ' The Catch absorbs every exception, so this release is always reached.
        sem_Pers_Status_writing.Release()

    End Sub

    ''' <summary>
    ''' String.Equals compares ordinally and ignores Option Compare Text, so any difference, case or
    ''' whitespace included, counts as a change. laststatuss must not be Nothing; the caller here
    ''' checks that first.
    ''' </summary>
    Private Function HaveStausChange(laststatuss As String, newstatus As String) As Boolean

        If laststatuss.Equals(newstatus) Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' StreamWriter without an encoding writes UTF-8, not the Encoding.Default used by save and
    ''' load. OpenOrCreate does not truncate an existing file.
    ''' </summary>
    Private Sub CreateEmptyFile(ByVal filePath As String)

        If Not Directory.Exists(Path.GetDirectoryName(filePath)) Then
            Directory.CreateDirectory(Path.GetDirectoryName(filePath))
        End If

        Dim file_Stream As FileStream = New FileStream(filePath, FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim SW As StreamWriter = New StreamWriter(file_Stream)
        SW.Write(EMPTY_MASTERPANEL_FILE_MESSAGE)
        SW.Close()
        file_Stream.Close()
    End Sub
#End Region

#Region "Other public sub"
    ''' <summary>
    ''' The timer handler holds sem_suspendCount while it saves, so when Suspend returns no timed
    ''' save is running, and none starts until the count drops back to zero or below.
    ''' </summary>
    Public Sub Suspend()
        Dim a As Integer
        sem_suspendCount.WaitOne()

        a = saving_is_Suspended
        saving_is_Suspended = saving_is_Suspended + 1

        sem_suspendCount.Release()
    End Sub

    ''' <summary>
    ''' Must pair with an earlier Suspend. The count has no lower bound, and at zero or below timed
    ''' saves run again.
    ''' </summary>
    Public Sub Release()
        Dim a As Integer
        sem_suspendCount.WaitOne()

        saving_is_Suspended = saving_is_Suspended - 1
        a = saving_is_Suspended

        sem_suspendCount.Release()
    End Sub

#End Region

End Class
End Namespace
