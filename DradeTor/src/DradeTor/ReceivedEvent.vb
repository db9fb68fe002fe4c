' Holds one logged event (time, category, UID, name, zone, gateway, source and description) and
' renders it in the forms the program shows or stores. The parameter constructor stamps the
' current time. The array constructor rebuilds an event from eight fields in the order
' ToString_CSV writes them, so a CSV line split on semicolons round-trips. Other methods build a
' fixed-width text line, a localized notification line, and a row shaped for FrmMain.DGVevents.
Imports System
Imports System.Globalization

Imports App
Imports DradeTor.GenDef

Namespace DradeTor
Public Class ReceivedEvent
#Region "Members"
    Private _Timestamp As DateTime
    Private _Category As eventCategoryType
    Private _UID As String
    Private _Name As String
    Private _Source As eventSource
    Private _Description As eventDescription

    ' V1.0.0.6
    Private _Gateway As String
    ' V1.0.0.6

    Private _Zone As String
#End Region

#Region "Memebr access functions"
    Public Property Timestamp() As DateTime
        Get
            Timestamp = _Timestamp
        End Get
        Set(ByVal Value As DateTime)
            _Timestamp = Value
        End Set
    End Property

    Public Property Category() As eventCategoryType
        Get
            Category = _Category
        End Get
        Set(ByVal Value As eventCategoryType)
            _Category = Value
        End Set
    End Property

    Public Property UID() As String
        Get
            UID = _UID
        End Get
        Set(ByVal Value As String)
            _UID = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Name = _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property

    Public Property Source() As eventSource
        Get
            Source = _Source
        End Get
        Set(ByVal Value As eventSource)
            _Source = Value
        End Set
    End Property

    Public Property Description() As eventDescription
        Get
            Description = _Description
        End Get
        Set(ByVal Value As eventDescription)
            _Description = Value
        End Set
    End Property

    ' V1.0.0.6
    Public Property Gateway() As String
        Get
            Gateway = _Gateway
        End Get
        Set(ByVal Value As String)
            _Gateway = Value
        End Set
    End Property

    Public Property Zone() As String
        Get
            Zone = _Zone
        End Get
        Set(ByVal Value As String)
            _Zone = Value
        End Set
    End Property
#End Region

