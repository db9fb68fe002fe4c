' Turns the day-interval and report-interval enums into display text for the chosen interface
' language, and gathers helpers the rest of the app calls: packet checksum and bit masking, IP and
' e-mail parsing, colour shading, list copying, event-grid row insertion and saving the project
' configuration. Each interval lookup goes through a public dispatcher that picks one of four
' private per-language mappers from the language string. Event rows are built on the UI thread,
' added to the grid, then passed to the events manager and to the main form's notification check,
' in that order. Saving serializes the master panel and the floor-plan screens to JSON, appends a
' CRC32, encrypts the result and writes it to the chosen file and to a status file beside it.
' Under text comparison mode, the String comparisons on the language and on the empty-marker value
' ignore case.
Option Compare Text

#Region "Imports"

Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports DradeTor

#End Region

Namespace App
Partial Module EventTextMapper



#Region "File Save Save_Configuration"


#Region "Startup Screens"

#End Region


#End Region


#Region "Translate  -  Objects And Methods For Translating UI, Logfile and DB String From Enum"


    ''' <summary>
    ''' No return type is declared, so the result is typed Object; LocalizedDayInterval converts it
    ''' back to String when it returns it.
    ''' </summary>
    Private Function DayIntervalLabelEnglish(ThisEnum As GenDef.FunctionTestDayInterval)
        Select Case ThisEnum
            Case GenDef.FunctionTestDayInterval.EveryDay : Return LocalizedStrings.everyDay
            Case GenDef.FunctionTestDayInterval.EveryOtherDay : Return LocalizedStrings.everyOtherDay
            Case GenDef.FunctionTestDayInterval.EverySunday : Return LocalizedStrings.everySunday
            Case GenDef.FunctionTestDayInterval.EveryMonday : Return LocalizedStrings.everyMonday
            Case GenDef.FunctionTestDayInterval.EveryTuesday : Return LocalizedStrings.everyTuesday
            Case GenDef.FunctionTestDayInterval.EveryWednesday : Return LocalizedStrings.everyWednesday
            Case GenDef.FunctionTestDayInterval.EveryThursday : Return LocalizedStrings.everyThursday
            Case GenDef.FunctionTestDayInterval.EveryFriday : Return LocalizedStrings.everyFriday
            Case GenDef.FunctionTestDayInterval.EverySaturday : Return LocalizedStrings.everySaturday
            Case GenDef.FunctionTestDayInterval.Weekdays : Return LocalizedStrings.weekdays
            Case GenDef.FunctionTestDayInterval.Weekends : Return LocalizedStrings.weekends

        End Select

        ' A value missing from the cases above, such as a member added to the enum later, falls
        ' back to its member name instead of throwing. The other per-language mappers in this file
        ' do the same.
        Return ThisEnum.ToString
    End Function

    Private Function DayIntervalLabelGreek(ThisEnum As GenDef.FunctionTestDayInterval) As String
        Select Case ThisEnum
            Case GenDef.FunctionTestDayInterval.EveryDay : Return GreekResources.everyDay
            Case GenDef.FunctionTestDayInterval.EveryOtherDay : Return GreekResources.everyOtherDay
            Case GenDef.FunctionTestDayInterval.EverySunday : Return GreekResources.everySunday
            Case GenDef.FunctionTestDayInterval.EveryMonday : Return GreekResources.everyMonday
            Case GenDef.FunctionTestDayInterval.EveryTuesday : Return GreekResources.everyTuesday
            Case GenDef.FunctionTestDayInterval.EveryWednesday : Return GreekResources.everyWednesday
            Case GenDef.FunctionTestDayInterval.EveryThursday : Return GreekResources.everyThursday
            Case GenDef.FunctionTestDayInterval.EveryFriday : Return GreekResources.everyFriday
            Case GenDef.FunctionTestDayInterval.EverySaturday : Return GreekResources.everySaturday
            Case GenDef.FunctionTestDayInterval.Weekdays : Return GreekResources.weekdays
            Case GenDef.FunctionTestDayInterval.Weekends : Return GreekResources.weekends

        End Select

        Return ThisEnum.ToString
    End Function

    Private Function DayIntervalLabelNorwegian(ThisEnum As GenDef.FunctionTestDayInterval) As String
        Select Case ThisEnum
            Case GenDef.FunctionTestDayInterval.EveryDay : Return NorwegianStrings.everyDay
            Case GenDef.FunctionTestDayInterval.EveryOtherDay : Return NorwegianStrings.everyOtherDay
            Case GenDef.FunctionTestDayInterval.EverySunday : Return NorwegianStrings.everySunday
            Case GenDef.FunctionTestDayInterval.EveryMonday : Return NorwegianStrings.everyMonday
            Case GenDef.FunctionTestDayInterval.EveryTuesday : Return NorwegianStrings.everyTuesday
            Case GenDef.FunctionTestDayInterval.EveryWednesday : Return NorwegianStrings.everyWednesday
            Case GenDef.FunctionTestDayInterval.EveryThursday : Return NorwegianStrings.everyThursday
            Case GenDef.FunctionTestDayInterval.EveryFriday : Return NorwegianStrings.everyFriday
            Case GenDef.FunctionTestDayInterval.EverySaturday : Return NorwegianStrings.everySaturday
            Case GenDef.FunctionTestDayInterval.Weekdays : Return NorwegianStrings.weekdays
            Case GenDef.FunctionTestDayInterval.Weekends : Return NorwegianStrings.weekends

        End Select

        Return ThisEnum.ToString
    End Function

    Private Function DayIntervalLabelSwedish(ThisEnum As GenDef.FunctionTestDayInterval) As String
        Select Case ThisEnum
            Case GenDef.FunctionTestDayInterval.EveryDay : Return SwedishStrings.everyDay
            Case GenDef.FunctionTestDayInterval.EveryOtherDay : Return SwedishStrings.everyOtherDay
            Case GenDef.FunctionTestDayInterval.EverySunday : Return SwedishStrings.everySunday
            Case GenDef.FunctionTestDayInterval.EveryMonday : Return SwedishStrings.everyMonday
            Case GenDef.FunctionTestDayInterval.EveryTuesday : Return SwedishStrings.everyTuesday
            Case GenDef.FunctionTestDayInterval.EveryWednesday : Return SwedishStrings.everyWednesday
            Case GenDef.FunctionTestDayInterval.EveryThursday : Return SwedishStrings.everyThursday
            Case GenDef.FunctionTestDayInterval.EveryFriday : Return SwedishStrings.everyFriday
            Case GenDef.FunctionTestDayInterval.EverySaturday : Return SwedishStrings.everySaturday
            Case GenDef.FunctionTestDayInterval.Weekdays : Return SwedishStrings.weekdays
            Case GenDef.FunctionTestDayInterval.Weekends : Return SwedishStrings.weekends

        End Select

        Return ThisEnum.ToString
    End Function


    ''' <summary>
    ''' ToWhom is matched as text, so the language names match in any letter case. For an unknown
    ''' language the result is the formatted error text with ToWhom as argument 0, not a label, so
    ''' callers still get a non-empty string and no exception.
    ''' </summary>
    Public Function LocalizedDayInterval(ThisEnum As GenDef.FunctionTestDayInterval, ToWhom As String) As String
        Select Case ToWhom
            Case GenDef.UiLang.UiLang.TelmerioLang : Return DayIntervalLabelEnglish(ThisEnum)
            Case GenDef.UiLang.UiLang.TelmerioGreek : Return DayIntervalLabelGreek(ThisEnum)
            Case GenDef.UiLang.UiLang.Norwegian : Return DayIntervalLabelNorwegian(ThisEnum)
            Case GenDef.UiLang.UiLang.Swedish : Return DayIntervalLabelSwedish(ThisEnum)
            Case Else
                Return String.Format(ProjectSettings.ErrorInAlarmName, ToWhom)
        End Select
    End Function


    Private Function ReportIntervalLabelEnglish(ThisEnum As GenDef.ScheduledReportInterval) As String
        Select Case ThisEnum
            Case GenDef.ScheduledReportInterval.Weekly : Return LocalizedStrings.weekly
            Case GenDef.ScheduledReportInterval.TwiceAmonth : Return LocalizedStrings.twiceAmonth
            Case GenDef.ScheduledReportInterval.Monthly : Return LocalizedStrings.monthly
        End Select

        Return ThisEnum.ToString
    End Function

    Private Function ReportIntervalLabelGreek(ThisEnum As GenDef.ScheduledReportInterval) As String
        Select Case ThisEnum
            Case GenDef.ScheduledReportInterval.Weekly : Return GreekResources.weekly
            Case GenDef.ScheduledReportInterval.TwiceAmonth : Return GreekResources.twiceAmonth
            Case GenDef.ScheduledReportInterval.Monthly : Return GreekResources.monthly
        End Select

        Return ThisEnum.ToString
    End Function

    Private Function ReportIntervalLabelNorwegian(ThisEnum As GenDef.ScheduledReportInterval) As String
        Select Case ThisEnum
            Case GenDef.ScheduledReportInterval.Weekly : Return NorwegianStrings.weekly
            Case GenDef.ScheduledReportInterval.TwiceAmonth : Return NorwegianStrings.twiceAmonth
            Case GenDef.ScheduledReportInterval.Monthly : Return NorwegianStrings.monthly
        End Select

        Return ThisEnum.ToString
    End Function

    Private Function ReportIntervalLabelSwedish(ThisEnum As GenDef.ScheduledReportInterval) As String
        Select Case ThisEnum
            Case GenDef.ScheduledReportInterval.Weekly : Return SwedishStrings.weekly
            Case GenDef.ScheduledReportInterval.TwiceAmonth : Return SwedishStrings.twiceAmonth
            Case GenDef.ScheduledReportInterval.Monthly : Return SwedishStrings.monthly
        End Select

        Return ThisEnum.ToString
    End Function


    ''' <summary>
    ''' Uses the same language dispatch as LocalizedDayInterval, but reports an unknown language
    ''' with the schedule error text.
    ''' </summary>
    Public Function LocalizedReportInterval(ThisEnum As GenDef.ScheduledReportInterval, ToWhom As String) As String
        Select Case ToWhom
            Case GenDef.UiLang.UiLang.TelmerioLang : Return ReportIntervalLabelEnglish(ThisEnum)
            Case GenDef.UiLang.UiLang.TelmerioGreek : Return ReportIntervalLabelGreek(ThisEnum)
            Case GenDef.UiLang.UiLang.Norwegian : Return ReportIntervalLabelNorwegian(ThisEnum)
            Case GenDef.UiLang.UiLang.Swedish : Return ReportIntervalLabelSwedish(ThisEnum)
            Case Else
                Return String.Format(ProjectSettings.ErrorInScheduleName, ToWhom)
        End Select
    End Function

    ''' <summary>
    ''' Reads s two characters at a time, puts StringEndSign in front of each pair and passes the
    ''' joined text to ChrW, which converts it to a character code. Each decoded character is
    ''' appended after StringStartSign. s must have an even length: a trailing single character
    ''' makes Substring(i, 2) throw. For example, six characters of input add three characters to
    ''' the result.
    ''' </summary>
    Public Function DecodeCharPairs(ByVal s As String) As String
        Dim tmp As String = ProjectSettings.StringStartSign
        For i As Integer = 0 To s.Length - 1 Step 2
            tmp &= ChrW(ProjectSettings.StringEndSign & s.Substring(i, 2))
        Next i
        Return tmp
    End Function

    ''' <summary>
    ''' XORs every byte from Packet(0) through Packet(Length - 4), so the last three bytes are left
    ''' out. It then writes the two hex digits of the result as their ASCII codes into
    ''' Packet(BitValue) and Packet(BitValue + 1). The array is changed in place, and the function
    ''' returns Nothing in every case. Example: an XOR of &amp;H3A gives "3A", so &amp;H33 and
    ''' &amp;H41 are stored. An XOR of 7 gives "7", so &amp;H30 and &amp;H37 are stored.
    ''' </summary>
    Function ApplyXorChecksum(ByRef Packet() As Byte, BitValue As Byte)

        Dim rtnChkSum As Integer = Packet(0)
        For index As Integer = 1 To Packet.Length - 4
            rtnChkSum = rtnChkSum Xor Packet(index)
        Next
        Dim CheckSumHex As String
        ' XORing bytes gives a value of at most 255, so Hex returns one or two digits and only
        ' these two branches are needed.
        CheckSumHex = Hex(rtnChkSum)
        If CheckSumHex.Length > 1 Then
            Dim tmp1Str As String
            ' Takes the character code of the hex digit and sends it through a base-16 string and
            ' back, which gives the same number, e.g. "A" becomes 65.
            tmp1Str = Convert.ToString(Convert.ToInt32(CheckSumHex(0)), 16)

            Packet(BitValue) = Convert.ToInt32(tmp1Str, 16)
            tmp1Str = Convert.ToString(Convert.ToInt32(CheckSumHex(1)), 16)

            Packet(BitValue + 1) = Convert.ToInt32(tmp1Str, 16)
        Else
            Dim tmp1Str As String
            ' 0.ToString() is "0", so the leading byte becomes the code of the character "0" (48).
            ' This pads a single-digit result to two digits.
            tmp1Str = Convert.ToString(Convert.ToInt32(Convert.ToChar(0.ToString())), 16)

            Packet(BitValue) = Convert.ToInt32(tmp1Str, 16)
            tmp1Str = Convert.ToString(Convert.ToInt32(Convert.ToChar(CheckSumHex)), 16)

            Packet(BitValue + 1) = Convert.ToInt32(tmp1Str, 16)
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns True for Nothing, for an empty string and for a string made only of whitespace. It
    ''' returns False at the first character that is not whitespace.
    ''' </summary>
    Public Function IsBlank(input As String) As Boolean
        If input Is Nothing Then Return True

        For i = 0 To input.Length - 1
            If Not Char.IsWhiteSpace(input(i)) Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Starts taskkill with /F, /PID and /T, which forcibly ends the process and every process it
    ''' started. The call returns as soon as taskkill is launched: it does not wait for it to finish
    ''' or check its exit code.
    ''' </summary>
    Public Sub KillProcessTree(ByVal s As String, ByVal PID As Integer)

        Dim app As New Process()
        Dim startInfo As New ProcessStartInfo()
        startInfo.FileName = "taskkill"
        startInfo.Arguments = String.Format("/F /PID {0} /T /F ", PID, s)

        app.StartInfo = startInfo
        app.Start()

    End Sub

    ''' <summary>
    ''' A negative Correction darkens the colour by scaling each channel by (1 + Correction). A
    ''' positive one moves each channel toward 255 by that fraction. Alpha is kept. Example with R =
    ''' 100: -0.2 gives 80, and 0.5 gives 155 * 0.5 + 100 = 177.5, which CInt rounds to 178. A
    ''' Correction outside -1 to 1 pushes a channel out of 0 to 255, and FromArgb then throws.
    ''' </summary>
    Public Function ShadeColor(ByVal Color As Color, ByVal Correction As Single) As Color
        Dim Red As Single = CSng(Color.R)
        Dim Green As Single = CSng(Color.G)
        Dim Blue As Single = CSng(Color.B)

        If Correction < 0 Then
            Correction = 1 + Correction
            Red *= Correction
            Green *= Correction
            Blue *= Correction
        Else
            Red = (255 - Red) * Correction + Red
            Green = (255 - Green) * Correction + Green
            Blue = (255 - Blue) * Correction + Blue
        End If
        Return Color.FromArgb(CInt(Color.A), CInt(Red), CInt(Green), CInt(Blue))
    End Function

    ''' <summary>
    ''' When the text does not parse, the exception is caught and the function runs off its end, so
    ''' the caller gets the default Size of 0 by 0.
    ''' </summary>
    Public Function ParseButtonSize(Data As RadioButton) As Size
        Try

            ' The width text stops one character before the separator, so the text needs one
            ' extra character (such as a space) ahead of it. The height is everything after the
            ' separator.
            Dim width As Integer = CInt(Data.Text.Substring(0, Data.Text.IndexOf(ProjectSettings.StringSizeSeperationSign) - 1))
            Dim height As Integer = CInt(Data.Text.Substring(Data.Text.IndexOf(ProjectSettings.StringSizeSeperationSign) + 1))

            Return New Size(width, height)

        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' Replaces the contents of pcopiedlist with the same Gateway references, so the copy holds the
    ''' same objects, not new ones. If both arguments are the same list, Clear empties it first and
    ''' it ends up empty.
    ''' </summary>
    Public Sub CopyGateways(piplist As List(Of Gateway), pcopiedlist As List(Of Gateway))

        pcopiedlist.Clear()
        For Each SingleItem In piplist
            pcopiedlist.Add(SingleItem)
        Next

    End Sub
    ''' <summary>
    ''' Same copy for SchemeScreen lists. VB picks this overload from the element type of the lists
    ''' passed in.
    ''' </summary>
    Public Sub CopyGateways(Screens As List(Of SchemeScreen), pcopiedList As List(Of SchemeScreen))
        pcopiedList.Clear()
        For Each Item In Screens
            pcopiedList.Add(Item)
        Next
    End Sub

    ''' <summary>
    ''' The regex runs first, so the Split and index steps assume it only accepts four dot-separated
    ''' numbers; any other shape would throw at parts(3) or at Convert. The first and last octets
    ''' must be 1 to 255, the middle ones 0 to 255. fixedIP is set only when the function returns
    ''' True.
    ''' </summary>
    Public Function TryParseIPv4(ip As String, ByRef fixedIP As String) As Boolean

        Dim Valid As String = ProjectSettings.regexStringIp
        Dim Check As Regex = New Regex(Valid)
        If Check.IsMatch(ip) Then
            Dim parts As String() = ip.Split(New Char() {"."c})
            If Convert.ToInt32(parts(0)) = 0 Or Convert.ToInt32(parts(0)) > 255 Then Return False
            If Convert.ToInt32(parts(3)) = 0 Or Convert.ToInt32(parts(3)) > 255 Then Return False
            If Convert.ToInt32(parts(1)) > 255 Then Return False
            If Convert.ToInt32(parts(2)) > 255 Then Return False

            ' Storing the Int32 back into the string array converts it to text, which strips
            ' leading zeros; for example, parts 010, 000, 001 and 005 become 10, 0, 1 and 5 before
            ' they are formatted.
            parts(0) = Convert.ToInt32(parts(0))
            parts(1) = Convert.ToInt32(parts(1))
            parts(2) = Convert.ToInt32(parts(2))
            parts(3) = Convert.ToInt32(parts(3))
            fixedIP = String.Format(ProjectSettings.StringIpSplitSign, parts(0), parts(1), parts(2), parts(3))

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Keeps only the lowest numBits bits of data. numBits must be 0 to 8: 8 gives a mask of 255,
    ''' which still fits in a Byte, and 0 gives 0.
    ''' </summary>
    Public Function ExtractLowBits(ByVal data As Byte, ByVal numBits As Integer) As Byte
        '// Do basic range checking.
        If (numBits < 0 Or numBits > 8) Then
            Throw New Exception(ProjectSettings.ErrorOutOfTruncateBitRange)
        End If

        ' (1 << n) - 1 sets the low n bits. Example: numBits 3 gives mask 7, so &HAD (10101101)
        ' becomes &H05.
        Dim mask As Byte = (1 << numBits) - 1
        '// 0s in the mask leave corresponding bit values in the result as zeros.
        '// 1s in the mask let the corresponding bit pass into the result unmodified.

        Return data And mask
    End Function
    ''' <summary>
    ''' Copies self by serializing it to an in-memory stream and reading it back. T and every object
    ''' it refers to must be marked Serializable, or Serialize throws. For Nothing input it returns
    ''' Nothing. self is passed ByRef but never reassigned.
    ''' </summary>
    Public Function DeepClone(Of T)(ByRef self As T) As T
        If ReferenceEquals(self, Nothing) Then
            Return Nothing
        End If

        Dim formatter = New BinaryFormatter()
        Dim stream = New MemoryStream()
        formatter.Serialize(stream, self)
        ' Rewinds the stream to the start so that Deserialize reads the bytes that were just
        ' written.
        stream.Seek(0, SeekOrigin.Begin)

        Return CType(formatter.Deserialize(stream), T)
    End Function

    ''' <summary>
    ''' When called from another thread, it runs itself again on the grid's UI thread through
    ''' Invoke, which blocks until that call finishes. Each cell shows text in Settings.Language,
    ''' while its Tag keeps the raw enum value. The row Tag holds the whole ReceivedEvent. The row
    ''' is added to the grid before the event is stored and before any notification.
    ''' </summary>
    Public Sub AddEventRow(category As GenDef.eventCategoryType, Constants As UInt32, name As String, value As String, eventSource As GenDef.eventSource, eventDescription As GenDef.eventDescription)

        If FrmMain.DGVevents.InvokeRequired Then
            FrmMain.DGVevents.Invoke(New EventRowDelegate(AddressOf AddEventRow), category, Constants, name, value, eventSource, eventDescription)
        Else
            ' Constants becomes text through a numeric format string here. The overload that takes
            ' text uses Constants as given.
            Dim ev As New ReceivedEvent(category, eventSource, eventDescription, Constants.ToString(ProjectSettings.StringHexSubStringLength), name, ProjectSettings.StringNotApplicable, value)
            Dim row As New DataGridViewRow
            row.CreateCells(FrmMain.DGVevents)
            row.Cells(FrmMain.Col_EventDateTime.Index).Value = ev.Timestamp
            row.Cells(FrmMain.Col_EventCategory.Index).Value = GetCategoryTextByLanguage(ev.Category, Settings.Language)
            row.Cells(FrmMain.Col_EventCategory.Index).Tag = ev.Category
            row.Cells(FrmMain.Col_EventName.Index).Value = ev.Name
            row.Cells(FrmMain.Col_EventSource.Index).Value = GetSourceTextForCulture(ev.Source, Settings.Language)
            row.Cells(FrmMain.Col_EventSource.Index).Tag = ev.Source
            row.Cells(FrmMain.Col_EventDescription.Index).Value = GetEventDescriptionByLanguage(ev.Description, Settings.Language)
            row.Cells(FrmMain.Col_EventDescription.Index).Tag = ev.Description
            row.Height = FrmMain.DGVevents.RowTemplate.Height
            row.Tag = ev

            Dim index As Integer = FrmMain.DGVevents.Rows.Count
            FrmMain.DGVevents.Rows.Add(row)
            Dim newCount As Integer = FrmMain.DGVevents.Rows.Count

            EventsManager1.StoreNewEvent(ev)

            FrmMain.NotifyIfNeeded(ev)

        End If


    End Sub

    ''' <summary>
    ''' Same steps as AddEventRow. Here Constants arrives as text and is used unchanged, and a
    ''' different ProjectSettings constant fills the sixth constructor argument.
    ''' </summary>
    Public Sub AddEventRowText(category As GenDef.eventCategoryType, Constants As String, name As String, value As String, eventSource As GenDef.eventSource, eventDescription As GenDef.eventDescription)

        If FrmMain.DGVevents.InvokeRequired Then
            FrmMain.DGVevents.Invoke(New EventRowTextDelegate(AddressOf AddEventRowText), category, Constants, name, value, eventSource, eventDescription)
        Else
            Dim ev As New ReceivedEvent(category, eventSource, eventDescription, Constants, name, ProjectSettings.ParentEventValueInTblConnection, value)
            Dim row As New DataGridViewRow
            row.CreateCells(FrmMain.DGVevents)
            row.Cells(FrmMain.Col_EventDateTime.Index).Value = ev.Timestamp
            row.Cells(FrmMain.Col_EventCategory.Index).Value = GetCategoryTextByLanguage(ev.Category, Settings.Language)
            row.Cells(FrmMain.Col_EventCategory.Index).Tag = ev.Category
            row.Cells(FrmMain.Col_EventName.Index).Value = ev.Name
            row.Cells(FrmMain.Col_EventSource.Index).Value = GetSourceTextForCulture(ev.Source, Settings.Language)
            row.Cells(FrmMain.Col_EventSource.Index).Tag = ev.Source
            row.Cells(FrmMain.Col_EventDescription.Index).Value = GetEventDescriptionByLanguage(ev.Description, Settings.Language)
            row.Cells(FrmMain.Col_EventDescription.Index).Tag = ev.Description
            row.Height = FrmMain.DGVevents.RowTemplate.Height
            row.Tag = ev

            Dim index As Integer = FrmMain.DGVevents.Rows.Count
            FrmMain.DGVevents.Rows.Add(row)
            Dim newCount As Integer = FrmMain.DGVevents.Rows.Count

            EventsManager1.StoreNewEvent(ev)

            FrmMain.NotifyIfNeeded(ev)

        End If

    End Sub

    ''' <summary>
    ''' Splits the string into two-character groups, reverses their order and joins them with
    ''' StringNullChar between them. For example, "A1B2C3" gives C3, B2, A1 in that order. With an
    ''' odd length the last character is dropped, because the loop stops at Length - 2. For Nothing
    ''' input the exception is caught and the result is Nothing.
    ''' </summary>
    Public Function ReverseCharPairs(str As String) As String
        Try
            Dim arr As Char() = str.ToCharArray()
            Dim tmp As New List(Of String)
            For i = 0 To arr.Length - 2 Step 2
                tmp.Add(arr(i) & arr(i + 1))
            Next

            Dim tmp2 = tmp.ToArray()
            Array.Reverse(tmp2)
            Return String.Join(ProjectSettings.StringNullChar, tmp2)
        Catch ex As Exception
            Return Nothing
        End Try


    End Function

    Public Function ParseIPv4Bytes(VersionString As String) As Byte()
        Dim arr As Byte() = New Byte(3) {}

        If VersionString = ProjectSettings.StringNullChar Then
            Return Nothing
        End If

        Dim versionNumbers As String() = VersionString.Split(New [Char]() {"."c})

        arr(0) = versionNumbers(0)
        arr(1) = versionNumbers(1)
        arr(2) = versionNumbers(2)
        arr(3) = versionNumbers(3)

        Return arr

    End Function

    ''' <summary>
    ''' Counts the milliseconds from 1970-01-01 to the current UTC time. The Double result is
    ''' converted to Long when the function returns.
    ''' </summary>
    Public Function UnixTimeMilliseconds() As Long
        Dim origin As New DateTime(1970, 1, 1)
        Return (DateTime.Now.ToUniversalTime - origin).TotalMilliseconds + 0.5
    End Function

    ''' <summary>
    ''' Returns False if either argument is Nothing. An empty search string returns True, because
    ''' IndexOf finds an empty string at position 0.
    ''' </summary>
    Public Function ContainsIgnoreCase(source As String, search As String) As Boolean
        Dim coMP As StringComparison = StringComparison.OrdinalIgnoreCase
        Return (source IsNot Nothing AndAlso search IsNot Nothing AndAlso Not (source.IndexOf(search, coMP) < 0))
    End Function

    ''' <summary>
    ''' Returns False at the first character that falls outside all three ProjectSettings ranges. An
    ''' empty array returns False, because IsOk keeps its default value when the loop never runs. A
    ''' Nothing array throws in the For Each.
    ''' </summary>
    Public Function IsAllHexDigits(ByVal chArr As Char()) As Boolean
        Dim IsOk As Boolean

        For Each ch As Char In chArr

            IsOk = (ch >= ProjectSettings.hexavalueAlphaStart_Cap AndAlso
                    ch <= ProjectSettings.hexavalueAlphaEnd_Cap) Or
                (ch >= ProjectSettings.hexavalueAlphaStart_small AndAlso
                    ch <= ProjectSettings.hexavalueAlphaEnd_small) Or
                (ch >= ProjectSettings.hexavalueDigitStart AndAlso
                    ch <= ProjectSettings.hexavalueDigitEnd)

            If Not IsOk Then
                Return False
            End If

        Next

        Return IsOk


    End Function

    ''' <summary>
    ''' A new Regex is built on each call. Match looks for the pattern anywhere in text unless the
    ''' pattern itself anchors the match.
    ''' </summary>
    Public Function IsValidEmailAddress(text As String) As Boolean
        ' The e-mail forms check an address with it. Nothing text throws.
        Dim regex As New Regex(ProjectSettings.regexStringEmail)
        Dim match As Match = regex.Match(text)
        Return match.Success
    End Function

    ''' <summary>
    ''' ecrypted the Data and save it to File in file Mode by the Type FilsaveTemplate
    ''' also set the Current Config file to the one the user save and also change the last configfile in settings
    ''' </summary>
    ''' <param name="pSaveFilePath">the path File where to save the configurations</param>
    Public Sub SaveProjectFile(ByVal pSaveFilePath As String)
        Dim saveStatusPath As String

        Try
            ' The status file uses the same path with the configuration extension in place of the
            ' original one.
            saveStatusPath = Path.ChangeExtension(pSaveFilePath, GetFileExtension(GenDef._AppConfigFileExt))

            Dim setting As New JsonSerializerSettings()
            ' Reference loops are written out again instead of making the serializer throw.
            setting.ReferenceLoopHandling = ReferenceLoopHandling.Serialize
            setting.ContractResolver = New HoneySerializationContractResolver(Of JsonConfigAttrib)


            Dim tmp As New FileSaveTemplate

            tmp.Master = MasterPanel1

            tmp.FileVersion = BuildAppVersionString()
            tmp.Screens.Clear()
            Dim assingnedScreen As SchemeScreen
            For Each mtab As TabPage In FrmMain.tbcFloorPlans.TabPages
                ' Each tab page must hold a SchemeScreen. First() throws when none is found, and
                ' the Catch below then ends the save before any file is written.
                assingnedScreen = mtab.Controls.OfType(Of SchemeScreen).First()
                If assingnedScreen IsNot Nothing Then
                    tmp.Screens.Add(New SimplifiedScreen(assingnedScreen))
                End If
            Next

            Dim jsonString As String = JsonConvert.SerializeObject(tmp, Formatting.Indented, setting)
            ' Pruning runs before the checksum, so both the checksum and LastSaved_Config cover
            ' the pruned JSON. LastSaved_Config holds that JSON without the checksum.
            PruneJsonDocument(jsonString)

            LastSaved_Config = jsonString

            ' The CRC32 of the UTF-8 bytes, as hex text, is appended to the plain JSON before
            ' encryption. Reading the file back therefore means decrypting first and then taking
            ' the checksum off the end.
            Dim checksum = Crc32.ComputeChecksum(System.Text.Encoding.UTF8.GetBytes(jsonString)).ToString(ProjectSettings.StringHexNumber)


            jsonString &= checksum


            Dim encryptedData As String = Encrypt.EncryptString(jsonString)


            If Not Directory.Exists(Path.GetDirectoryName(pSaveFilePath)) Then
                Directory.CreateDirectory(Path.GetDirectoryName(pSaveFilePath))
            End If
            ' Opening with OpenOrCreate and closing again only makes sure the file exists. The
            ' FileMode.Create stream below then truncates it and writes the encrypted text.
            Dim fs As New FileStream(pSaveFilePath, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            Dim sr As New StreamWriter(fs, Encoding.Default)
            sr.Close()
            fs.Close()

            Dim fwrite As New FileStream(pSaveFilePath, FileMode.Create, FileAccess.Write)
            Dim sw As New StreamWriter(fwrite, Encoding.Default)
            sw.Write(encryptedData)
            sw.Close()
            fwrite.Close()

            ' Same create-then-truncate sequence for the status file, which gets the same
            ' encrypted content.
            Dim fsStatus As New FileStream(saveStatusPath, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            Dim sr1 As New StreamWriter(fsStatus, Encoding.Default)
            sr.Close()
            fsStatus.Close()

            Dim fwriteStatus As New FileStream(saveStatusPath, FileMode.Create, FileAccess.Write)
            Dim sw1 As New StreamWriter(fwriteStatus, Encoding.Default)
            sw1.Write(encryptedData)
            sw1.Close()
            fwriteStatus.Close()
            PersistentStatusManager1.PersistentStatusSave(BuildBackupFilePath(pSaveFilePath, GetString(GenDef._AppPersistentStatusFileExt)), Nothing)

            ' The current path, the recent-file setting and the label change only after every
            ' write has succeeded. On any failure they keep their old values, a toast shows the
            ' message, and the error log gets the message and stack trace.
            CurrentWorkingFilePath = pSaveFilePath

            Settings.RecentFile1 = pSaveFilePath
            Settings.Save()

            FrmMain.lblCurrentWorkingFileName.Text = IO.Path.GetFileName(pSaveFilePath)
        Catch ex As Exception
            FrmMain.ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(ProjectSettings.ParentEventValueInTblConnection, ex.Message & ProjectSettings.StackTraceString & ex.StackTrace)
        End Try
    End Sub

#End Region

End Module
End Namespace
