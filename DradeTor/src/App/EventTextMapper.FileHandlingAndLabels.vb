' Turns the open floor-plan screens into a saved-config JSON string, tracks whether the working
' file has unsaved changes, and maps short codes to standard and localized labels. SerializeConfig
' is the single source of the config text: UpdateWorkingFileLabel reserializes and compares the
' result with LastSaved_Config, so the label only reflects edits made after that field is set.
' ValidateConfigFile loads a project file, falls back to a sibling config file, and rewrites the
' project file from the fallback. Because of Option Compare Text, every Select Case below matches
' strings case-insensitively, and the first matching Case wins.
Option Compare Text
Imports DradeTor
Imports System.IO

Namespace App
Partial Module EventTextMapper

#Region "File Handling "


    Public Function SerializeConfig() As String
        ' Loop references are written out rather than skipped or rejected, and the contract
        ' resolver is parameterised with JsonConfigAttrib to decide which members are serialized.
        Dim serializer As New Newtonsoft.Json.JsonSerializerSettings With {
            .ReferenceLoopHandling = Newtonsoft.Json.ReferenceLoopHandling.Serialize, .ContractResolver = New HoneySerializationContractResolver(Of JsonConfigAttrib)
        }

        Dim Objx As New FileSaveTemplate

        Objx.Master = MasterPanel1
        ' The screen list is cleared so that only the tabs currently open end up in the output.
        Objx.Screens.Clear()

        'Iterate all screens and find configurable ones.


        For Each _screen As TabPage In FrmMain.tbcFloorPlans.TabPages
            ' Only the first SchemeScreen on each tab is saved, wrapped as a SimplifiedScreen.
            Dim ScreenAnal As SchemeScreen = _screen.Controls.OfType(Of SchemeScreen).First
            If ScreenAnal IsNot Nothing Then
                Objx.Screens.Add(New SimplifiedScreen(ScreenAnal))
            End If
        Next


        ' Indented output makes the result a multi-line, readable text.
        Dim ConvertSampleToJson As String = Newtonsoft.Json.JsonConvert.SerializeObject(Objx, Newtonsoft.Json.Formatting.Indented, serializer)

        ' The pruned text is what gets returned and later compared, so any change here changes the
        ' dirty-state comparison too.
        PruneJsonDocument(ConvertSampleToJson)

        Return ConvertSampleToJson

    End Function

    Public Sub UpdateWorkingFileLabel()

        Dim frm As FrmMain = FrmMain
        ' Until a saved baseline exists, the label is left unchanged.
        If LastSaved_Config IsNot Nothing Then

            Dim Conf As String = SerializeConfig()
            Dim FileName As String = Path.GetFileName(CurrentWorkingFilePath)

            ' Any difference in the serialized text, including ordering or formatting, counts as
            ' an unsaved change and adds the Pb() prefix before the file name.
            If IsSameConfig(LastSaved_Config, Conf) = True Then
                frm.lblCurrentWorkingFileName.Text = FileName
            Else
                frm.lblCurrentWorkingFileName.Text = Support.AppStrings.Pb() + FileName
            End If
        End If

        frm = Nothing


    End Sub

    ''' <summary>
    ''' Returns True only when str1 is non-empty and equal to str2. String.Equals is ordinal, so
    ''' Option Compare Text does not apply here and case differences count. A null or empty str1
    ''' reaches End Function and yields the Boolean default, False.
    ''' </summary>
    Public Function IsSameConfig(ByVal str1 As String, ByVal str2 As String) As Boolean
        If String.IsNullOrEmpty(str1) = False Then
            If str1.Equals(str2) = True Then
                Return True
            Else
                Return False

            End If

        End If


    End Function

#End Region

    ''' <summary>
    ''' Turns a standard label into its display text, and returns PR() for anything unrecognised.
    ''' Three inputs (PI, Pi and PJ) share one result, Pj().
    ''' </summary>
    Public Function ToLocalizedLabel(ByVal ShortName As String) As String
        Select Case ShortName
            Case Support.AppStrings.PC()
                Return Support.AppStrings.Pc()
            Case Support.AppStrings.PD()
                Return Support.AppStrings.Pd()
            Case Support.AppStrings.PE()
                Return Support.AppStrings.Pe()
            Case Support.AppStrings.PF()
                Return Support.AppStrings.Pf()
            Case Support.AppStrings.PG()
                Return Support.AppStrings.Pg()
            Case Support.AppStrings.PH()
                Return Support.AppStrings.Ph()
            Case Support.AppStrings.PI(), Support.AppStrings.Pi(), Support.AppStrings.PJ()
                Return Support.AppStrings.Pj()
            Case Support.AppStrings.PK()
                Return Support.AppStrings.Pk()
            Case Support.AppStrings.PL()
                Return Support.AppStrings.Pl()
            Case Support.AppStrings.PM()
                Return Support.AppStrings.Pm()
            Case Support.AppStrings.PN()
                Return Support.AppStrings.Pn()
            Case Support.AppStrings.PO()
                Return Support.AppStrings.Po()
            Case Support.AppStrings.PP()
                Return Support.AppStrings.Pp()
            Case Support.AppStrings.PQ()
                Return Support.AppStrings.Pq()
            Case Else
                Return Support.AppStrings.PR()
        End Select
    End Function


    ''' <summary>
    ''' Maps model codes to standard labels that ToLocalizedLabel accepts. The last four cases also
    ''' map the display texts Pn to Pq back to PN to PQ, so those labels survive a round trip
    ''' through both functions.
    ''' </summary>
    Public Function ToStandardLabel(ByVal ShortName As String) As String
        Select Case ShortName
            Case Support.AppStrings.ModelCode1()
                Return Support.AppStrings.PC()
            Case Support.AppStrings.ModelCode2()
                Return Support.AppStrings.PD()
            Case Support.AppStrings.jR()
                Return Support.AppStrings.PE()
            Case Support.AppStrings.ModelCode4()
                Return Support.AppStrings.PF()
            Case Support.AppStrings.ModelCode5()
                Return Support.AppStrings.PG()
            Case Support.AppStrings.ModelCode6()
                Return Support.AppStrings.PH()
            Case Support.AppStrings.jT()
                Return Support.AppStrings.Pi()
            Case Support.AppStrings.ModelCode8()
                Return Support.AppStrings.PJ()
            Case Support.AppStrings.jU()
                Return Support.AppStrings.PI()
            Case Support.AppStrings.ModelCode10()
                Return Support.AppStrings.PK()
            Case Support.AppStrings.jV()
                Return Support.AppStrings.PL()
            Case Support.AppStrings.ModelCode12()
                Return Support.AppStrings.PM()
            Case Support.AppStrings.Pn()
                Return Support.AppStrings.PN()
            Case Support.AppStrings.Po()
                Return Support.AppStrings.PO()
            Case Support.AppStrings.Pp()
                Return Support.AppStrings.PP()
            Case Support.AppStrings.Pq()
                Return Support.AppStrings.PQ()
            Case Else
                Return Support.AppStrings.PR()
        End Select
    End Function

    ''' <summary>
    ''' Same mapping as ToStandardLabel but without the four display-text cases, so those inputs
    ''' fall through to PR().
    ''' </summary>
    Public Function ToStandardLabelBasic(ByVal ShortName As String) As String
        Select Case ShortName
            Case Support.AppStrings.ModelCode1()
                Return Support.AppStrings.PC()
            Case Support.AppStrings.ModelCode2()
                Return Support.AppStrings.PD()
            Case Support.AppStrings.jR()
                Return Support.AppStrings.PE()
            Case Support.AppStrings.ModelCode4()
                Return Support.AppStrings.PF()
            Case Support.AppStrings.ModelCode5()
                Return Support.AppStrings.PG()
            Case Support.AppStrings.ModelCode6()
                Return Support.AppStrings.PH()
            Case Support.AppStrings.jT()
                Return Support.AppStrings.Pi()
            Case Support.AppStrings.ModelCode8()
                Return Support.AppStrings.PJ()
            Case Support.AppStrings.jU()
                Return Support.AppStrings.PI()
            Case Support.AppStrings.ModelCode10()
                Return Support.AppStrings.PK()
            Case Support.AppStrings.jV()
                Return Support.AppStrings.PL()
            Case Support.AppStrings.ModelCode12()
                Return Support.AppStrings.PM()

            Case Else
                Return Support.AppStrings.PR()
        End Select
    End Function


    Public Sub ReverseDockedControlOrder(ByVal Cont As System.Windows.Forms.Control.ControlCollection)
        If Cont.Count <> 0 Then
            If Not Cont.IsReadOnly Then
                ' Keys are child indices, which are unique within one collection, so Add cannot
                ' collide. Sorting by index gives the controls in their current z-order.
                Dim ContSort As SortedList(Of Integer, System.Windows.Forms.Control)
                ContSort = New SortedList(Of Integer, System.Windows.Forms.Control)
                For Each sortCont As System.Windows.Forms.Control In Cont
                    ' Despite the method's name, only controls with Dock set to None are
                    ' reordered; docked controls keep their places.
                    If sortCont.Dock = DockStyle.None Then _
                            ContSort.Add(Cont.GetChildIndex(sortCont), sortCont)
                Next
                ' Count / 2 is a floating-point division and the bound is rounded to Integer. With
                ' 4 controls the bound is 1, so 0↔3 and 1↔2 are swapped; with an odd count the
                ' middle control stays where it is.
                For countSort As Integer = 0 To ContSort.Count / 2 - 1
                    Dim cont1 As System.Windows.Forms.Control = ContSort.Values.Item(countSort)
                    Dim cont2 As System.Windows.Forms.Control = ContSort.Values.Item(ContSort.Count - 1 - countSort)
                    ' Indices are read fresh from the collection instead of using the sorted keys,
                    ' because earlier SetChildIndex calls move controls. The two SetChildIndex
                    ' calls together swap the pair and leave the controls between them in place.
                    Dim cont1Index As Integer = Cont.GetChildIndex(cont1)
                    Dim cont2Index As Integer = Cont.GetChildIndex(cont2)
                    Cont.SetChildIndex(cont1, cont2Index)
                    Cont.SetChildIndex(cont2, cont1Index)
                Next
            End If

            ' Every child is recursed into, docked or not, and even when the parent collection is
            ' read-only. A failure in one subtree is swallowed so the rest are still processed.
            For Each subs As System.Windows.Forms.Control In Cont
                Try
                    ReverseDockedControlOrder(subs.Controls)
                Catch
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Draws rowHeaders for a DataGridView
    ''' </summary>
    ''' <param name="dgv">grid for drawing rowheader</param>
    ''' <param name="e">RowPostPaintEventArgs of grid's RowPostPaint event</param>
    Public Sub PaintRowHeaderNumber(ByVal dgv As DataGridView, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
        Using b As New SolidBrush(dgv.RowHeadersDefaultCellStyle.ForeColor)
            ' Row numbers are 1-based, so RowIndex 9 draws "10".
            Dim s As String = (e.RowIndex + 1).ToString()
            Dim format As New StringFormat() With {
                .Alignment = StringAlignment.Center,
                .LineAlignment = StringAlignment.Center
            }
            Dim font As Font = dgv.DefaultCellStyle.Font
            ' The number is drawn one point smaller than the grid's default cell font.
            font = New Font(font.FontFamily, font.Size - 1)
            Dim sz As Size = TextRenderer.MeasureText(s, font)
            ' The header only grows, to the text width plus 25 pixels; it is never shrunk back for
            ' shorter numbers.
            If dgv.RowHeadersWidth < sz.Width + 25 Then
                dgv.RowHeadersWidth = sz.Width + 25
            End If
            Dim rect As New Rectangle(e.RowBounds.Left, e.RowBounds.Top, dgv.RowHeadersWidth, e.RowBounds.Height)
            e.Graphics.DrawString(s, font, SystemBrushes.ControlText, rect, format)
        End Using
    End Sub

    Public Function BuildAppVersionString() As String
        Return Support.AppStrings.VersionPrefix() & My.Application.Info.Version.Major & Support.AppStrings.ni() & My.Application.Info.Version.Minor & Support.AppStrings.ni() & My.Application.Info.Version.Build & Support.AppStrings.ni() & My.Application.Info.Version.Revision
    End Function

#Region "File Handling "


    Public Function ValidateConfigFile(ByVal filetocheck As String) As Boolean
        ' Same folder and base name as the project file, with the extension replaced by the
        ' resolved config-file extension.
        Dim _chkfile As String = Path.ChangeExtension(filetocheck, ResolveFileExtension(GenDef._AppConfigFileExt))

        If File.Exists(filetocheck) Then
            ' A project file that loads directly counts as valid, and nothing is rewritten.
            If TryLoadConfigFile(filetocheck) = True Then
            ElseIf File.Exists(_chkfile) Then
                If TryLoadConfigFile(_chkfile) = True Then
                    ' When the project file exists but fails to load, and the sibling config
                    ' loads, the project file is overwritten from the loaded state.
                    SaveProjectFile(filetocheck)
                Else
                    Return False

                End If
            Else
                Return False
            End If
        Else
            ' With no project file at all, a loadable sibling config is enough: the project file
            ' is created from it, and the function reports success.
            If File.Exists(_chkfile) Then
                If TryLoadConfigFile(_chkfile) = True Then
                    SaveProjectFile(filetocheck)
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If

        Return True
    End Function

#End Region

End Module
End Namespace
