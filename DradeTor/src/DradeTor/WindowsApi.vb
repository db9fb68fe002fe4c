' Wraps the User32 FlashWindowEx call: FlashWindow fills a FLASHWINFO from its arguments and
' passes it by reference. It returns False for a zero handle or for any exception.
Imports System.Runtime.InteropServices

Namespace DradeTor
Public Class WindowsApi
    <StructLayout(LayoutKind.Sequential)> Public Structure FLASHWINFO
        Public cbSize As UInt32
        Public hwnd As IntPtr
        Public dwFlags As FlashWindowFlags
        Public uCount As UInt32
        Public dwTimeout As UInt32
    End Structure
    <Flags> Public Enum FlashWindowFlags As UInt32
        FLASHW_STOP = 0
        FLASHW_CAPTION = &H1
        FLASHW_TRAY = &H2
        FLASHW_ALL = FLASHW_CAPTION Or FLASHW_TRAY
        FLASHW_TIMER = &H4
        FLASHW_TIMERNOFG = &HC
    End Enum

    Private Declare Function FlashWindowEx Lib "User32" (ByRef p0 As FLASHWINFO) As Boolean

    Public Shared Function FlashWindow(ByRef handle As IntPtr, FlashTitleBar As Boolean, FlashTray As Boolean, FlashCount As Integer) As Boolean
        If handle = Nothing Then Return False
        Try
            Dim fwi As New FLASHWINFO
            fwi.hwnd = handle
            If FlashTitleBar Then
                fwi.dwFlags = fwi.dwFlags Or FlashWindowFlags.FLASHW_CAPTION
            End If
            If FlashTray Then
                fwi.dwFlags = fwi.dwFlags Or FlashWindowFlags.FLASHW_TRAY
            End If
            fwi.uCount = CUInt(FlashCount)
            ' A count of 0 adds FLASHW_TIMERNOFG, so flashing continues until the window comes to
            ' the foreground instead of stopping after a fixed count.
            If FlashCount = 0 Then
                fwi.dwFlags = fwi.dwFlags Or FlashWindowFlags.FLASHW_TIMERNOFG
            End If
            fwi.dwTimeout = 0
            ' cbSize must hold the marshaled size of the structure, and it is set after the other
            ' fields.
            fwi.cbSize = CUInt(Marshal.SizeOf(fwi))
            Return FlashWindowEx(fwi)
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
End Namespace
