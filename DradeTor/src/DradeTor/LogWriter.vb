Option Explicit On
Option Strict On

Imports System.IO
Imports App

Namespace DradeTor
Public Class LogWriter

    Private myDocsPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
    ''' <summary>
    ''' These initializers call AllLogsPath, which reads myDocsPath. Initializers run in declaration
    ''' order, so myDocsPath must stay declared above them. These three paths are fixed when the
    ''' instance is built and carry no date, so each file keeps growing across days.
    ''' </summary>
    Dim debugfilename_NetConfigUpdate_Log As String = AllLogsPath & My.Resources.StrDblQ_DradeTor__NetConfig_debug_log_Dbl_Q
    Dim debugfilename_ManualNetConfigUpdate_Log As String = AllLogsPath & My.Resources.StrDblQ_DradeTor__ManualNetConfig_debug_log_Dbl_Q
    Dim debugfilename_StartSystemTestProcess As String = AllLogsPath & My.Resources.StrDblQ_DradeTor__SystemTestProcess_debug_log_Dbl_Q

    ''' <summary>
    ''' Each instance owns its own semaphores, so only callers sharing one LogWriter exclude each
    ''' other. With a maximum count of 1, a Release without a matching WaitOne throws
    ''' SemaphoreFullException.
    ''' </summary>
    Dim sem_TX_CommLog As System.Threading.Semaphore = New System.Threading.Semaphore(1, 1) 'Used for thread safe access to file.
    Dim sem_ErrorsLog As System.Threading.Semaphore = New System.Threading.Semaphore(1, 1) 'Used for thread safe access to file.
    Dim sem_CommLog As System.Threading.Semaphore = New System.Threading.Semaphore(1, 1) 'Used for thread safe access to file.
    Dim sem_Analytic_commLog As System.Threading.Semaphore = New System.Threading.Semaphore(1, 1) 'Used for thread safe access to file.
    Dim sem_EventsLog As System.Threading.Semaphore = New System.Threading.Semaphore(1, 1) 'Used for thread safe access to file.
    Dim sem_NetConfigLog As System.Threading.Semaphore = New System.Threading.Semaphore(1, 1) 'Used for thread safe access to file.
    Dim sem_ManualNetConfigLog As System.Threading.Semaphore = New System.Threading.Semaphore(1, 1) 'Used for thread safe access to file.
    Dim sem_SystemTestProcessLog As System.Threading.Semaphore = New System.Threading.Semaphore(1, 1) 'Used for thread safe access to file.

    ''' <summary>
    ''' directory path to the location of the application logs
    ''' </summary>
    Public ReadOnly Property AllLogsPath() As String
        Get
            ' Plain concatenation, so GenDef._AppLogFilesDir has to begin with a path separator,
            ' since the MyDocuments path does not end with one.
            Return myDocsPath & GenDef._AppLogFilesDir
        End Get
    End Property

    Public Sub WriteTo_TX_CommLog(ByVal src_IP_or_Serial As String, ByVal packet As String)

        ' Every path through the Try must reach the Release at the end. An early Return, or an
        ' exception escaping the Catch, would leave the semaphore taken and block every later
        ' call.
        sem_TX_CommLog.WaitOne() 'Only allow 1 thread at a time into this function

        Try

            ' The setting is read on every call inside the lock, so turning logging off takes
            ' effect from the next write.
            If (EventTextMapper.MasterPanel1.Settings.CommunicationLogging = True) Then 'do NOT continue if communication logging is disabled!

                ' The name is rebuilt from DateTime.Now on each call, so the first write after
                ' midnight goes to a new dated file.
                Dim path As String = String.Format(My.Resources.StrDblQ_0_TX_Traffic_1_log_txt_Dbl_Q, AllLogsPath, DateTime.Now.ToString(My.Resources.StrDblQ_yyyy_MM_dd_Dbl_Q))

                ' PadRight only pads. A 9-character serial gets 6 trailing spaces, but anything
                ' longer than 15 is written whole, so columns line up only for values up to 15
                ' characters.
                Dim src_IP_or_Serial_padded = src_IP_or_Serial.PadRight(15, CChar(" ")) 'Guarantee max length

                If Not System.IO.Directory.Exists(AllLogsPath) Then
                    System.IO.Directory.CreateDirectory(AllLogsPath)
                End If


                Dim fs As FileStream = New FileStream(path, FileMode.OpenOrCreate, FileAccess.ReadWrite)

                Dim sw0 As New StreamWriter(fs)
                sw0.Close()
                ' This handle was opened with the default read-only sharing. It must be closed
                ' before the file is reopened for Append, or that second open fails with an
                ' IOException. Closing sw0 also closes fs.
                fs.Close() 'free up the file (release pointer back to beginning of log!)

                'APPEND the text to the file (don't create a new file)
                Dim fs1 As New FileStream(path, FileMode.Append, FileAccess.Write)
                Dim sw = New StreamWriter(fs1)

                sw.WriteLine(String.Format(My.Resources.StrDblQ_0_1_2_Dbl_Q, src_IP_or_Serial_padded, DateTime.Now, packet))
                sw.Close()
                fs1.Close()

            End If

        Catch ex As Exception
            ' This test matches UnauthorizedAccessException exactly, not derived types. Any other
            ' exception, such as one from a Nothing argument, is shown by its message and
            ' the entry is lost.
            If (ex.GetType = GetType(UnauthorizedAccessException)) Then
                Dim errMsg As String = String.Format(My.Resources.StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_create_a_file_on_the_0_1, My.Resources.StrDblQ_I_O_Directory, Application.StartupPath)
                FrmMain.ShowToast(errMsg)
            Else
                FrmMain.ShowToast(ex.Message)
            End If
        End Try

        sem_TX_CommLog.Release() 'Allow next thread...

    End Sub

    ''' <summary>
    ''' Writes to a log file of name: "DradeTor__Errors_log.txt"
    ''' </summary>
    ''' <param name="errorSource">The name of the function calling this log.</param>
    ''' <param name="errorStr">The error to be logged.</param>
    ''' <remarks>This function is not assigned the responsiblity to handle exceptions. Simply log the 
    ''' error in a Catch block and this function will handle the logging.</remarks>
    Public Sub WriteToErrorsLog(ByVal errorSource As String, ByVal errorStr As String)

        sem_ErrorsLog.WaitOne() 'Only allow 1 thread at a time into this function

        Try
            ' Unlike the communication logs, this one is not gated by the logging setting and is
            ' written on every call.
            Dim path As String = String.Format(My.Resources.StrDblQ_0_Errors_log_txt_Dbl_Q, AllLogsPath, DateTime.Now.ToString(My.Resources.StrDblQ_yyyy_MM_dd_Dbl_Q))

            ' Same rule with width 8: "Init" gains four trailing spaces, and longer sources are
            ' not cut.
            Dim errorSource_padded = errorSource.PadRight(8, CChar(" ")) 'Guarantee max length

            If Not System.IO.Directory.Exists(AllLogsPath) Then
                System.IO.Directory.CreateDirectory(AllLogsPath)
            End If


            Dim fs As FileStream = New FileStream(path, FileMode.OpenOrCreate, FileAccess.ReadWrite)

            Dim sw0 As New StreamWriter(fs)
            sw0.Close()
            fs.Close() 'free up the file (release pointer back to beginning of log!)

            'APPEND the text to the file (don't create a new file)
            Dim fs1 As New FileStream(path, FileMode.Append, FileAccess.Write)
            Dim sw = New StreamWriter(fs1)

            sw.WriteLine(String.Format(My.Resources.StrDblQ_0_ERRORS_1_2_Dbl_Q, DateTime.Now, errorSource_padded, errorStr))
            sw.Close()
            fs1.Close()

        Catch ex As Exception
            If (ex.GetType = GetType(UnauthorizedAccessException)) Then
                Dim errMsg As String = String.Format(My.Resources.StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_create_a_file_on_the_0_1, My.Resources.StrDblQ_Error_Log, Application.StartupPath)
                FrmMain.ShowToast(errMsg)
            Else
                FrmMain.ShowToast(ex.Message)
            End If
        End Try

        sem_ErrorsLog.Release() 'Allow next thread...

    End Sub

    ''' <summary>
    ''' This log is used to document communication to and from the Manager. It logs packets including the
    ''' destination (*), start (+) and stop(+),  and payloads but does not include acknowledgements.
    ''' </summary>
    Public Sub WriteToCommunicationsLog(ByVal src_IP_or_Serial As String, ByVal packet As String)

        sem_CommLog.WaitOne() 'Only allow 1 thread at a time into this function

        Try

            If (EventTextMapper.MasterPanel1.Settings.CommunicationLogging = True) Then 'do NOT continue if communication logging is disabled!

                Dim path As String = String.Format(My.Resources.StrDblQ_0_RF_Luminaire_Comm_1_log_txt_Dbl_Q, AllLogsPath, DateTime.Now.ToString(My.Resources.StrDblQ_yyyy_MM_dd_Dbl_Q))

                Dim src_IP_or_Serial_padded = src_IP_or_Serial.PadRight(15, CChar(" ")) 'Guarantee max length

                If Not System.IO.Directory.Exists(AllLogsPath) Then
                    System.IO.Directory.CreateDirectory(AllLogsPath)
                End If


                Dim fs As FileStream = New FileStream(path, FileMode.OpenOrCreate, FileAccess.ReadWrite)

                Dim sw0 As New StreamWriter(fs)
                sw0.Close()
                fs.Close() 'free up the file (release pointer back to beginning of log!)

                'APPEND the text to the file (don't create a new file)
                Dim fs1 As New FileStream(path, FileMode.Append, FileAccess.Write)
                Dim sw = New StreamWriter(fs1)

                sw.WriteLine(String.Format(My.Resources.StrDblQ_0_1_2_Dbl_Q, src_IP_or_Serial_padded, DateTime.Now, packet))
                sw.Close()
                fs1.Close()

            End If

        Catch ex As Exception
            If (ex.GetType = GetType(UnauthorizedAccessException)) Then
                Dim errMsg As String = String.Format(My.Resources.StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_create_a_file_on_the_0_1, My.Resources.StrDblQ_Communication_Log, Application.StartupPath)
                FrmMain.ShowToast(errMsg)
            Else
                FrmMain.ShowToast(ex.Message)
            End If
        End Try

        sem_CommLog.Release() 'Allow next thread...

    End Sub

    ''' <summary>
    ''' This log is dedicated to the analytics team.
    ''' </summary>
    Public Sub WriteToAnalyticCommunicationsLog(ByVal commPacket As LuminaireCommPack)

        sem_Analytic_commLog.WaitOne() 'Only allow 1 thread at a time into this function

        Try

            If (EventTextMapper.MasterPanel1.Settings.CommunicationLogging = True) Then 'do NOT continue if communication logging is disabled!

                Dim path As String = String.Format(My.Resources.StrDblQ_0_RF_Luminaire_Comm_log_for_Analytics_team_1_log_txt_Dbl_Q, AllLogsPath, DateTime.Now.ToString(My.Resources.StrDblQ_yyyy_MM_dd_Dbl_Q))

                If Not System.IO.Directory.Exists(AllLogsPath) Then
                    System.IO.Directory.CreateDirectory(AllLogsPath)
                End If


                Dim fs As FileStream = New FileStream(path, FileMode.OpenOrCreate, FileAccess.ReadWrite)

                Dim sw0 As New StreamWriter(fs)
                sw0.Close()
                fs.Close() 'free up the file (release pointer back to beginning of log!)

                'APPEND the text to the file (don't create a new file)
                Dim fs1 As New FileStream(path, FileMode.Append, FileAccess.Write)
                Dim sw = New StreamWriter(fs1)

                ' Each packet is written as a block of separator line, timestamp, packet text and
                ' separator line, so multi-line packet text stays grouped.
                sw.WriteLine(My.Resources.StrDbl_Nline_Dbl)
                sw.WriteLine(DateTime.Now)
                sw.WriteLine(commPacket.ToString())
                sw.WriteLine(My.Resources.StrDbl_Nline_Dbl)
                sw.Close()
                fs1.Close()

            End If

        Catch ex As Exception
            ' Unlike the debug logs, this method and the events methods also show any other
            ' exception's message, so a Nothing commPacket surfaces as a toast.
            If (ex.GetType = GetType(UnauthorizedAccessException)) Then
                Dim errMsg As String = String.Format(My.Resources.StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_create_a_file_on_the_0_1, My.Resources.StrDblQ_Analytics_Message_Log, Application.StartupPath)
                FrmMain.ShowToast(errMsg)
            Else
                FrmMain.ShowToast(ex.Message)
            End If
        End Try

        sem_Analytic_commLog.Release() 'Allow next thread...

    End Sub

    ''' <summary>
    ''' With eventObj left as Nothing, this call empties the file and writes the warning text
    ''' instead of appending. Pass an event to add one CSV line.
    ''' </summary>
    Public Sub WriteToEventsLog_Single(ByVal eventsFile_Path As String, Optional ByVal eventObj As ReceivedEvent = Nothing)

        ' This semaphore is shared with ClearEventsFile, so a delete cannot run in the middle of a
        ' write. It covers every events path, not one file each.
        sem_EventsLog.WaitOne() 'Only allow 1 thread at a time into this function

        Try

            ' A bare file name has an empty directory part. Creating that directory throws, and
            ' the error ends up as a toast.
            Dim dpath As String = Path.GetDirectoryName(eventsFile_Path)

            If Not System.IO.Directory.Exists(dpath) Then
                System.IO.Directory.CreateDirectory(dpath)
            End If

            Dim fs As FileStream = New FileStream(eventsFile_Path, FileMode.OpenOrCreate, FileAccess.ReadWrite)

            Dim sw0 As New StreamWriter(fs)
            sw0.Close()
            fs.Close() 'free up the file (release pointer back to beginning of log!)

            If (eventObj IsNot Nothing) Then
                'APPEND the text to the file (don't create a new file)
                Dim fs1 As New FileStream(eventsFile_Path, FileMode.Append, FileAccess.Write)
                Dim sw = New StreamWriter(fs1)

                sw.WriteLine(eventObj.ToString_CSV())
                sw.Close()
                fs1.Close()
            Else 'Delete all content within events file.
                ' Truncate needs a file that already exists. The OpenOrCreate pass above creates
                ' it, so without that pass the first clear on a new path would fail with
                ' FileNotFoundException.
                Dim fs1 As New FileStream(eventsFile_Path, FileMode.Truncate, FileAccess.Write)
                Dim sw = New StreamWriter(fs1)
                sw.Write(My.Resources.StrDeleteAboveLinesWarning)
                sw.Close()
                fs1.Close()
            End If

        Catch ex As Exception
            If (ex.GetType = GetType(UnauthorizedAccessException)) Then
                Dim errMsg As String = String.Format(My.Resources.StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_create_a_file_on_the_0_1, My.Resources.StrDblQ_Events_Log, Application.StartupPath)
                FrmMain.ShowToast(errMsg)
            Else
                FrmMain.ShowToast(ex.Message)
            End If
        End Try

        sem_EventsLog.Release() 'Allow next thread...

    End Sub

    ''' <summary>
    ''' Removes the file entirely, whereas WriteToEventsLog_Single without an event keeps the file
    ''' holding only the warning text. A missing file is not treated as an error.
    ''' </summary>
    Public Sub ClearEventsFile(ByVal eventsFile_Path As String)

        sem_EventsLog.WaitOne() 'Only allow 1 thread at a time into this function

        Try

            If File.Exists(eventsFile_Path) Then
                File.Delete(eventsFile_Path)
            End If

        Catch ex As Exception
            If (ex.GetType = GetType(UnauthorizedAccessException)) Then
                Dim errMsg As String = String.Format(My.Resources.StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_delete_a_file_on_the_0_1, My.Resources.StrDblQ_Events_Log, Application.StartupPath)
                FrmMain.ShowToast(errMsg)
            Else
                FrmMain.ShowToast(ex.Message)
            End If
        End Try

        sem_EventsLog.Release() 'Allow next thread...

    End Sub

    Public Sub NetConfigUpdate_Log(ByVal text As String)

        sem_NetConfigLog.WaitOne() 'Only allow 1 thread at a time into this function

        Try

            If Not Directory.Exists(Path.GetDirectoryName(debugfilename_NetConfigUpdate_Log)) Then
                ' Create new subdirectory.
                Directory.CreateDirectory(Path.GetDirectoryName(debugfilename_NetConfigUpdate_Log))
            End If

            ' The True argument appends and creates the file if needed. Using closes the file even
            ' when WriteLine throws.
            Using outfile As StreamWriter = New StreamWriter(debugfilename_NetConfigUpdate_Log, True)
                outfile.WriteLine(DateTime.Now.ToString(My.Resources.StrDblQ_MM_dd_yyyy_Dbl_Q) & My.Resources.StrColonSpace & text)
            End Using

        Catch ex As Exception
            If (ex.GetType = GetType(UnauthorizedAccessException)) Then
                Dim errMsg As String = String.Format(My.Resources.StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_create_a_file_on_the_0_1, My.Resources.StrDblQ_Network_Configuration_Update_Log, Application.StartupPath)
                FrmMain.ShowToast(errMsg)
            End If
        End Try

        sem_NetConfigLog.Release() 'Allow next thread...

    End Sub

    Public Sub ManualNetConfigUpdate_Log(ByVal text As String)

        sem_ManualNetConfigLog.WaitOne() 'Only allow 1 thread at a time into this function

        Try

            If Not Directory.Exists(Path.GetDirectoryName(debugfilename_ManualNetConfigUpdate_Log)) Then
                ' Create new subdirectory.
                Directory.CreateDirectory(Path.GetDirectoryName(debugfilename_ManualNetConfigUpdate_Log))
            End If

            Using outfile As StreamWriter = New StreamWriter(debugfilename_ManualNetConfigUpdate_Log, True)
                outfile.WriteLine(DateTime.Now.ToString(My.Resources.StrDblQ_MM_dd_yyyy_Dbl_Q) & My.Resources.StrColonSpace & text)
            End Using

        Catch ex As Exception
            If (ex.GetType = GetType(UnauthorizedAccessException)) Then
                Dim errMsg As String = String.Format(My.Resources.StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_create_a_file_on_the_0_1, My.Resources.StrDblQ_Manual_Network_Configuration_Update_Log, Application.StartupPath)
                FrmMain.ShowToast(errMsg)
            End If
        End Try

        sem_ManualNetConfigLog.Release() 'Allow next thread...

    End Sub

    Public Sub SystemTestProcessUpdate_Log(ByVal text As String)

        sem_SystemTestProcessLog.WaitOne() 'Only allow 1 thread at a time into this function

        Try

            If Not Directory.Exists(Path.GetDirectoryName(debugfilename_StartSystemTestProcess)) Then
                ' Create new subdirectory.
                Directory.CreateDirectory(Path.GetDirectoryName(debugfilename_StartSystemTestProcess))
            End If

            Using outfile As StreamWriter = New StreamWriter(debugfilename_StartSystemTestProcess, True)
                outfile.WriteLine(DateTime.Now.ToString(My.Resources.StrDblQ_MM_dd_yyyy_Dbl_Q) & My.Resources.StrColonSpace & text)
            End Using

        Catch ex As Exception
            If (ex.GetType = GetType(UnauthorizedAccessException)) Then
                Dim errMsg As String = String.Format(My.Resources.StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_create_a_file_on_the_0_1, My.Resources.StrDblQ_System_Test_Process_Update_Log, Application.StartupPath)
                FrmMain.ShowToast(errMsg)
            End If
        End Try

        sem_SystemTestProcessLog.Release() 'Allow next thread...

    End Sub

End Class
End Namespace
