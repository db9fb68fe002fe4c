' Checks whether a gateway, or a wireless node behind a gateway, is in MasterPanel1's gateway
' list, and when it is not, raises a NOT_REGISTERED fault event in the DGVevents grid. Both
' functions search the gateways by FTDI serial for USB connections and by IP for any other
' connection type. When no match is found, they scan the ReceivedEvent objects held in the grid
' rows' Tag values for an existing NOT_REGISTERED event before calling AddSourcedEvent, so a
' device already flagged in the grid is not added again. Option Compare Text makes every = string
' comparison here ignore case.
Option Compare Text

Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Net.Sockets
Imports GenDef
Imports App

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True when a gateway matches deviceUID and False when none does. On an exception it
    ''' shows a toast, logs the error and returns True, so the caller treats the gateway as
    ''' registered.
    ''' </summary>
    Private Function CheckGatewayRegistration(ByVal deviceUID As String, ByVal connType As GatewayConnType) As Boolean

        Try

            Dim bFound As Boolean = False

            If connType = GatewayConnType.USB Then
                If MasterPanel1.Gateways.FindIndex(Function(x) x.FTDI_Serial = deviceUID) > -1 Then
                    bFound = True
                End If
            Else
                If MasterPanel1.Gateways.FindIndex(Function(x) x.IP = deviceUID) > -1 Then
                    bFound = True
                End If
            End If

            If Not bFound Then

                Dim bEventAlreadyExists As Boolean = False

                ' Rows whose Tag is not a ReceivedEvent are skipped. VB's And does not
                ' short-circuit, so all three conditions are evaluated for each row.
                For i As Integer = 0 To DGVevents.Rows.Count - 1

                    Dim RecEv As ReceivedEvent = TryCast(DGVevents.Rows(i).Tag, ReceivedEvent)

                    If RecEv IsNot Nothing Then
                        If RecEv.UID = deviceUID And
                           RecEv.Source = eventSource.SOURCE_GATEWAY And
                           RecEv.Description = eventDescription.NOT_REGISTERED Then
                            bEventAlreadyExists = True
                            Exit For
                        End If
                    End If
                Next
                If Not bEventAlreadyExists Then
                    AddSourcedEvent(eventCategoryType.FAULT_EVENT,
                                    deviceUID,
                                    deviceUID,
                                    eventSource.SOURCE_GATEWAY,
                                    eventDescription.NOT_REGISTERED)
                End If

                ' False tells the caller that the gateway is unregistered, whether or not a new
                ' event row was added.
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog("FrmMain/checkPreviouslyWaitingEvents", ex.Message + ex.StackTrace)
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Only gateways whose FTDI serial or IP matches deviceUID are asked whether wi_wless_SN is one
    ''' of their wireless nodes. A node under a gateway that is not in the list always counts as
    ''' unregistered.
    ''' </summary>
    Private Function CheckWirelessNodeRegistration(ByVal deviceUID As String, ByVal connType As GatewayConnType, ByVal wi_wless_SN As UInt32, ByVal pointType As PointType) As Boolean

        Try
            Dim bFound As Boolean = False

            If connType = GatewayConnType.USB Then
                For Each grayGw In MasterPanel1.Gateways
                    If grayGw.FTDI_Serial = deviceUID Then
                        If grayGw.Check_if_Wless_node_exists(wi_wless_SN, True, True) Then
                            bFound = True
                            Exit For
                        End If
                    End If
                Next
            Else
                For Each grayGw In MasterPanel1.Gateways
                    If grayGw.IP = deviceUID Then
                        If grayGw.Check_if_Wless_node_exists(wi_wless_SN, True, True) Then
                            bFound = True
                            Exit For
                        End If
                    End If
                Next
            End If

            If Not bFound Then

                ' The node's event UID is its serial as invariant decimal text, so 305419896
                ' becomes "305419896". The duplicate lookup and the new event both use this form,
                ' so an earlier event for the same node is found.
                Dim itemUid As String = wi_wless_SN.ToString(Formats.InvariantCulture)

                Dim bEventAlreadyExists As Boolean = False

                For i As Integer = 0 To DGVevents.Rows.Count - 1

                    Dim RecEv As ReceivedEvent = TryCast(DGVevents.Rows(i).Tag, ReceivedEvent)

                    If RecEv IsNot Nothing Then
                        ' Any of the three wireless sources counts as a match, so a node already
                        ' flagged under one type is not flagged again under another.
                        If RecEv.UID = itemUid And
                           (
                           RecEv.Source = eventSource.SOURCE_LUMINAIRE Or
                           RecEv.Source = eventSource.SOURCE_EXTENDER Or
                           RecEv.Source = eventSource.SOURCE_WIRELESS_IO
                           ) And
                           RecEv.Description = eventDescription.NOT_REGISTERED Then
                            bEventAlreadyExists = True
                            Exit For
                        End If
                    End If
                Next
                If Not bEventAlreadyExists Then
                    ' Extender and WirelessIO each get their own source, and every other point
                    ' type is reported as a luminaire.
                    If pointType = PointType.Extender Then
                        AddSourcedEvent(eventCategoryType.FAULT_EVENT,
                                        wi_wless_SN.ToString(Formats.InvariantCulture),
                                        wi_wless_SN.ToString(Formats.InvariantCulture),
                                        eventSource.SOURCE_EXTENDER,
                                        eventDescription.NOT_REGISTERED)
                    Else
                        If pointType = PointType.WirelessIO Then

                            AddSourcedEvent(eventCategoryType.FAULT_EVENT,
                                            wi_wless_SN.ToString(Formats.InvariantCulture),
                                            wi_wless_SN.ToString(Formats.InvariantCulture),
                                            eventSource.SOURCE_WIRELESS_IO,
                                            eventDescription.NOT_REGISTERED)
                        Else

                            AddSourcedEvent(eventCategoryType.FAULT_EVENT,
                                            wi_wless_SN.ToString(Formats.InvariantCulture),
                                            wi_wless_SN.ToString(Formats.InvariantCulture),
                                            eventSource.SOURCE_LUMINAIRE,
                                            eventDescription.NOT_REGISTERED)
                        End If
                    End If

                End If

                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog("FrmMain/checkPreviouslyWaitingEvents", ex.Message + ex.StackTrace)
            ' This is the same error fallback as in the gateway check: returning True suppresses
            ' the fault event.
            Return True
        End Try

    End Function

End Class
End Namespace
