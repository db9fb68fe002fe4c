Namespace DradeTor
''' <summary>
''' FrmMain.NotRegisteredGatewayDetected: a gateway that is not in the panel reported itself
''' (serial number, connection type, alias or COM port/IP, model name, version/UID).
''' </summary>
Public Delegate Sub NotRegisteredGatewayDetectedEventHandler(gw_SerialNumber As String, conn_Type As GenDef.GatewayConnType, gw_Alias As String, gw_ip_add As String, ver_number As String)

''' <summary>
''' FrmMain.NotRegisteredLuminDetected: a gateway reported a node (address, type, status) that the
''' panel does not hold.
''' </summary>
Public Delegate Sub NotRegisteredLuminDetectedEventHandler(cg As Gateway, ch As UInt32, ci As GenDef.PointType, cj As Object)

''' <summary>
''' EventTextMapper.AddEventRow marshalled to the UI thread.
''' </summary>
Public Delegate Sub EventRowDelegate(category As GenDef.eventCategoryType, Constants As UInt32, name As String, value As String, eventSource As GenDef.eventSource, eventDescription As GenDef.eventDescription)

''' <summary>
''' EventTextMapper.AddEventRowText marshalled to the UI thread.
''' </summary>
Public Delegate Sub EventRowTextDelegate(category As GenDef.eventCategoryType, Constants As String, name As String, value As String, eventSource As GenDef.eventSource, eventDescription As GenDef.eventDescription)
End Namespace
