Namespace App
    '''<summary>
    '''  Une classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module LocalizedImages

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DradeTor.Resources", GetType(LocalizedImages).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Remplace la propriété CurrentUICulture du thread actuel pour toutes
        '''  les recherches de ressources à l'aide de cette classe de ressource fortement typée.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SwitchZero() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SwitchZeroKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SmallIcon290057() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SmallIcon290057Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MergedFinelineSmallIcon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.MergedFinelineSmallIconKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SmallIcon290073() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SmallIcon290073Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SmallIconGroupA() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SmallIconGroupAKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MergedFinelineSmallIconB() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.MergedFinelineSmallIconBKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SmallIcon290152() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SmallIcon290152Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SpotSmallIcon290171() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SpotSmallIcon290171Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SmallIcon290172() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SmallIcon290172Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SmallIcon290173() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SmallIcon290173Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SpotSmallIcon290177() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SpotSmallIcon290177Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SmallIconGroupB() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SmallIconGroupBKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SmallIconGroupC() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SmallIconGroupCKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property About_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.About_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Add_File_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Add_File_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Add_File_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Add_File_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Administrative_Tools_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Administrative_Tools_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Administrator_Male_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Administrator_Male_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AlternateScreens_29() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.AlternateScreens_29Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AlternateScreens_291() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.AlternateScreens_291Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AskQuestion_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.AskQuestion_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property available_updates_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.available_updates_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property battery_charging_cut2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.battery_charging_cut2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property battery_empty_cut2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.battery_empty_cut2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Blunt_Bulb_38_Add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Blunt_Bulb_38_AddKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Blunt_Bulb_38_Add1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Blunt_Bulb_38_Add1Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Blunt_Bulb_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Blunt_Bulb_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Blunt_Bulb_48_Add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Blunt_Bulb_48_AddKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Blunt_Bulb_48_Delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Blunt_Bulb_48_DeleteKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Broadcasting_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Broadcasting_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property calendar_40() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.calendar_40Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Calendar_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Calendar_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cancel_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Cancel_24Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cancel_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Cancel_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property charging_thunder_vertical() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.charging_thunder_verticalKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CheckedCheckbox_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.CheckedCheckbox_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property client_user512_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.client_user512_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property clock_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.clock_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Close_Window_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Close_Window_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CloseLamp_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.CloseLamp_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Collaborator_Male_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Collaborator_Male_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Collaborator_Male_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Collaborator_Male_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Collaborator_Male_48_squared() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Collaborator_Male_48_squaredKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Collaborator_Male_96_circled() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Collaborator_Male_96_circledKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cpuAdd_40() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.cpuAdd_40Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cpuAdd_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.cpuAdd_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cpuDelete_40() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.cpuDelete_40Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cpuEdit_40() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.cpuEdit_40Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dateTimeSettings_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.dateTimeSettings_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DimmingLevel0_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.DimmingLevel0_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DimmingLevel100_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.DimmingLevel100_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DimmingLevel20_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.DimmingLevel20_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DimmingLevel40_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.DimmingLevel40_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DimmingLevel60_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.DimmingLevel60_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DimmingLevel80_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.DimmingLevel80_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Document_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Document_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Document_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Document_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Down_Arrow_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Down_Arrow_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Edison_Bulb_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Edison_Bulb_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property edit_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.edit_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Electronics_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Electronics_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property emergency_exit_small2alpha() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.emergency_exit_small2alphaKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Error_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Error_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property exit_door() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.exit_doorKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property exit_sign_circle_45() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.exit_sign_circle_45Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property exit_sign_circle_45_blackWhite_cleaned() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.exit_sign_circle_45_blackWhite_cleanedKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property exit_sign_circle_45_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.exit_sign_circle_45_blueKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property exit_sign_circle_45_NM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.exit_sign_circle_45_NMKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property exit_sign_circle_45_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.exit_sign_circle_45_redKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property exit_sign_circle_45_yellow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.exit_sign_circle_45_yellowKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ExitFullscreen_29() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.ExitFullscreen_29Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Export_30() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Export_30Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Export_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Export_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property export_logs_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.export_logs_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Extender_Delete_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Extender_Delete_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ExtenderDelete_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.ExtenderDelete_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ExtenderEdit_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.ExtenderEdit_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ExtenderEdit_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.ExtenderEdit_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une chaîne localisée.
        '''</summary>
        Friend ReadOnly Property Extenders() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ExtendersKey(), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Recherche une chaîne localisée.
        '''</summary>
        Friend ReadOnly Property Extenders_Evralor() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.Extenders_EvralorKey(), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fakos_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.fakos_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Fantasy_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Fantasy_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Floor_Plan_Add_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Floor_Plan_Add_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Floor_Plan_Delete_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Floor_Plan_Delete_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FloorPlan_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.FloorPlan_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FloorPlan_48_Edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.FloorPlan_48_EditKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FloorPlan_48_Reorder() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.FloorPlan_48_ReorderKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FullScreen_29() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.FullScreen_29Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Gateway_Ethernet() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Gateway_EthernetKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Gateway_Ethernet_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Gateway_Ethernet_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une chaîne localisée.
        '''</summary>
        Friend ReadOnly Property Gateways() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.GatewaysKey(), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Recherche une chaîne localisée.
        '''</summary>
        Friend ReadOnly Property Gateways_Evralor() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.Gateways_EvralorKey(), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property geography_40() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.geography_40Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Globe_Bulb_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Globe_Bulb_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GoBack_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.GoBack_24Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GR_316_A_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.GR_316_A_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GR_939() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.GR_939Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Great_Britain_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Great_Britain_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Greece_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Greece_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Greece_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Greece_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Greece_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Greece_iconKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property green_circle() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.green_circleKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GRL_37_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.GRL_37_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HandWithPen_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.HandWithPen_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Home_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Home_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property honeyWireless_logo() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.honeyWireless_logoKey(), resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotspot_pulseNew() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.hotspot_pulseNewKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotspot_pulseNew_down_opacity25() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.hotspot_pulseNew_down_opacity25Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icon_no_image_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.icon_no_image_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Import_30() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Import_30Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Import_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Import_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une chaîne localisée.
        '''</summary>
        Friend ReadOnly Property http_root_data() As String
            Get
                Return ResourceManager.GetString("http_root_data", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Recherche une chaîne localisée.
        '''</summary>
        Friend ReadOnly Property index() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.indexKey(), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property input_circle_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.input_circle_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Inspection_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Inspection_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property keys_icon1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.keys_icon1Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une chaîne localisée.
        '''</summary>
        Friend ReadOnly Property knockout_3_4_2() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.knockout_3_4_2Key(), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Language_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Language_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lil_newfile_cut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.lil_newfile_cutKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lil_openfile_cut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.lil_openfile_cutKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lil_print_cut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.lil_print_cutKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lil_savefile_cut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.lil_savefile_cutKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property loading_green() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.loading_greenKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lock_small1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.lock_small1Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lock2_locked32_orangeclip() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.lock2_locked32_orangeclipKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lock2_unlocked32px_orangeclip2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.lock2_unlocked32px_orangeclip2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo_Honeywell_116x37whiteBG() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.logo_Honeywell_116x37whiteBGKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo_oe_116x37noBG() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.logo_oe_116x37noBGKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property logo_oe_wireless_luminaires() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.logo_oe_wireless_luminairesKey(), resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo1gr6500file() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.logo1gr6500fileKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property LuminaireIdentification48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.LuminaireIdentification48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une chaîne localisée.
        '''</summary>
        Friend ReadOnly Property Luminaires() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LuminairesKey(), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Recherche une chaîne localisée.
        '''</summary>
        Friend ReadOnly Property Luminaires_Evralor() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.Luminaires_EvralorKey(), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Marker_20() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Marker_20Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property monitor_screensaver_settings48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.monitor_screensaver_settings48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MoreCommands_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.MoreCommands_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MoreCommands2_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.MoreCommands2_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MoreCommands3_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.MoreCommands3_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property motor_mechanic_512_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.motor_mechanic_512_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property network_40() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.network_40Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property networkSettings_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.networkSettings_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property newfile1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.newfile1Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property no_network_40() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.no_network_40Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Norway_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Norway_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property not_ringing_bell_bw() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.not_ringing_bell_bwKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Note_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Note_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Ok_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Ok_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Open_Folder_34() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Open_Folder_34Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Open_Folder_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Open_Folder_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Openfile() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.OpenfileKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Output_Arrow_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Output_Arrow_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property passwordchange_cut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.passwordchange_cutKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Pending_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Pending_24Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Picture_29() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Picture_29Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Picture_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Picture_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Plus_22() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Plus_22Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Plus_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Plus_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Point_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Point_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property preview_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.preview_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Print_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Print_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Print_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Print_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property print_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.print_iconKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.printerKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property red_circle() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.red_circleKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Repeater_Add_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Repeater_Add_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RequestStatus_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.RequestStatus_24Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RequestStatus_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.RequestStatus_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Reset_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Reset_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ResetFaults_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.ResetFaults_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ResetLuminaire_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.ResetLuminaire_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ringing_bell_black_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.ringing_bell_black_redKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RSSI_Tester() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.RSSI_TesterKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RSSI_Tester_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.RSSI_Tester_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RssiTest_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.RssiTest_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RssiTester_Add_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.RssiTester_Add_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Save_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Save_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property save_as_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.save_as_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property save_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.save_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Screwdriver_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Screwdriver_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Search_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Search_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Search_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Search_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SelectedSignBG_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SelectedSignBG_blueKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SelectedSignBG_pink_trans() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.SelectedSignBG_pink_transKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Services_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Services_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Settings_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Settings_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sleep_26() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.sleep_26Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property spectrum_analysis_40() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.spectrum_analysis_40Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Spread_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Spread_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property start_extender_img_en_big2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.start_extender_img_en_big2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property start_extender_img_gr_big2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.start_extender_img_gr_big2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property start_extender_img_nor_big2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.start_extender_img_nor_big2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property start_gateway_img_en_big3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.start_gateway_img_en_big3Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property start_gateway_img_gr_big3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.start_gateway_img_gr_big3Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property start_gateway_img_nor_big3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.start_gateway_img_nor_big3Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property start_lum_img_en_big2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.start_lum_img_en_big2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property start_lum_img_gr_big2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.start_lum_img_gr_big2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property start_lum_img_nor_big2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.start_lum_img_nor_big2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property start_tester_img_en_big2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.start_tester_img_en_big2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property start_tester_img_gr_big2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.start_tester_img_gr_big2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property start_tester_img_nor_big2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.start_tester_img_nor_big2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property StartBatteryTest_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.StartBatteryTest_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property StartLampTest_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.StartLampTest_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property StartLampTest_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.StartLampTest_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property StopTest_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.StopTest_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Subtract_26() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Subtract_26Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Subtract_26_in_48pxCanvas() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Subtract_26_in_48pxCanvasKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Sweden_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Sweden_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Swiss_Army_Knife_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Swiss_Army_Knife_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property switch11() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.switch11Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Synchronize_50() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Synchronize_50Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property technician_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.technician_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property technician_smallBW() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.technician_smallBWKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property thumbs_up_22x22() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.thumbs_up_22x22Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property thumbs_up_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.thumbs_up_32x32Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TimeToSend_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.TimeToSend_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property United_Kingdom_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.United_Kingdom_iconKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Up_Arrow_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Up_Arrow_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property USB_cut_green_comple() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.USB_cut_green_compleKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property USB_cut_red_comple() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.USB_cut_red_compleKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property User_38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.User_38Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property User_48_squared() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.User_48_squaredKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property user_icon_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.user_icon_smallKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property user_icon_smallBW() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.user_icon_smallBWKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property user2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.user2Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Visible_40() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.Visible_40Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property web_address_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.web_address_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property WIFI() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.WIFIKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property WiFi_Router_Add_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.WiFi_Router_Add_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property WiFi_Router_Edit_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.WiFi_Router_Edit_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property WiFi_Router_Remove_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.WiFi_Router_Remove_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property WiFiRouter_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.WiFiRouter_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property windows8_tablet_48_info_downside() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.windows8_tablet_48_info_downsideKey(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une chaîne localisée.
        '''</summary>
        Friend ReadOnly Property WirelessIO_Honeywell() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WirelessIO_HoneywellKey(), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Recherche une chaîne localisée.
        '''</summary>
        Friend ReadOnly Property WirelessIO_Evralor() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WirelessIO_EvralorKey(), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomIn_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.ZoomIn_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomOut_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject(Support.AppStrings.ZoomOut_48Key(), resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
