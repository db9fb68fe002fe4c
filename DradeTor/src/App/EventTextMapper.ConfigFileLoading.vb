' Loads, checks and applies saved configuration files, and builds the encrypted form that such
' files hold. On load, the file text is decrypted, and the last 8 characters are split off as a
' checksum. That checksum must equal the CRC32 of the UTF-8 bytes of the remaining JSON, formatted
' with sHex_format. A matching file is deserialized into a FileSaveTemplate, copied into
' MasterPanel1, and shown in FrmMain's gateway grid and floor-plan tabs. BuildEncryptedFileContent
' does the reverse (append checksum, then encrypt). Option Compare Text makes every = and Select
' Case string comparison here case-insensitive, including file extensions, checksums and language
' keys.
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports DradeTor
Imports DradeTor.GenDef
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace App
Partial Module EventTextMapper


    ''' <summary>
    ''' Parses the JSON, drops empty gateway entries under the master root, then drops empty
    ''' luminaire, extender and wireless IO entries inside each remaining gateway. The pruned text
    ''' is written back through the ByRef argument. If the root or a list key is absent, the cast
    ''' yields Nothing and the next use of it throws.
    ''' </summary>
    Sub PruneJsonDocument(ByRef JSON As String)

        Dim jo As JObject = JObject.Parse(JSON)

        Dim gateways = DirectCast(DirectCast(jo(GenDef.JSON_ROOT_MASTER), JObject)(GenDef.JSON_GATEWAY_LIST), JArray)
        ' Gateways are pruned before the loop, so only the surviving gateways have their child
        ' lists cleaned.
        RemoveEmptyItems(gateways)

        For i As Integer = gateways.Count - 1 To 0 Step -1
            Dim gw = DirectCast(gateways(i), JObject)
            Dim luminaires = DirectCast(gw(GenDef.JSON_LUMINAIRES_LIST), JArray)
            RemoveEmptyItems(luminaires)
            Dim extenders = DirectCast(gw(GenDef.JSON_EXTENDER_LIST), JArray)
            RemoveEmptyItems(extenders)
            Dim wirelessios = DirectCast(gw(GenDef.JSON_WLESSIO_LIST), JArray)
            RemoveEmptyItems(wirelessios)
        Next
        ' JToken.ToString writes indented JSON, so the returned text is reformatted as well as
        ' pruned.
        JSON = jo.ToString()

    End Sub

    ''' <summary>
    ''' HasValues is False for an empty object or array and for any plain value (number, string,
    ''' null), so all of these are removed. Walking from the end keeps RemoveAt from shifting
    ''' entries not yet visited. Example: [{}, {"a":1}, {}] removes index 2, keeps 1, removes 0,
    ''' leaving [{"a":1}].
    ''' </summary>
    Sub RemoveEmptyItems(ByRef array As JArray)

        For i As Integer = array.Count - 1 To 0 Step -1
            If Not array(i).HasValues Then array.RemoveAt(i)
        Next

    End Sub

    ''' <summary>
    ''' Recursively removes every property whose name is in propertyNames, at any depth. Matches are
    ''' only collected during the walk and removed afterwards, because removing while enumerating
    ''' Children would change the collection being enumerated. The name test uses LINQ Contains,
    ''' which is ordinal and case-sensitive, unlike the = comparisons in this module.
    ''' </summary>
    Private Sub RemoveNamedProperties(jToken As JToken, propertyNames As String())


        Dim container = TryCast(jToken, JContainer)

        If container IsNot Nothing Then
            Dim remove As New List(Of JToken)
            For Each el As JToken In container.Children()
                Dim p As JProperty = TryCast(el, JProperty)
                If p IsNot Nothing AndAlso propertyNames.Contains(p.Name) Then
                    remove.Add(el)
                End If
                ' Recursion also enters properties already marked for removal, so their subtrees
                ' are searched too.
                RemoveNamedProperties(el, propertyNames)
            Next

            For Each el As JToken In remove
                el.Remove()
            Next
        End If
    End Sub


    ''' <summary>
    ''' Returns True only when decryption, the checksum check, deserialization and ApplyFileTemplate
    ''' all succeed. Every failure returns False. A message is shown when the extension is the
    ''' current or the old configuration extension; any other extension fails silently.
    ''' </summary>
    Public Function TryLoadConfigFile(ByVal FilePath As String) As Boolean

        Try
            ' This first open is closed without reading anything; the content is read by the
            ' second open below.
            Dim fs = New FileStream(FilePath, FileMode.Open, FileAccess.Read)
            Dim SR = New StreamReader(fs, Encoding.Default)
            SR.Close()
            fs.Close()


            fs = New FileStream(FilePath, FileMode.Open, FileAccess.Read)
            ' Encoding.Default is the system ANSI code page on .NET Framework, while the checksum
            ' below is computed over UTF-8 bytes of the decrypted text.
            SR = New StreamReader(fs, Encoding.Default)
            Dim s = SR.ReadToEnd()
            SR.Close()
            fs.Close()

            Dim Decrypted As String

            Try
                ' A decryption failure is handled here instead of reaching the outer Catch, so it
                ' is not toasted or logged.
                Decrypted = Encrypt.DecryptString(s)
            Catch ex As Exception
                ' Because of Option Compare Text, an upper-case extension still matches the
                ' expected one.
                If Path.GetExtension(FilePath) = ConfigurationFileExtension(GenDef._AppConfigFileExt) Then
                    MsgBox(GenDef.g_sKey_WRONGFILE_EXTENSION1 & Path.GetExtension(FilePath) & GenDef.g_sKey_WRONGFILE_EXTENSION2)
                    Return False
                ElseIf Path.GetExtension(FilePath) = OldConfigurationFileExtension(GenDef._AppConfigFileExt) Then
                    MsgBox(GenDef.g_sKey_WRONGFILE_EXTENSION1 & Path.GetExtension(FilePath) & GenDef.g_sKey_WRONGFILE_EXTENSION2_OLD)
                    Return False
                Else
                    Return False
                End If
            End Try
            ' Text shorter than 8 characters makes Substring throw, which the outer Catch handles.
            ' Example: "{...}1A2B3C4D" splits into checksum "1A2B3C4D" and body "{...}".
            Dim ChecksumCalculation As String = Decrypted.Substring(Decrypted.Length - 8)
            Decrypted = Decrypted.Substring(0, Decrypted.Length - 8)


            ' The comparison is case-insensitive, so "1a2b3c4d" equals "1A2B3C4D".
            If ChecksumCalculation = Crc32.ComputeChecksum(System.Text.Encoding.UTF8.GetBytes(Decrypted)).ToString(sHex_format) Then
                Dim fileSaveTemplateImport As FileSaveTemplate = New FileSaveTemplate()

                ' Deserialize including json  keys data annotations
                fileSaveTemplateImport = JsonConvert.DeserializeObject(Of FileSaveTemplate)(Decrypted, New JsonSerializerSettings With {.ContractResolver = New HoneySerializationContractResolver(Of JsonConfigAttrib)})


                ' A version mismatch only informs the user; the load still continues.
                If fileSaveTemplateImport.FileVersion <> BuildAppVersionString() Then
                    MessageBox.Show(GenDef.g_sKey_IMPORTING_VERSION_DIFFER_FROM_APP_VERSION1 & GenDef._AppName & GenDef.g_sKey_IMPORTING_VERSION_DIFFER_FROM_APP_VERSION2 & fileSaveTemplateImport.FileVersion, titleInfo, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' The state below is updated only after ApplyFileTemplate returns. If applying
                ' throws, the path, recent file and label keep their old values, and the outer
                ' Catch returns False.
                ApplyFileTemplate(fileSaveTemplateImport)

                ' Stores the JSON without its checksum suffix.
                LastSaved_Config = Decrypted

                CurrentWorkingFilePath = FilePath
                Settings.RecentFile1 = FilePath
                Settings.Save()
                FrmMain.lblCurrentWorkingFileName.Text = Path.GetFileName(CurrentWorkingFilePath)

                Return True
            Else
                ' A checksum mismatch gets the same extension-based messages as a decryption
                ' failure.
                If Path.GetExtension(FilePath) = ConfigurationFileExtension(GenDef._AppConfigFileExt) Then
                    MsgBox(GenDef.g_sKey_WRONGFILE_EXTENSION1 & Path.GetExtension(FilePath) & GenDef.g_sKey_WRONGFILE_EXTENSION2)
                    Return False
                ElseIf Path.GetExtension(FilePath) = OldConfigurationFileExtension(GenDef._AppConfigFileExt) Then
                    MsgBox(GenDef.g_sKey_WRONGFILE_EXTENSION1 & Path.GetExtension(FilePath) & GenDef.g_sKey_WRONGFILE_EXTENSION2_OLD)
                    Return False
                Else
                    Return False
                End If
            End If

        Catch ex As Exception
            ' Covers open failures, short text, deserialization errors and exceptions from
            ' ApplyFileTemplate. Each is toasted and logged before the extension message.
            FrmMain.ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(GenDef.g_sKey_ERROR, ex.Message & GenDef.g_sKey_vbcrlf & ex.StackTrace)
            If Path.GetExtension(FilePath) = ConfigurationFileExtension(GenDef._AppConfigFileExt) Then
                MsgBox(GenDef.g_sKey_WRONGFILE_EXTENSION1 & Path.GetExtension(FilePath) & GenDef.g_sKey_WRONGFILE_EXTENSION2)
                Return False
            ElseIf Path.GetExtension(FilePath) = OldConfigurationFileExtension(GenDef._AppConfigFileExt) Then
                MsgBox(GenDef.g_sKey_WRONGFILE_EXTENSION1 & Path.GetExtension(FilePath) & GenDef.g_sKey_WRONGFILE_EXTENSION2_OLD)
                Return False
            Else
                Return False
            End If
        End Try

    End Function

    ''' <param name="FilePath">Absolute path to file to be imported as  String</param>
    ''' <param name="ImportFileRequested">Requested structure : SaveFileVer1, CentralizedWorkingFile</param>
    Public Function ReadConfigContent(ByVal FilePath As String, ByVal ImportFileRequested As String) As String

        ' Starts empty so the final Catch can still compare extensions if the failure happens
        ' before a key is chosen. It also stays empty when ImportFileRequested matches neither
        ' key. The function returns the checked JSON without its checksum, or String.Empty on any
        ' failure.
        Dim SolidJsonString As String = String.Empty
        Try
            Dim fs = New FileStream(FilePath, FileMode.Open, FileAccess.Read)
            Dim SR = New StreamReader(fs, Encoding.Default)
            SR.Close()
            fs.Close()

            fs = New FileStream(FilePath, FileMode.Open, FileAccess.Read)
            SR = New StreamReader(fs, Encoding.Default)
            Dim s = SR.ReadToEnd()
            SR.Close()
            fs.Close()

            Dim EncryptedObj As String = s
            Dim SolidJsonStrCRCchecked As String = String.Empty
            ' ImportFileRequested only chooses which extension key is used for the messages; the
            ' decryption and checksum steps are the same for both.
            If ImportFileRequested = GenDef.g_sKey_IMPORT_FROM_SAVEFILEVER1 Then
                SolidJsonString = GenDef.sEncr_JSON_SaveFilever1
            ElseIf ImportFileRequested = GenDef.g_sKey_IMPORT_FROM_CENTRALIZED_WORKING_FILE Then
                SolidJsonString = GenDef.sEncr_JSON_Centralized_working_file
            End If

            Try
                SolidJsonStrCRCchecked = Encrypt.DecryptString(EncryptedObj)
            Catch ex As Exception
                If Path.GetExtension(FilePath) = ConfigurationFileExtension(SolidJsonString) Then
                    MsgBox(GenDef.g_sKey_FILE_EXTENSION1 & Path.GetExtension(FilePath) & GenDef.g_sKey_FILE_EXTENSION2)
                    Return String.Empty
                Else
                    Return String.Empty
                End If
            End Try

            ' Same 8-character split as in TryLoadConfigFile; text that is too short throws into
            ' the outer Catch.
            Dim ChecksumCalculation As String = SolidJsonStrCRCchecked.Substring(SolidJsonStrCRCchecked.Length - 8)
            SolidJsonStrCRCchecked = SolidJsonStrCRCchecked.Substring(0, SolidJsonStrCRCchecked.Length - 8)

            If ChecksumCalculation = Crc32.ComputeChecksum(System.Text.Encoding.UTF8.GetBytes(SolidJsonStrCRCchecked)).ToString(sHex_format) Then
                Return SolidJsonStrCRCchecked
            Else
                ' On a mismatch, a message appears only for the app configuration extension; the
                ' result is String.Empty either way.
                If Path.GetExtension(FilePath) = ConfigurationFileExtension(GenDef._AppConfigFileExt) Then
                    MsgBox(GenDef.g_sKey_FILE_EXTENSION1 & Path.GetExtension(FilePath) & GenDef.g_sKey_FILE_EXTENSION2)
                End If
                Return String.Empty
            End If

        Catch ex As Exception
            ' Errors are logged here but not toasted, unlike in TryLoadConfigFile.
            LogWriter1.WriteToErrorsLog(GenDef.g_sKey_ERROR, ex.Message & GenDef.g_sKey_vbcrlf & ex.StackTrace)
            If Path.GetExtension(FilePath) = ConfigurationFileExtension(SolidJsonString) Then
                MsgBox(GenDef.g_sKey_WRONGFILE_EXTENSION1 & Path.GetExtension(FilePath) & GenDef.g_sKey_IMPORT_FILE_EXTENSION2, MsgBoxStyle.OkOnly, Nothing)
                Return String.Empty
            Else
                Return String.Empty
            End If
        End Try
    End Function

    ''' <param name="FilePath">Absolute path to file to be exported as  String</param>
    Public Function BuildEncryptedFileContent(ByVal FilePath As String) As String

        ' Produces text that the two readers above accept: the checksum of the plain file text is
        ' appended, then the whole string is encrypted. There is no Try, so open or read errors
        ' reach the caller.
        Dim fs = New FileStream(FilePath, FileMode.Open, FileAccess.Read)
        Dim SR = New StreamReader(fs, Encoding.Default)
        Dim JsonString = SR.ReadToEnd()
        SR.Close()
        fs.Close()

        Dim ChecksumCalculation As String = Crc32.ComputeChecksum(System.Text.Encoding.UTF8.GetBytes(JsonString)).ToString(sHex_format)
        JsonString = JsonString & ChecksumCalculation
        JsonString = Encrypt.EncryptString(JsonString)
        Return JsonString

    End Function

    ''' <summary>
    ''' Rebuilds the in-memory configuration and the UI from a deserialized template. First the
    ''' panel is reset and the master fields and gateways are copied in, and every gateway and child
    ''' device is initialized. Then deleted entries are dropped, grid rows are rebuilt, runtime
    ''' counters are cleared, models are rebound to the loaded catalogs, and the floor-plan tabs are
    ''' replaced.
    ''' </summary>
    Private Sub ApplyFileTemplate(ByVal FileSaveMasterTemplateInstance As FileSaveTemplate)

        ' Runs before any values are copied; the gateways below are appended with Add.
        MasterPanel1.ResetToDefaults()


        MasterPanel1.AdminPasswordHashed = FileSaveMasterTemplateInstance.Master.AdminPasswordHashed

        MasterPanel1.AdminSalt = FileSaveMasterTemplateInstance.Master.AdminSalt
        MasterPanel1.TechInfo = FileSaveMasterTemplateInstance.Master.TechInfo
        MasterPanel1.TechTelephone = FileSaveMasterTemplateInstance.Master.TechTelephone
        MasterPanel1.Settings = FileSaveMasterTemplateInstance.Master.Settings

        For Each item As Gateway In FileSaveMasterTemplateInstance.Master.Gateways
            MasterPanel1.Gateways.Add(item)
        Next
        ' Initialize runs before deleted gateways are removed, so flagged gateways are initialized
        ' too.
        For Each itm As Gateway In MasterPanel1.Gateways
            itm.Initialize()
            For Each x In itm.WLessLuminairies
                x.Initialize()
            Next
            For Each x In itm.Extenders
                x.Initialize()
            Next
            For Each x In itm.WirelessIOs
                x.Initialize()
            Next
        Next

        'reflect data on ui
        FrmMain.DGVgateways.Rows.Clear()
        FrmMain.DGVpoints.Rows.Clear()

        PersistentStatusManager1.Suspend()
        ' Removal of Deleted gateways is wrapped in Suspend and Release, the same pairing used for
        ' luminaires below.
        MasterPanel1.Gateways.RemoveAll(Function(gw) gw.Deleted = True)
        PersistentStatusManager1.Release()


        For Each i As Gateway In MasterPanel1.Gateways

            Dim DGVrow As New DataGridViewRow
            DGVrow.CreateCells(FrmMain.DGVgateways)
            DGVrow.Cells.Item(FrmMain.Col_GatewayName.Index).Value = i.Name
            ' The grid shows the FTDI serial for FTDI gateways and the IP for every other
            ' connection type.
            If i.ConnType = GenDef.GatewayConnType.FTDI Then
                DGVrow.Cells.Item(FrmMain.Col_GatewayIPSerial.Index).Value = i.FTDI_Serial
            Else
                DGVrow.Cells.Item(FrmMain.Col_GatewayIPSerial.Index).Value = i.IP
            End If
            ' Every loaded gateway starts as Connection_Ok in the current language. The enum value
            ' is kept in the cell Tag alongside the text.
            DGVrow.Cells.Item(FrmMain.Col_GatewayConnStatus.Index).Value = GetGatewayStatusTextByLanguage(GenDef.GatewayStatus.Connection_Ok, Settings.Language)
            DGVrow.Cells.Item(FrmMain.Col_GatewayConnStatus.Index).Tag = GenDef.GatewayStatus.Connection_Ok
            ' The luminaire count is taken before the Deleted luminaires are removed, so it
            ' includes flagged ones. Extenders and wireless IOs are not filtered for Deleted here.
            DGVrow.Cells.Item(FrmMain.Col_GatewayLumsCount.Index).Value = i.WLessLuminairies.Count
            DGVrow.Cells.Item(FrmMain.Col_GatewayExtendersCount.Index).Value = i.Extenders.Count
            DGVrow.Cells.Item(FrmMain.Col_GatewayWirelessIOCount.Index).Value = i.WirelessIOs.Count

            ' The row Tag holds the Gateway object itself.
            DGVrow.Tag = i
            DGVrow.Height = FrmMain.DGVgateways.RowTemplate.Height
            FrmMain.DGVgateways.Rows.Add(DGVrow)

            i.TimeoutCounter = 0
            i.Communication_TimedOut = False

            PersistentStatusManager1.Suspend()
            i.WLessLuminairies.RemoveAll(Function(lm) lm.Deleted = True)
            PersistentStatusManager1.Release()

            For Each itm As WLessLuminaire In i.WLessLuminairies

                itm.TimeoutCounter = 0
                itm.Communication_TimedOut = False
                itm.StatusCounter = 0
                itm.EventsCounter = 0
                itm.ResetDebounceCounters()

                ' Replaces the deserialized model with the catalog entry that has the same Code.
                ' When Find returns Nothing, the item keeps its deserialized model.
                Dim newModel As New LuminaireModel
                newModel = LumModels.Find(Function(lm) lm.Code = itm.Model?.Code)
                If Not newModel Is Nothing Then
                    itm.Model = newModel
                End If

            Next
            For Each itm As Extender In i.Extenders

                itm.TimeoutCounter = 0
                itm.Communication_TimedOut = False
                itm.StatusCounter = 0
                itm.EventsCounter = 0
                itm.ResetDebounceCounters()

                Dim newModel As New ExtenderModel
                newModel = ExtenderModels.Find(Function(em) em.Code = itm.Model?.Code)
                If Not newModel Is Nothing Then
                    itm.Model = newModel
                End If
            Next
            ' Unlike luminaires and extenders, wireless IOs get no ResetDebounceCounters call.
            For Each itm As WirelessIO In i.WirelessIOs

                itm.TimeoutCounter = 0
                itm.Communication_TimedOut = False
                itm.StatusCounter = 0
                itm.EventsCounter = 0

                Dim newModel As New WirelessIOModel
                newModel = WirelessIOModels.Find(Function(em) em.Code = itm.Model?.Code)

                If Not newModel Is Nothing Then
                    itm.Model = newModel
                End If
            Next

        Next

        ' Old tabs are removed before the file's screens are added, so tabs from a previous file
        ' do not remain.
        RemoveAllFloorPlanTabs()

        ' Screens are added in the order stored in the file.
        For Each tab As SimplifiedScreen In FileSaveMasterTemplateInstance.Screens
            AddSchemeScreenTab(tab.ConvertToSchemeScreen)
        Next

    End Sub

    Public Sub AddSchemeScreenTab(ByVal screenLoaded As SchemeScreen)
        ' Create and add a new tab
        Dim newTab As New TabPage
        newTab.Text = screenLoaded.Name
        newTab.BackColor = Color.AliceBlue
        newTab.AutoScroll = True

        ' The tab Tag holds the screen ID; SortTabPages later overwrites Tag.
        newTab.Tag = screenLoaded.ID
        newTab.Controls.Add(screenLoaded)
        FrmMain.tbcFloorPlans.TabPages.Add(newTab)

    End Sub

    Public Sub RemoveAllFloorPlanTabs()
        With FrmMain

            ' Iterates from the end because each call removes the page at the current index.
            For i = .tbcFloorPlans.TabPages.Count - 1 To 0 Step -1
                RemoveFloorPlanTab(.tbcFloorPlans.TabPages(i))
            Next

        End With

    End Sub

    Public Sub RemoveFloorPlanTab(ByVal page As TabPage)
        With FrmMain
            ' First throws if the page holds no SchemeScreen. Disabling each sign's blink timer
            ' stops its Tick events before the page is removed.
            For Each itm As LuminaireSign In page.Controls.OfType(Of SchemeScreen).First.Controls.OfType(Of LuminaireSign)

                itm.tmrBlinkIcon.Enabled = False

            Next

            .tbcFloorPlans.TabPages.Remove(page)

        End With

    End Sub
    ' No value (no tablet status yet) reads as No.
    Public Function BoolToYesNo(ByVal b As Boolean?) As String
        If b Then
            Return yes
        Else
            Return NoLabel
        End If
    End Function

    ''' <summary>
    ''' Supports English and Greek only. An unknown state returns the error key in either language,
    ''' and any other language returns Nothing. The language match is case-insensitive.
    ''' </summary>
    Public Function GetNetconfigUpdateName(ByVal eState As GenDef.NetconfigUpdateState, ByVal sLang As String) As String
        Select Case sLang

            Case GenDef.g_sKey_ENGLISH
                Select Case eState
                    Case GenDef.NetconfigUpdateState._WLESS_NODES_SCHEDULE_UPDATE
                        Return LocalizedStrings.reqNetConfUpdateFromWlessDevices
                    Case GenDef.NetconfigUpdateState._WLESS_NODES_UPDATE_NOW
                        Return LocalizedStrings.finNetConfUpdateOfWlessDevices
                    Case GenDef.NetconfigUpdateState._UPDATE_GATEWAY
                        Return LocalizedStrings.updGwayNetConf
                    Case Else
                        Return GenDef.g_sKey_ERROR
                End Select
            Case GenDef.g_sKey_GREEK
                Select Case eState
                    Case GenDef.NetconfigUpdateState._WLESS_NODES_SCHEDULE_UPDATE
                        Return GreekResources.reqNetConfUpdateFromWlessDevices
                    Case GenDef.NetconfigUpdateState._WLESS_NODES_UPDATE_NOW
                        Return GreekResources.finNetConfUpdateOfWlessDevices
                    Case GenDef.NetconfigUpdateState._UPDATE_GATEWAY
                        Return GreekResources.updGwayNetConf
                End Select
                Return GenDef.g_sKey_ERROR
        End Select
        Return Nothing

    End Function

    ''' <summary>
    ''' Validates the RF channel as a UInt32 listed in RfChannels_Allowed, and the SID as exactly 8
    ''' hex digits that are not all zero. Each failure shows a message and returns False. The
    ''' outputs are set only on success. Example: " 0000001F " trims to 8 hex digits and yields
    ''' SIDout = 31; "00000000" is rejected.
    ''' </summary>
    Public Function TryParseRfChannelAndSid(ByVal RFchannel As String, ByVal SID As String, Optional ByRef RFchannelOut As UInt32 = 0, Optional ByRef SIDout As UInt32 = 0) As Boolean

        Dim TestConvertNumeric As UInteger

        If Not UInt32.TryParse(RFchannel.Trim(), TestConvertNumeric) Then
            MessageBox.Show(msgRFChannelMustBeInt)
            Return False
        ElseIf Not RfChannels_Allowed.Contains(CInt(TestConvertNumeric)) Then
            MessageBox.Show(msgRFChannelBounds)
            Return False
        End If

        Dim SID_InHex_Trimmed As String = SID.Trim()
        ' Requiring exactly 8 hex digits also guarantees that Convert.ToUInt32 below cannot
        ' overflow.
        If (Not IsAllHexDigits((SID_InHex_Trimmed.ToCharArray)) Or (Not Len(SID_InHex_Trimmed) = 8)) Then
            MessageBox.Show(msgSIDmustBe8digitHex)
            Return False
        ElseIf (Convert.ToUInt32(SID_InHex_Trimmed, 16) <= 0) Then
            MessageBox.Show(msgSIDmustBeGreaterThanZero)
            Return False
        End If

        Dim SID_UInteger As UInteger = Convert.ToUInt32(SID_InHex_Trimmed, 16)

        RFchannelOut = TestConvertNumeric
        SIDout = SID_UInteger

        Return True

    End Function


    ''' <summary>
    ''' Validates and sets RFchannelOut and SIDout exactly as TryParseRfChannelAndSid does.
    ''' </summary>
    Public Function TryParseRfChannelAndSidWithLabel(ByVal RFchannel As String, ByVal SID As String, Optional ByVal OperationMode As String = "",
                                                       Optional ByRef RFchannelOut As UInt32 = 0, Optional ByRef SIDout As UInt32 = 0, Optional ByRef OperationModeOut As UInt32 = 0) As Boolean
        Dim TestConvertNumeric As UInteger

        If Not UInt32.TryParse(RFchannel.Trim(), TestConvertNumeric) Then
            MessageBox.Show(msgRFChannelMustBeInt)
            Return False
        ElseIf Not RfChannels_Allowed.Contains(CInt(TestConvertNumeric)) Then
            MessageBox.Show(msgRFChannelBounds)
            Return False
        End If

        Dim SID_InHex_Trimmed As String = SID.Trim()
        If (Not IsAllHexDigits((SID_InHex_Trimmed.ToCharArray)) Or (Not Len(SID_InHex_Trimmed) = 8)) Then
            MessageBox.Show(msgSIDmustBe8digitHex)
            Return False
        ElseIf (Convert.ToUInt32(SID_InHex_Trimmed, 16) <= 0) Then
            MessageBox.Show(msgSIDmustBeGreaterThanZero)
            Return False
        End If

        Dim SID_UInteger As UInteger = Convert.ToUInt32(SID_InHex_Trimmed, 16)

        RFchannelOut = TestConvertNumeric
        SIDout = SID_UInteger

        Return True

    End Function
    ''' <summary>
    ''' Reorders the tabs with TabPageComparer by clearing the control and re-adding the sorted
    ''' list. Each page's Tag is set to the sorting key during the swap and then to Nothing. Any
    ''' earlier Tag, such as the screen ID from AddSchemeScreenTab, is lost. Exceptions are toasted
    ''' and logged.
    ''' </summary>
    Public Sub SortTabPages(ByVal controlTabsControl As TabControl)
        Try
            ' The pages are copied into a list first, because Clear below empties the control's
            ' own collection.
            Dim SortedPages As List(Of TabPage) = controlTabsControl.TabPages.Cast(Of TabPage)().ToList()
            SortedPages.Sort(New TabPageComparer())

            For Each tp As TabPage In controlTabsControl.TabPages
                tp.Tag = GenDef.g_sKey_SORTING_TAB_TAG
            Next

            controlTabsControl.TabPages.Clear()
            controlTabsControl.TabPages.AddRange(SortedPages.ToArray())

            For Each tp As TabPage In controlTabsControl.TabPages
                tp.Tag = Nothing
            Next

        Catch ex As Exception
            FrmMain.ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(GenDef.g_sKey_ERROR, ex.Message & GenDef.g_sKey_vbcrlf & ex.StackTrace)

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the directory and base name and replaces the extension. For "C:\cfg\site.old" and
    ''' ".bak", it joins "C:\cfg", g_sKey_BACKSLASH, "site" and ".bak".
    ''' </summary>
    Function BuildBackupFilePath(ByVal filePath As String, ByVal oppositeOfConfigFileExtension As String) As String

        Dim dirName As String = Path.GetDirectoryName(filePath)
        Dim saveDir As String = Path.GetFileNameWithoutExtension(filePath)
        Return dirName + g_sKey_BACKSLASH + saveDir + oppositeOfConfigFileExtension
    End Function
End Module
End Namespace
