Option Strict On
Option Explicit On

Imports System

Namespace App
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class GR7600Resources
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DradeTor.GR7600", GetType(GR7600Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property AppCompany() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.B(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AppConfigFileExt() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AppConfigFileExtKey(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AppConfigFilesFilter() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.C(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AppEventsFileExt() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AppEventsFileExtKey(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AppEventsFilesFilter() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.D(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AppFilesDir() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AppFilesDirKey(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AppLogFilesPathLastDir() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.E(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AppName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AppNameKey(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AppPersistentStatusFileExt() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.F(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AppPersistentStatusFilesFilter() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AppPersistentStatusFilesFilterKey(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AppSetupNameBeginning() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.G(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DefaultAdminPassword() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DefaultAdminPasswordKey(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EmailNotificationSubject() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.H(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Extender_Model_Name() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.Extender_Model_NameKey(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IP_Eth_Gateway_Model_Name() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.I(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IP_Wlan_Gateway_Model_Name() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.IP_Wlan_Gateway_Model_NameKey(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UpdaterAppName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.J(), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property USB_Gateway_Model_Name() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.USB_Gateway_Model_NameKey(), resourceCulture)
            End Get
        End Property
    End Class
End Namespace
