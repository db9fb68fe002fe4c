Imports FTD2XX_NET

Namespace DradeTor
''' <summary>
''' Keeps the FTDI USB connections that the program opened, so they can be closed one by one when a
''' device is unplugged, or all at once when the devices are reset.
''' </summary>
Public Class DeviceComms

    Private ReadOnly _usbConnections As New List(Of FTDI)

    ''' <summary>
    ''' A new, not yet opened FTDI connection; the caller opens it (OpenByIndex).
    ''' </summary>
    Public Function Add_new_usb_connection() As FTDI
        Dim newConnection As New FTDI()
        SyncLock _usbConnections
            _usbConnections.Add(newConnection)
        End SyncLock
        Return newConnection
    End Function

    ''' <summary>
    ''' Closes the connection if it is still open and forgets it.
    ''' </summary>
    Public Sub Remove_usb_connection(ByVal usbConnection As FTDI)
        If usbConnection Is Nothing Then Return
        CloseConnection(usbConnection)
        SyncLock _usbConnections
            _usbConnections.Remove(usbConnection)
        End SyncLock
    End Sub

    Public Sub Remove_all_usb_connections()
        Dim connections As List(Of FTDI)
        SyncLock _usbConnections
            connections = New List(Of FTDI)(_usbConnections)
            _usbConnections.Clear()
        End SyncLock
        For Each usbConnection As FTDI In connections
            CloseConnection(usbConnection)
        Next
    End Sub

    Private Sub CloseConnection(ByVal usbConnection As FTDI)
        Try
            If usbConnection.IsOpen Then usbConnection.Close()
        Catch ex As Exception
            ' A device already unplugged cannot be closed; it is forgotten all the same.
        End Try
    End Sub

End Class
End Namespace
