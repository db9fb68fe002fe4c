' Holds the notification choices and mail-server settings as a serializable object. It has five
' per-event notify flags that start on, a mail-notification switch that starts off, the sender
' account, the server host and port, and a list of recipients. Each public property is tagged
' JsonConfigAttrib. CopyAllValuesFrom overwrites every one of them from another instance, so an
' existing settings object can be refreshed in place rather than replaced.
Namespace DradeTor
<Serializable>
Public Class NotificationSettings

    Private _Buzzer_notify As Boolean = True
    Private _Fault_notify As Boolean = True
    Private _Normal_notify As Boolean = True
    Private _Emergency_notify As Boolean = True
    Private _Test_notify As Boolean = True

    ''' <summary>
    ''' Starts False, so mail notifications stay off until this is set or copied in.
    ''' </summary>
    Private _Mail_Notifications_On As Boolean
    Private _SenderMail As String = ""
    Private _SenderPass As String = ""
    Private _MailServer_Host As String = ""
    ''' <summary>
    ''' Starts at 0 until a value is set or copied in.
    ''' </summary>
    Private _Mailserver_Port As Integer

    ''' <summary>
    ''' Starts as a new empty list, but both the setter and CopyAllValuesFrom can replace it with
    ''' another object's list.
    ''' </summary>
    Private _RecipientEmails As New List(Of String)

    <JsonConfigAttrib>
    Public Property Buzzer_notify() As Boolean
        Get
            Return _Buzzer_notify
        End Get
        Set(value As Boolean)
            _Buzzer_notify = value
        End Set
    End Property

    <JsonConfigAttrib>
    Public Property Fault_notify() As Boolean
        Get
            Return _Fault_notify
        End Get
        Set(value As Boolean)
            _Fault_notify = value
        End Set
    End Property

    <JsonConfigAttrib>
    Public Property Normal_notify() As Boolean
        Get
            Return _Normal_notify
        End Get
        Set(value As Boolean)
            _Normal_notify = value
        End Set
    End Property
    <JsonConfigAttrib>
    Public Property Emergency_notify() As Boolean
        Get
            Return _Emergency_notify
        End Get
        Set(value As Boolean)
            _Emergency_notify = value
        End Set
    End Property
    <JsonConfigAttrib>
    Public Property Test_notify() As Boolean
        Get
            Return _Test_notify
        End Get
        Set(value As Boolean)
            _Test_notify = value
        End Set
    End Property
    <JsonConfigAttrib>
    Public Property Mail_Notifications_On() As Boolean
        Get
            Return _Mail_Notifications_On
        End Get
        Set(value As Boolean)
            _Mail_Notifications_On = value
        End Set
    End Property
    <JsonConfigAttrib>
    Public Property SenderMail() As String
        Get
            Return _SenderMail
        End Get
        Set(value As String)
            _SenderMail = value
        End Set
    End Property
    <JsonConfigAttrib>
    Public Property SenderPass() As String
        Get
            Return _SenderPass
        End Get
        Set(value As String)
            _SenderPass = value
        End Set
    End Property
    <JsonConfigAttrib>
    Public Property MailServer_Host() As String
        Get
            Return _MailServer_Host
        End Get
        Set(value As String)
            _MailServer_Host = value
        End Set
    End Property
    <JsonConfigAttrib>
    Public Property Mailserver_Port() As Integer
        Get
            Return _Mailserver_Port
        End Get
        Set(value As Integer)
            _Mailserver_Port = value
        End Set
    End Property
    <JsonConfigAttrib>
    Public Property RecipientEmails As List(Of String)
        Get
            Return _RecipientEmails
        End Get
        Set(value As List(Of String))
            _RecipientEmails = value
        End Set
    End Property

    ''' <summary>
    ''' Overwrites every property from otherSettings. The flags, strings and port are assigned
    ''' directly, but RecipientEmails takes the same List reference, so later adds or removes on
    ''' either object show up in both.
    ''' </summary>
    Public Sub CopyAllValuesFrom(otherSettings As NotificationSettings)

        Buzzer_notify = otherSettings.Buzzer_notify
        Fault_notify = otherSettings.Fault_notify
        Normal_notify = otherSettings.Normal_notify
        Emergency_notify = otherSettings.Emergency_notify
        Test_notify = otherSettings.Test_notify
        Mail_Notifications_On = otherSettings.Mail_Notifications_On

        ' The sender account, password, host and port are assigned as given, with no check on
        ' their format or on the port's range.
        SenderMail = otherSettings.SenderMail
        SenderPass = otherSettings.SenderPass
        MailServer_Host = otherSettings.MailServer_Host
        Mailserver_Port = otherSettings.Mailserver_Port

        RecipientEmails = otherSettings.RecipientEmails
    End Sub
End Class
End Namespace
