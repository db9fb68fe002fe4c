' Holds a gateway's real-time status as two-digit hex strings and turns them into numbers and
' display text. The strings are filled either from a status message of tag/value byte pairs, or
' from a SID string plus RF channel and lock flag. Each read-only property parses its source
' strings on demand and returns a fallback, 0 or the unknown-version text, when a source is unset.
' Properties marked JsonPersistenceAttrib are the ones written when the resolver is parameterized
' on that attribute. The receive timestamp is set only by the byte-message constructor.
Imports Newtonsoft.Json
Imports System.Data

Namespace DradeTor
Public Class GatewayRTStatus

    Public Property Gateway_Type_Hex As String
    Public Property RFChannel_Hex As String
    Public Property Module_Type_And_Flags_Hex As String
    Public Property TimeToSend_Hex As String
    Public Property SID3_Hex As String
    Public Property SID2_Hex As String
    Public Property SID1_Hex As String
    Public Property SID0_Hex As String
    Public Property SID3_togo_Hex As String
    Public Property SID2_togo_Hex As String
    Public Property SID1_togo_Hex As String
    Public Property SID0_togo_Hex As String
    Public Property RFChannel_togo_Hex As String
    Public Property Config_Lock_Override_flag_Hex As String
    Public Property Module_Version_High_Hex As String
    Public Property Module_Version_Low_Hex As String
    Public Property Gateway_Version_High_Hex As String
    Public Property Gateway_Version_Low_Hex As String


    ''' <summary>
    ''' Stamped with the local time when a status message is parsed.
    ''' </summary>
    <JsonPersistenceAttrib> Public Property Last_status_received_timestamp As Date

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The SID string is read as eight hex characters, most significant byte first; Mid is 1-based,
    ''' so "0A0B0C0D" gives SID3 "0A" and SID0 "0D".
    ''' </summary>
    Public Sub New(SID_Hex_str As String, RFChannel_Hex_str As String,
                   Config_Lock_Override_flag_Hex_str As String)

        Me.SID3_Hex = Mid(SID_Hex_str, 1, 2)
        Me.SID2_Hex = Mid(SID_Hex_str, 3, 2)
        Me.SID1_Hex = Mid(SID_Hex_str, 5, 2)
        Me.SID0_Hex = Mid(SID_Hex_str, 7, 2)

        Me.RFChannel_Hex = RFChannel_Hex_str
        Me.Config_Lock_Override_flag_Hex = Config_Lock_Override_flag_Hex_str

    End Sub

    ''' <summary>
    ''' The message must have even length: bytes alternate tag, value. A recognised tag stores its
    ''' value as uppercase two-digit hex, e.g. {&amp;H2, &amp;HF} sets RFChannel_Hex to "0F".
    ''' Unknown tags are ignored, a repeated tag overwrites the earlier value, and an odd length
    ''' makes the last value read run past the array end. The current SID fields are not set here.
    ''' </summary>
    Public Sub New(ByVal gatewayMessage As Byte())
        Dim i As Integer
        Dim str As String
        For i = 0 To gatewayMessage.Length - 1 Step 2
            str = gatewayMessage(i + 1).ToString("X2")
            Select Case gatewayMessage(i)
                Case &H1
                    Me.Gateway_Type_Hex = str
                Case &H2
                    Me.RFChannel_Hex = str
                Case &H3
                    Me.Gateway_Version_High_Hex = str
                Case &H4
                    Me.Module_Type_And_Flags_Hex = str
                Case &H5
                    Me.TimeToSend_Hex = str
                Case &H6
                    Me.SID3_togo_Hex = str
                Case &H7
                    Me.SID2_togo_Hex = str
                Case &H8
                    Me.SID1_togo_Hex = str
                Case &H9
                    Me.SID0_togo_Hex = str
                Case &HA
                    Me.Gateway_Version_Low_Hex = str
                Case &HB
                    Me.Module_Version_High_Hex = str
                Case &HC
                    Me.Module_Version_Low_Hex = str
                Case &HD
                    Me.RFChannel_togo_Hex = str
            End Select
        Next
        Me.Last_status_received_timestamp = Date.Now
    End Sub

    ''' <summary>
    ''' Uses the same 1-based, most-significant-first split as the three-argument constructor, for
    ''' setting the current SID after construction.
    ''' </summary>
    Public Sub Set_Current_SID(SID_Hex_str As String)

        Me.SID3_Hex = Mid$(SID_Hex_str, 1, 2)
        Me.SID2_Hex = Mid$(SID_Hex_str, 3, 2)
        Me.SID1_Hex = Mid$(SID_Hex_str, 5, 2)
        Me.SID0_Hex = Mid$(SID_Hex_str, 7, 2)

    End Sub

    <JsonPersistenceAttrib> Public ReadOnly Property RF_Channel As UInteger
        Get
            If Me.RFChannel_Hex Is Nothing Then
                Return 0
            End If
            ' Parses base 16, so "0F" gives 15.
            Return Convert.ToUInt32(Me.RFChannel_Hex, 16)
        End Get
    End Property

    Public ReadOnly Property SID_Indication As UInteger
        Get
            If Me.SID0_Hex Is Nothing OrElse Me.SID1_Hex Is Nothing OrElse
               Me.SID2_Hex Is Nothing OrElse Me.SID3_Hex Is Nothing Then
                Return 0
            End If
            ' The four bytes form a big-endian number: "0A","0B","0C","0D" gives 0x0A0B0C0D =
            ' 168496141.
            Return Convert.ToUInt32(Me.SID0_Hex, 16) + Convert.ToUInt32(Me.SID1_Hex, 16) * 256 +
                Convert.ToUInt32(Me.SID2_Hex, 16) * 65536 + Convert.ToUInt32(Me.SID3_Hex, 16) * 16777216
        End Get
    End Property

    <JsonPersistenceAttrib> Public ReadOnly Property Module_Version As String
        Get
            Dim High As Integer
            Dim Low As Integer

            If Me.Module_Version_High_Hex Is Nothing OrElse Me.Module_Version_Low_Hex Is Nothing Then
                Return sDEVICE_VERSION_UNKNOWN
            End If
            High = Convert.ToInt32(Me.Module_Version_High_Hex, 16)
            Low = Convert.ToInt32(Me.Module_Version_Low_Hex, 16)

            ' Plain form for high values 0 to 7, with low padded to two digits: high 3, low 5
            ' formats "3" and "05".
            If High <= 7 Then
                Return String.Format(sDEVICE_VERSION_FORMAT, High.ToString, Low.ToString.PadLeft(2, "0"))
            End If

            ' Above 7 the low three bits are the minor number and the upper five bits index a
            ' letter from 'a' (97): high 0x1A gives minor 2 and (24 >> 3) + 97 = 100, 'd'.
            Dim minorVer As Byte = High And &H7
            Dim base26 As Byte = High And &HF8
            base26 = base26 >> 3
            base26 += 97
            Dim array As Byte() = {base26}
            Dim str As String = System.Text.Encoding.ASCII.GetChars(array)

            Return String.Format(sDEVICE_VERSION_FORMAT_1, minorVer.ToString, str, Low.ToString.PadLeft(2, "0"))

        End Get
    End Property

    <JsonPersistenceAttrib> Public ReadOnly Property Gateway_Version As String
        Get
            Dim High As Integer
            Dim Low As Integer
            If Me.Gateway_Version_High_Hex Is Nothing OrElse Me.Gateway_Version_Low_Hex Is Nothing Then
                Return sDEVICE_VERSION_UNKNOWN
            End If
            High = Convert.ToInt32(Me.Gateway_Version_High_Hex, 16)
            Low = Convert.ToInt32(Me.Gateway_Version_Low_Hex, 16)
            ' Unlike Module_Version, both parts are passed as integers without padding.
            Return String.Format(sDEVICE_VERSION_FORMAT, High, Low)
        End Get
    End Property

    <JsonPersistenceAttrib> Public ReadOnly Property Module_Type As String
        Get
            If Me.Module_Type_And_Flags_Hex Is Nothing Then
                Return sDEVICE_VERSION_UNKNOWN
            End If
            ' Only the low nibble decides the type: 1 gives the RPM text, any other value the
            ' addressable text.
            If (Convert.ToByte(Me.Module_Type_And_Flags_Hex, 16) And &HF) = &H1 Then
                Return sDEVICE_TYPE_SLAVE_RPM
            End If
            Return sDEVICE_TYPE_SLAVE_ADDRESSABLE
        End Get
    End Property

    Public ReadOnly Property Resolved_SPI_Comm_Error As Boolean
        Get
            If Me.Module_Type_And_Flags_Hex Is Nothing Then
                Return False
            End If
            ' Bit 7 of the same byte carries the SPI communication error flag; the type nibble
            ' does not affect it.
            If (Convert.ToByte(Me.Module_Type_And_Flags_Hex, 16) And &H80) = 0 Then
                Return False
            End If
            Return True
        End Get
    End Property

    <JsonPersistenceAttrib> Public ReadOnly Property TimeToSend As String
        Get
            If Me.TimeToSend_Hex Is Nothing Then
                Return sDEVICE_VERSION_UNKNOWN
            End If
            ' The hex value is shown in decimal followed by the suffix constant, e.g. "1E" becomes
            ' "30".
            Return CStr(Convert.ToInt32(Me.TimeToSend_Hex, 16)) & sGATEWAY_TIME_TO_SEND_SUFIX
        End Get
    End Property

    Public ReadOnly Property Gateway_Type As String
        Get
            If Me.Gateway_Type_Hex Is Nothing Then
                Return sDEVICE_VERSION_UNKNOWN
            End If
            ' A type byte of 1 selects the gateway type text; every other value selects the
            ' sniffer text.
            If Convert.ToByte(Me.Gateway_Type_Hex, 16) = &H1 Then
                Return sDEVICE_TYPE_GATEWAY_IXNERIA
            End If
            Return sDEVICE_TYPE_SNIFFER
        End Get
    End Property


End Class
End Namespace
