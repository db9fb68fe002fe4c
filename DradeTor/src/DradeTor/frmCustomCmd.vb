Imports DradeTor

Namespace DradeTor
Public Class frmCustomCmd
    ''' <summary>
    ''' True only after Send passes every check. Callers should test it before reading CommandBytes.
    ''' </summary>
    Property PressedSendAndCmdIsOK As Boolean
    Property CommandBytes As Byte()

    Private Sub btnCustomCmdSend_Click(sender As Object, e As EventArgs) Handles btnCustomCmdSend.Click
        ' Trimmed so outer spaces don't count toward the length checks.
        Dim strCommand As String = txtoskCustomCmdBytes.Text.Trim

        If strCommand.Length < 1 Then
            MessageBox.Show(Global.App.EventTextMapper.msgCommandTextIsEmpty)
            Exit Sub
        ElseIf strCommand.Length Mod 2 <> 0 Then
            MessageBox.Show(Global.App.EventTextMapper.msgCommandTextLengthNotEven)
            Exit Sub
        ElseIf Not Global.App.EventTextMapper.IsAllHexDigits(strCommand.ToCharArray()) Then
            MessageBox.Show(Global.App.EventTextMapper.msgCommandTextIsNotHex)
            Exit Sub
        Else
            CommandBytes = HexCharsToBytesList(strCommand.ToCharArray)
            PressedSendAndCmdIsOK = True
            Close()
        End If

    End Sub

    Private Function HexCharsToBytesList(hexChars As Char()) As Byte()

        Dim HexBytes As New List(Of Byte)

        For counter As Integer = 0 To hexChars.Length - 1 Step 2
            ' Each pair of characters becomes one byte, so "0A1F" gives 10 and 31. counter + 1
            ' stays in range only because Send rejects odd lengths.
            Dim thisByte As Byte = CType(Convert.ToUInt32(CStr(hexChars(counter)) & CStr(hexChars(counter + 1)), 16), Byte)
            HexBytes.Add(thisByte)
        Next

        Return HexBytes.ToArray

    End Function

    Private Sub btnCustomCmdClose_Click(sender As Object, e As EventArgs) Handles btnCustomCmdClose.Click
        PressedSendAndCmdIsOK = False
        Close()
    End Sub

End Class
End Namespace