#Region "Event class instance constructurs"
    ''' <summary>
    ''' Omitted text fields default to "-", so no CSV column is written empty.
    ''' </summary>
    Public Sub New(ByVal _evtCat As eventCategoryType, ByVal _evtSource As eventSource, ByVal _evtDesc As eventDescription, Optional ByVal _Uid As String = "-", Optional ByVal _name As String = "-", Optional ByVal _gateway As String = "-", Optional ByVal _zone As String = "-")
        ' The current time is turned into text with the culture's general pattern and converted
        ' back into _Timestamp. That keeps only what the text shows, typically whole seconds, so a
        ' new event's time matches what its CSV line reloads as.
        Dim formattoCorrente As DateTimeFormatInfo = CultureInfo.CurrentCulture.DateTimeFormat
        DateTime.Now.ToString(formattoCorrente)

        ' V1.0.0.6
        _Timestamp = DateTime.Now.ToString(formattoCorrente)
        ' V1.0.0.6

        _Category = _evtCat
        Me._UID = _Uid
        Me._Name = _name
        _Source = _evtSource
        _Description = _evtDesc
        ' V1.0.0.6
        Gateway = _gateway
        Me._Zone = _zone
        ' V1.0.0.6
    End Sub

    ''' <summary>
    ''' Expected order: 0 time, 1 category, 2 UID, 3 name, 4 zone, 5 gateway, 6 source, 7
    ''' description. Any other length leaves every field at its default: DateTime.MinValue, zero
    ''' enums, Nothing strings. Text that cannot convert to a date raises InvalidCastException to
    ''' the caller.
    ''' </summary>
    Public Sub New(ByVal eventFields As String())
        If (eventFields.Length = 8) Then
            ' V1.0.0.6
            _Timestamp = CType(eventFields(0), Date)
            ' V1.0.0.6
            _Category = [Enum].Parse(GetType(eventCategoryType), eventFields(1))
            _UID = eventFields(2)
            _Name = eventFields(3)
            _Zone = eventFields(4)
            ' V1.0.0.6
            Gateway = eventFields(5)
            ' V1.0.0.6
            _Source = [Enum].Parse(GetType(eventSource), eventFields(6))
            ' Enum.Parse accepts the member names that ToString_CSV writes, and numeric text too;
            ' an unknown name throws ArgumentException.
            _Description = [Enum].Parse(GetType(eventDescription), eventFields(7))
        End If
    End Sub
#End Region

#Region "Overloads"
    ''' <summary>
    ''' Negative alignment left-aligns and pads on the right, so a 7-character category becomes 20
    ''' characters. Longer values are not cut, so later columns shift. Name is not included.
    ''' </summary>
    Public Overrides Function ToString() As String
        ' V1.0.0.6
        Return String.Format("Time: {0,-20:G} - Evt: {1,-20} - UID-MAC: {2,-45} - Zona: {3,-50} - Gateway: {4,-90} - Sender: {5,-20} - Description: {6,-20}", _Timestamp, _Category.ToString(), _UID, _Zone, Gateway, _Source.ToString(), _Description.ToString())
        ' V1.0.0.6
    End Function

    ''' <summary>
    ''' Semicolons inside UID, name, zone and gateway become commas so that splitting on semicolons
    ''' gives the eight fields the array constructor expects.
    ''' </summary>
    Public Function ToString_CSV() As String
        ' V1.0.0.6
        Return String.Format("{0:G};{1};{2};{3};{4};{5};{6};{7}", _Timestamp, _Category.ToString(), Replace(_UID, ";", ","), Replace(_Name, ";", ","), Replace(_Zone, ";", ","), Replace(Gateway, ";", ","), _Source.ToString(), _Description.ToString())
        ' V1.0.0.6
    End Function

    Public Function ToLastNotificationString() As String
        Return String.Format(" LastNotified: {0,-30:G}  {1,-16} - UID-MAC: {2} - Sender: {3} - Stato: {4}", _Timestamp, GetCategoryTextByLanguage(_Category, My.Settings.Language), _UID, GetSourceTextForCulture(_Source, My.Settings.Language), GetEventDescriptionByLanguage(_Description, My.Settings.Language))
    End Function

    ''' <summary>
    ''' CreateCells takes its cells from DGVevents, so the row fits that grid, and cells are
    ''' addressed by column Index rather than position. Localized text goes in Value and the raw
    ''' enum in Tag. The row's own Tag holds this event, and the caller adds the row to the grid.
    ''' </summary>
    Public Function CreateDgvRow() As DataGridViewRow
        Dim FrmMain = My.Forms.FrmMain
        Dim rw As New DataGridViewRow
        rw.CreateCells(FrmMain.DGVevents)

        rw.Cells(FrmMain.Col_EventDateTime.Index).Value = _Timestamp
        rw.Cells(FrmMain.Col_EventCategory.Index).Value = GetCategoryTextByLanguage(_Category, My.Settings.Language)
        rw.Cells(FrmMain.Col_EventCategory.Index).Tag = _Category
        rw.Cells(FrmMain.Col_EventName.Index).Value = _Name
        rw.Cells(FrmMain.Col_EventSource.Index).Value = GetSourceTextForCulture(_Source, My.Settings.Language)
        rw.Cells(FrmMain.Col_EventSource.Index).Tag = _Source
        rw.Cells(FrmMain.Col_EventDescription.Index).Value = GetEventDescriptionByLanguage(_Description, My.Settings.Language)
        rw.Cells(FrmMain.Col_EventDescription.Index).Tag = _Description
        rw.Height = FrmMain.DGVevents.RowTemplate.Height

        rw.Tag = Me
        Return rw
    End Function

#End Region

End Class
End Namespace
