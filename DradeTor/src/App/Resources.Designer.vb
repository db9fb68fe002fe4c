Option Strict On
Option Explicit On

' The project's own resources (App/Resources.resx, embedded as DradeTor.My.Resources).
Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DradeTor.My.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property DeviceGW() As String
            Get
                Return ResourceManager.GetString("DeviceGW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceINSTALLTOOL() As String
            Get
                Return ResourceManager.GetString("DeviceINSTALLTOOL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceRSSI() As String
            Get
                Return ResourceManager.GetString("DeviceRSSI", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceSA() As String
            Get
                Return ResourceManager.GetString("DeviceSA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceUNASSIGNED() As String
            Get
                Return ResourceManager.GetString("DeviceUNASSIGNED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceUNKNOWN() As String
            Get
                Return ResourceManager.GetString("DeviceUNKNOWN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FontFamilyNameMain() As String
            Get
                Return ResourceManager.GetString("FontFamilyNameMain", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Info_Resource_CommunicationCommandsLogSeparator() As String
            Get
                Return ResourceManager.GetString("Info_Resource_CommunicationCommandsLogSeparator", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Info_Resource_FtdiError() As String
            Get
                Return ResourceManager.GetString("Info_Resource_FtdiError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Info_Resource_GeneralInfoCat() As String
            Get
                Return ResourceManager.GetString("Info_Resource_GeneralInfoCat", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Info_Resource_GuiInfoCat() As String
            Get
                Return ResourceManager.GetString("Info_Resource_GuiInfoCat", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SystemTest_Start() As String
            Get
                Return ResourceManager.GetString("Msg_SystemTest_Start", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SystemTest_StartBatTest() As String
            Get
                Return ResourceManager.GetString("Msg_SystemTest_StartBatTest", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SystemTest_StartBatTest_Sent() As String
            Get
                Return ResourceManager.GetString("Msg_SystemTest_StartBatTest_Sent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SystemTest_StartLamptest() As String
            Get
                Return ResourceManager.GetString("Msg_SystemTest_StartLamptest", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SystemTest_StartLamptest_ENDED_NO_FAULT() As String
            Get
                Return ResourceManager.GetString("Msg_SystemTest_StartLamptest_ENDED_NO_FAULT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SystemTest_StartLamptest_ENDED_WITH_FAULT() As String
            Get
                Return ResourceManager.GetString("Msg_SystemTest_StartLamptest_ENDED_WITH_FAULT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SystemTest_StartLamptest_Sent() As String
            Get
                Return ResourceManager.GetString("Msg_SystemTest_StartLamptest_Sent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SystemTest_in_progress() As String
            Get
                Return ResourceManager.GetString("Msg_SystemTest_in_progress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Task_system_lamp_test_ENDS() As String
            Get
                Return ResourceManager.GetString("Msg_Task_system_lamp_test_ENDS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Task_system_lamp_test_final_stop_done() As String
            Get
                Return ResourceManager.GetString("Msg_Task_system_lamp_test_final_stop_done", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Task_system_lamp_test_final_stop_wait() As String
            Get
                Return ResourceManager.GetString("Msg_Task_system_lamp_test_final_stop_wait", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Task_system_lamp_test_request_status() As String
            Get
                Return ResourceManager.GetString("Msg_Task_system_lamp_test_request_status", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Task_system_lamp_test_send_start_all_gw_not_down80() As String
            Get
                Return ResourceManager.GetString("Msg_Task_system_lamp_test_send_start_all_gw_not_down80", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Task_system_lamp_test_send_start_gw_down80() As String
            Get
                Return ResourceManager.GetString("Msg_Task_system_lamp_test_send_start_gw_down80", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Task_system_lamp_test_starts() As String
            Get
                Return ResourceManager.GetString("Msg_Task_system_lamp_test_starts", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Task_system_lamp_test_stops_send_first() As String
            Get
                Return ResourceManager.GetString("Msg_Task_system_lamp_test_stops_send_first", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Numbers_Resource_Hex2Format() As String
            Get
                Return ResourceManager.GetString("Numbers_Resource_Hex2Format", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Numbers_Resource_Hex8FormatInvariant() As String
            Get
                Return ResourceManager.GetString("Numbers_Resource_Hex8FormatInvariant", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrColonSpace() As String
            Get
                Return ResourceManager.GetString("StrColonSpace", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_0_1_2_Dbl_Q() As String
            Get
                Return ResourceManager.GetString("StrDblQ_0_1_2_Dbl_Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_0_ERRORS_1_2_Dbl_Q() As String
            Get
                Return ResourceManager.GetString("StrDblQ_0_ERRORS_1_2_Dbl_Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_0_Errors_log_txt_Dbl_Q() As String
            Get
                Return ResourceManager.GetString("StrDblQ_0_Errors_log_txt_Dbl_Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_0_RF_Luminaire_Comm_1_log_txt_Dbl_Q() As String
            Get
                Return ResourceManager.GetString("StrDblQ_0_RF_Luminaire_Comm_1_log_txt_Dbl_Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_0_RF_Luminaire_Comm_log_for_Analytics_team_1_log_txt_Dbl_Q() As String
            Get
                Return ResourceManager.GetString("StrDblQ_0_RF_Luminaire_Comm_log_for_Analytics_team_1_log_txt_Dbl_Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_0_TX_Traffic_1_log_txt_Dbl_Q() As String
            Get
                Return ResourceManager.GetString("StrDblQ_0_TX_Traffic_1_log_txt_Dbl_Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_Analytics_Message_Log() As String
            Get
                Return ResourceManager.GetString("StrDblQ_Analytics_Message_Log", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_Communication_Log() As String
            Get
                Return ResourceManager.GetString("StrDblQ_Communication_Log", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_DradeTor__ManualNetConfig_debug_log_Dbl_Q() As String
            Get
                Return ResourceManager.GetString("StrDblQ_DradeTor__ManualNetConfig_debug_log_Dbl_Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_DradeTor__NetConfig_debug_log_Dbl_Q() As String
            Get
                Return ResourceManager.GetString("StrDblQ_DradeTor__NetConfig_debug_log_Dbl_Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_DradeTor__SystemTestProcess_debug_log_Dbl_Q() As String
            Get
                Return ResourceManager.GetString("StrDblQ_DradeTor__SystemTestProcess_debug_log_Dbl_Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_Error_Log() As String
            Get
                Return ResourceManager.GetString("StrDblQ_Error_Log", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_Events_Log() As String
            Get
                Return ResourceManager.GetString("StrDblQ_Events_Log", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_I_O_Directory() As String
            Get
                Return ResourceManager.GetString("StrDblQ_I_O_Directory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_MM_dd_yyyy_Dbl_Q() As String
            Get
                Return ResourceManager.GetString("StrDblQ_MM_dd_yyyy_Dbl_Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_Manual_Network_Configuration_Update_Log() As String
            Get
                Return ResourceManager.GetString("StrDblQ_Manual_Network_Configuration_Update_Log", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_Network_Configuration_Update_Log() As String
            Get
                Return ResourceManager.GetString("StrDblQ_Network_Configuration_Update_Log", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_System_Test_Process_Update_Log() As String
            Get
                Return ResourceManager.GetString("StrDblQ_System_Test_Process_Update_Log", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_create_a_file_on_the_0_1() As String
            Get
                Return ResourceManager.GetString("StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_create_a_file_on_the_0_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_delete_a_file_on_the_0_1() As String
            Get
                Return ResourceManager.GetString("StrDblQ_Test_File_Access_Failed_Ensure_you_have_permission_to_delete_a_file_on_the_0_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDblQ_yyyy_MM_dd_Dbl_Q() As String
            Get
                Return ResourceManager.GetString("StrDblQ_yyyy_MM_dd_Dbl_Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDbl_Nline_Dbl() As String
            Get
                Return ResourceManager.GetString("StrDbl_Nline_Dbl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrDeleteAboveLinesWarning() As String
            Get
                Return ResourceManager.GetString("StrDeleteAboveLinesWarning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SysTestStarted() As String
            Get
                Return ResourceManager.GetString("SysTestStarted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USB_Gateway_Model_Name() As String
            Get
                Return ResourceManager.GetString("USB_Gateway_Model_Name", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ValueName_Resource_CmdOkPictureNameName() As String
            Get
                Return ResourceManager.GetString("ValueName_Resource_CmdOkPictureNameName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ValueSystem_Resource_ALL() As String
            Get
                Return ResourceManager.GetString("ValueSystem_Resource_ALL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ValueSystem_Resource_OneEmptyString() As String
            Get
                Return ResourceManager.GetString("ValueSystem_Resource_OneEmptyString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error24() As String
            Get
                Return ResourceManager.GetString("error24", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error31() As String
            Get
                Return ResourceManager.GetString("error31", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error32() As String
            Get
                Return ResourceManager.GetString("error32", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error33() As String
            Get
                Return ResourceManager.GetString("error33", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error35() As String
            Get
                Return ResourceManager.GetString("error35", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error36() As String
            Get
                Return ResourceManager.GetString("error36", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error37() As String
            Get
                Return ResourceManager.GetString("error37", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error38() As String
            Get
                Return ResourceManager.GetString("error38", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error39() As String
            Get
                Return ResourceManager.GetString("error39", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error4() As String
            Get
                Return ResourceManager.GetString("error4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error40() As String
            Get
                Return ResourceManager.GetString("error40", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error41() As String
            Get
                Return ResourceManager.GetString("error41", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error42() As String
            Get
                Return ResourceManager.GetString("error42", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error6() As String
            Get
                Return ResourceManager.GetString("error6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgAdminPassChangedSuccess() As String
            Get
                Return ResourceManager.GetString("msgAdminPassChangedSuccess", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgAreYouSureToRemoveExtenderWithName() As String
            Get
                Return ResourceManager.GetString("msgAreYouSureToRemoveExtenderWithName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgAreYouSureToRemoveWirelessIOWithName() As String
            Get
                Return ResourceManager.GetString("msgAreYouSureToRemoveWirelessIOWithName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgErrorRemovingLuminaireSign() As String
            Get
                Return ResourceManager.GetString("msgErrorRemovingLuminaireSign", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgExtenderNotSetFailure() As String
            Get
                Return ResourceManager.GetString("msgExtenderNotSetFailure", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgFtdi_write_data_failed() As String
            Get
                Return ResourceManager.GetString("msgFtdi_write_data_failed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgLuminaireNotSetFailure() As String
            Get
                Return ResourceManager.GetString("msgLuminaireNotSetFailure", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property subDEVICE_Scanthrough() As String
            Get
                Return ResourceManager.GetString("subDEVICE_Scanthrough", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property subError() As String
            Get
                Return ResourceManager.GetString("subError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sysTestNotRunning() As String
            Get
                Return ResourceManager.GetString("sysTestNotRunning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property titleConfirmNeeded() As String
            Get
                Return ResourceManager.GetString("titleConfirmNeeded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property titleInfo() As String
            Get
                Return ResourceManager.GetString("titleInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtFloorPlansOriginalTag() As String
            Get
                Return ResourceManager.GetString("txtFloorPlansOriginalTag", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtLuminaireInTable() As String
            Get
                Return ResourceManager.GetString("txtLuminaireInTable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtOsmEmpty() As String
            Get
                Return ResourceManager.GetString("txtOsmEmpty", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtWarningTitleLogError() As String
            Get
                Return ResourceManager.GetString("txtWarningTitleLogError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtZoomLevelPercent() As String
            Get
                Return ResourceManager.GetString("txtZoomLevelPercent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property luminSign_Blue() As System.Drawing.Bitmap
            Get
                Return Global.App.LocalizedImages.exit_sign_circle_45_blue
            End Get
        End Property

        Friend ReadOnly Property luminSign_Red() As System.Drawing.Bitmap
            Get
                Return Global.App.LocalizedImages.exit_sign_circle_45_red
            End Get
        End Property

        Friend ReadOnly Property luminSign_Yellow() As System.Drawing.Bitmap
            Get
                Return Global.App.LocalizedImages.exit_sign_circle_45_yellow
            End Get
        End Property

        Friend ReadOnly Property checkedCheckbox_48() As System.Drawing.Bitmap
            Get
                Return Global.App.LocalizedImages.CheckedCheckbox_48
            End Get
        End Property

        Friend ReadOnly Property error_48() As System.Drawing.Bitmap
            Get
                Return Global.App.LocalizedImages.Error_48
            End Get
        End Property

        Friend ReadOnly Property subtract_26_in48pxCanvas() As System.Drawing.Bitmap
            Get
                Return Global.App.LocalizedImages.Subtract_26_in_48pxCanvas
            End Get
        End Property
    End Module

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class AppResources
        ' Read through the Resources module's manager and culture (the same DradeTor.My.Resources).

        Friend Shared ReadOnly Property FilePatternFormatString() As String
            Get
                Return ResourceManager.GetString("FilePatternFormatString", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property FilePatternWLessRC1181ChangeIndexFormatString() As String
            Get
                Return ResourceManager.GetString("FilePatternWLessRC1181ChangeIndexFormatString", Culture)
            End Get
        End Property
    End Class
End Namespace
