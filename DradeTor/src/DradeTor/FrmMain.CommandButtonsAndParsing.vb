' Handles the all-commands buttons, the periodic refresh timers and the helpers that decode
' luminaire answers. Every command button reads the WLessLuminaire stored in tabAllCommands.Tag.
' If one is present, the command goes to that luminaire's address; if not, it goes to the string
' from Support.AppStrings.KR(). The timers recompute the summary counters, refresh the points grid
' and rescan USB devices. The helpers turn raw answer bytes into chars, pair ASCII hex digits into
' bytes, and split a hex message into packets that start with their own size.
Imports System.Text
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports DradeTor.GenDef
Imports System.Threading
Imports NamedPipeWrapper4
Imports FTD2XX_NET
Imports System.Reflection
Imports Newtonsoft.Json.Linq
Imports System.Net.Sockets
Imports System.Management
Imports App
Imports os = DradeTor.OnlineOperations

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


#Region " ALL COMMANDS "

    ''' <summary>
    ''' Each command button below follows this pattern. The luminaire address is formatted with
    ''' Address.ToString(JP()). The early Return keeps the KR() send from also running when a
    ''' luminaire is selected.
    ''' </summary>
    Private Sub ResetSoftwareClick(sender As Object, e As EventArgs) Handles ovlAllCommandsResetSoftware.Click

        Dim lum As WLessLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)

        If lum IsNot Nothing Then
            SendCommand(ovlAllCommandsResetSoftware, GenDef.Command._RESET_SOFTWARE, lum.Address.ToString(Support.AppStrings.JP()), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
            Return
        End If

        SendCommand(ovlAllCommandsResetSoftware, GenDef.Command._RESET_SOFTWARE, Support.AppStrings.KR(), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

    End Sub

    ''' <summary>
    ''' Works like ResetSoftwareClick; only the button and the GenDef.Command value differ. The same
    ''' holds for the other dimming levels below.
    ''' </summary>
    Private Sub DimmingLevel0Click(sender As Object, e As EventArgs) Handles ovlAllCommandsDimmingLevel0.Click

        Dim lum As WLessLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)

        If lum IsNot Nothing Then
            SendCommand(ovlAllCommandsDimmingLevel0, GenDef.Command._DIMMING_LEVEL_0, lum.Address.ToString(Support.AppStrings.JP()), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
            Return
        End If

        SendCommand(ovlAllCommandsDimmingLevel0, GenDef.Command._DIMMING_LEVEL_0, Support.AppStrings.KR(), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

    End Sub

    Private Sub DimmingLevel20Click(sender As Object, e As EventArgs) Handles ovlAllCommandsDimmingLevel20.Click

        Dim lum As WLessLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)

        If lum IsNot Nothing Then
            SendCommand(ovlAllCommandsDimmingLevel20, GenDef.Command._DIMMING_LEVEL_20, lum.Address.ToString(Support.AppStrings.JP()), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
            Return
        End If

        SendCommand(ovlAllCommandsDimmingLevel20, GenDef.Command._DIMMING_LEVEL_20, Support.AppStrings.KR(), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

    End Sub

    Private Sub DimmingLevel40Click(sender As Object, e As EventArgs) Handles ovlAllCommandsDimmingLevel40.Click

        Dim lum As WLessLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)

        If lum IsNot Nothing Then
            SendCommand(ovlAllCommandsDimmingLevel40, GenDef.Command._DIMMING_LEVEL_40, lum.Address.ToString(Support.AppStrings.JP()), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
            Return
        End If

        SendCommand(ovlAllCommandsDimmingLevel40, GenDef.Command._DIMMING_LEVEL_40, Support.AppStrings.KR(), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

    End Sub

    Private Sub DimmingLevel60Click(sender As Object, e As EventArgs) Handles ovlAllCommandsDimmingLevel60.Click

        Dim lum As WLessLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)

        If lum IsNot Nothing Then
            SendCommand(ovlAllCommandsDimmingLevel60, GenDef.Command._DIMMING_LEVEL_60, lum.Address.ToString(Support.AppStrings.JP()), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
            Return
        End If

        SendCommand(ovlAllCommandsDimmingLevel60, GenDef.Command._DIMMING_LEVEL_60, Support.AppStrings.KR(), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

    End Sub

    Private Sub DimmingLevel80Click(sender As Object, e As EventArgs) Handles ovlAllCommandsDimmingLevel80.Click

        Dim lum As WLessLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)

        If lum IsNot Nothing Then
            SendCommand(ovlAllCommandsDimmingLevel80, GenDef.Command._DIMMING_LEVEL_80, lum.Address.ToString(Support.AppStrings.JP()), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
            Return
        End If

        SendCommand(ovlAllCommandsDimmingLevel80, GenDef.Command._DIMMING_LEVEL_80, Support.AppStrings.KR(), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

    End Sub

    Private Sub DimmingLevel100Click(sender As Object, e As EventArgs) Handles ovlAllCommandsDimmingLevel100.Click

        Dim lum As WLessLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)

        If lum IsNot Nothing Then
            SendCommand(ovlAllCommandsDimmingLevel100, GenDef.Command._DIMMING_LEVEL_100, lum.Address.ToString(Support.AppStrings.JP()), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
            Return
        End If

        SendCommand(ovlAllCommandsDimmingLevel100, GenDef.Command._DIMMING_LEVEL_100, Support.AppStrings.KR(), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

    End Sub

    Private Sub DaliStartIdentificationClick(sender As Object, e As EventArgs) Handles ovlAllCommandsDaliStartIdentification.Click

        ' The toast shows before either send path runs, so it appears whether or not a luminaire
        ' is selected.
        ShowToast(EventTextMapper.msgHowToStopIdentification)

        Dim lum As WLessLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)

        If lum IsNot Nothing Then
            SendCommand(ovlAllCommandsDaliStartIdentification, GenDef.Command._DALI_START_IDENTIFICATION, lum.Address.ToString(Support.AppStrings.JP()), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
            Return
        End If

        SendCommand(ovlAllCommandsDaliStartIdentification, GenDef.Command._DALI_START_IDENTIFICATION, Support.AppStrings.KR(), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

    End Sub

    ''' <summary>
    ''' The handler is empty, so checking the box has no effect from here.
    ''' </summary>
    Private Sub OnAdminLoginRevealPassCheckedChanged() Handles chkAdminLoginRevealPass.CheckedChanged

    End Sub

    Private Sub CloseLampClick(sender As Object, e As EventArgs) Handles ovlAllCommandsCloseLamp.Click

        Dim lum As WLessLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)

        If lum IsNot Nothing Then
            SendCommand(ovlAllCommandsCloseLamp, GenDef.Command._CLOSE_LAMP, lum.Address.ToString(Support.AppStrings.JP()), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
            Return
        End If

        SendCommand(ovlAllCommandsCloseLamp, GenDef.Command._CLOSE_LAMP, Support.AppStrings.KR(), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

    End Sub

    Private Sub InhibitLuminaireClick(sender As Object, e As EventArgs) Handles ovlAllCommandsInihibitLuminairy.Click

        Dim lum As WLessLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)

        If lum IsNot Nothing Then
            SendCommand(ovlAllCommandsInihibitLuminairy, GenDef.Command._INIHIBIT_LUMINARY, lum.Address.ToString(Support.AppStrings.JP()), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
            Return
        End If

        SendCommand(ovlAllCommandsInihibitLuminairy, GenDef.Command._INIHIBIT_LUMINARY, Support.AppStrings.KR(), Support.AppStrings.Jq(), True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

    End Sub

    Private Sub SetTimeToSendClick(sender As Object, e As EventArgs) Handles ovlAllCommandsSetTimeToSend.Click

        ' ShowDialog blocks until the user closes the form. PressedSend and TTS_Converted are read
        ' from the form afterwards.
        Dim frm As New frmSetTimeToSend
        frm.ShowDialog()
        frm.Dispose()

        ' If the dialog was closed without pressing send, nothing is sent.
        If frm.PressedSend Then

            Dim timeToSend As String = frm.TTS_Converted
            Dim lum As WLessLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)

            If lum IsNot Nothing Then
                ' Unlike the other buttons, this sends _REQUEST_STATUS. It passes the converted
                ' time from the dialog where the other buttons pass Jq().
                SendCommand(ovlAllCommandsSetTimeToSend, GenDef.Command._REQUEST_STATUS, lum.Address.ToString(Support.AppStrings.JP()), timeToSend, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
                Return
            End If

            SendCommand(ovlAllCommandsSetTimeToSend, GenDef.Command._REQUEST_STATUS, Support.AppStrings.KR(), timeToSend, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

        End If

    End Sub

#End Region

#Region " TIMERS "

    ''' <summary>
    ''' On each tick, every summary is recomputed in a fixed order, and Handle_Forced_Emergency runs
    ''' last, after all the counts. An exception in any step skips the remaining steps for that tick
    ''' and is swallowed. The next tick starts over from the first update.
    ''' </summary>
    Private Sub UpdateAllSummaries(sender As Object, e As EventArgs) Handles TimerOverallValuesUpdater.Tick

        Try

            UpdateGatewaysSum()
            UpdateOfflineGatewaysSum()
            UpdateAtLeastOneGatewayOnlineSign()
            UpdateLuminairesSum()
            UpdateOnlineLuminairesSum()
            UpdateOfflineLuminairesSum()
            UpdateWithAnyFault_And_AllFaults_LuminairesSum()
            UpdateWithBatteryFaultLuminairesSum()
            UpdateWithLampFaultLuminairesSum()
            UpdateOnTestLuminairesSum()
            UpdateInEmergencyLuminairesSum()
            UpdateNotLampTestMadeLuminairesSum()
            UpdateNotFullyChargedLuminairesSum()
            UpdateLampTestMadeLuminairesSum()
            UpdateInForcedEmergencyLuminairesSum()
            UpdateOtherDevicesSum()
            UpdateOtherDevices_With_Fault_Sum()
            UpdateOtherDevices_IN_Emergency_Sum()
            Handle_Forced_Emergency()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub RestartRefreshTimer(sender As Object, e As EventArgs) Handles tmrAutoRefreshLuminairesStatus.Tick

        ' The grid is refreshed before the countdown timer is started. The countdown therefore
        ' runs from the moment this refresh happened.
        RefreshPointsGrid()
        tmrShowRemainingTimeForRefresh.Start()

    End Sub

    ''' <summary>
    ''' The handler is empty, so the countdown timer's ticks do nothing here.
    ''' </summary>
    Private Sub OnShowRemainingTimeForRefreshTick(sender As Object, e As EventArgs) Handles tmrShowRemainingTimeForRefresh.Tick

    End Sub

    Private Sub OnConnDelayTick(sender As Object, e As EventArgs) Handles tmrConnDelay.Tick

        ' This handler does not stop tmrConnDelay. The scan repeats on every tick for as long as
        ' the timer runs.
        ScanUsbDevices()

    End Sub

#End Region

#Region " FUNCTIONS "

    ''' <summary>
    ''' Transform a byte array (decoded from UART) to its original array of char. Ej 160310B becomes {1, 6, 0, 3, 1, 0, B}
    ''' </summary>
    ''' <param name="encoded_answer"></param>
    ''' <returns></returns>
    Public Function decodeByteArray(ByVal encoded_answer() As Byte) As Char()

        ' Each byte is decoded on its own as one ASCII char, so the result has the same length as
        ' the input. For example, bytes 0x31 0x36 0x42 become {"1"c, "6"c, "B"c}. .NET's ASCII
        ' decoding turns bytes above 127 into "?". An empty input gives an empty array. On an
        ' exception, such as a Nothing input, the error is shown and logged, and the function
        ' returns Nothing.
        Try

            ' In VB the bound is the upper index, so Length - 1 gives exactly Length elements.
            Dim converted_answer(encoded_answer.Length - 1) As Char

            For loopchar As Integer = 0 To encoded_answer.Length - 1

                converted_answer(loopchar) = CChar(Encoding.ASCII.GetString(encoded_answer, loopchar, 1))

            Next

            Return converted_answer

        Catch ex As Exception

            ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(System.Reflection.MethodBase.GetCurrentMethod.Name, ex.Message & vbNewLine & ex.StackTrace)

        End Try

    End Function

    ''' <summary>
    ''' Decode double char byte array to a single char array
    ''' </summary>
    ''' <param name="encoded_answer"></param>
    ''' <returns></returns>
    Public Function fromDoubleCharArrayToByte(ByVal encoded_answer() As Byte) As Byte()

        ' Each pair of ASCII hex digits becomes one byte. For example, the bytes of "1A0F" (0x31
        ' 0x41 0x30 0x46) become {&H1A, &H0F}. If a char is not a hex digit, Convert.ToByte
        ' throws. The error is then shown and logged, and the function returns Nothing.
        Try

            ' The / operator gives a Double, which VB rounds to an Integer bound. For even lengths
            ' this is exactly Length / 2 elements.
            Dim converted_answer((encoded_answer.Length / 2) - 1) As Byte

            Dim counter As Integer = 0

            ' The loop stops at Length - 2, so with an odd length the last unpaired char is never
            ' read.
            For loopchar As Integer = 0 To encoded_answer.Length - 2 Step 2

                ' Convert.ToChar turns the byte into the char with that code. The two chars are
                ' then joined as text so that Convert.ToByte can read them in base 16.
                Dim nib1 As String = Convert.ToChar(encoded_answer(loopchar))
                Dim nib2 As String = Convert.ToChar(encoded_answer(loopchar + 1))
                Dim nibArray As String = nib1 & nib2
                converted_answer(counter) = Convert.ToByte(nibArray, 16)

                counter = counter + 1

            Next

            Return converted_answer

        Catch ex As Exception

            ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(System.Reflection.MethodBase.GetCurrentMethod.Name, ex.Message & vbNewLine & ex.StackTrace)

        End Try

    End Function

    ''' <summary>
    ''' Splits a clean message into luminaire communication packets, counting the incomplete ones
    ''' </summary>
    ''' <param name="_cleanMessage"></param>
    ''' <param name="_incompleteMessages"></param>
    ''' <returns></returns>
    Public Shared Function ParseAllPackets(ByVal _cleanMessage As String, ByRef _incompleteMessages As Integer) As List(Of LuminaireCommPack)

        ' Each packet starts with a two-digit hex size that counts bytes, including the size
        ' itself. A packet therefore spans size * 2 chars. For example, "03AABB02CC" yields
        ' "03AABB" and then "02CC". Parsing stops at the first packet that cannot be read, and
        ' _incompleteMessages goes up by exactly one. The counter is added to, never reset, so a
        ' caller can keep a running total across calls.
        Dim result As New List(Of LuminaireCommPack)
        Dim unParsedMessage As String = _cleanMessage
        Try

            ' If the text is used up exactly, the loop ends here without touching
            ' _incompleteMessages. An empty message returns an empty list.
            Do While unParsedMessage.Length > 0

                If unParsedMessage.Length >= 2 Then

                    Dim parsedSize As Byte

                    ' A non-hex prefix, such as a stray char at the start of the tail, ends
                    ' parsing. The remaining text is not searched for a later valid size.
                    If EventTextMapper.IsAllHexDigits(unParsedMessage.Substring(0, 2).ToCharArray()) Then

                        ' Two hex digits give 0 to 255, which always fits in a Byte. The Byte is
                        ' multiplied by an Integer literal, so size * 2 is computed as an Integer.
                        ' At 255 that gives 510, with no overflow.
                        parsedSize = Convert.ToByte(Convert.ToInt32(unParsedMessage.Substring(0, 2), 16))

                    Else

                        _incompleteMessages += 1
                        Exit Do

                    End If

                    ' If a declared size is zero or runs past the end of the text, the tail is kept
                    ' unparsed and counted as incomplete. Whole packets before it are still returned.
                    If parsedSize > 0 AndAlso unParsedMessage.Length >= parsedSize * 2 Then

                        Dim _msg As String = unParsedMessage.Substring(0, parsedSize * 2)
                        Dim lumCommPack As LuminaireCommPack = New LuminaireCommPack(_msg)
                        ' The consumed packet is cut from the front, so the next pass reads the
                        ' next size prefix at index 0.
                        unParsedMessage = unParsedMessage.Remove(0, _msg.Length)
                        result.Add(lumCommPack)

                    Else

                        _incompleteMessages += 1
                        Exit Do

                    End If

                Else

                    ' This branch covers a single leftover char, which is too short to hold a size
                    ' prefix.
                    _incompleteMessages += 1
                    Exit Do

                End If

            Loop

        Catch ex As Exception

            ' The method is Shared and has no form to show a toast on, so errors are only logged.
            ' These include a Nothing message or a throw from the LuminaireCommPack constructor.
            ' The packets parsed before the error are still returned.
            EventTextMapper.LogWriter1.WriteToErrorsLog(System.Reflection.MethodBase.GetCurrentMethod.Name, ex.Message & vbNewLine & ex.StackTrace)

        End Try

        ' The result is always a list, never Nothing, even when the input fails at once.
        Return result

    End Function

#End Region

End Class
End Namespace
