' Form1 keeps the embedded Explorer browser, the navigation buttons and the history combo in step,
' and stores the last folder navigated to. Navigation-complete and navigation-failed work is
' posted back to the UI thread with BeginInvoke. prepareEdit builds the single EditEntry for the
' keyword editor from whichever control started the edit, and it does nothing while Loading is
' set. newFITSList loads the embedded property and tool catalogs, links the property and library
' index arrays, and only then clears Loading. Option Compare Text makes every "=" string
' comparison and InStr search here case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Threading
Imports BrightIdeasSoftware
Imports Microsoft.WindowsAPICodePack.Controls
Imports Microsoft.WindowsAPICodePack.Controls.WindowsForms
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.WindowsAPICodePack.Taskbar
Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem
Imports System.Runtime.InteropServices
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "FirstEventHandlers"

    ''' <summary>
    ''' Rebuilds the history combo only when the log reports its list changed, so the combo's item
    ''' order matches NavigationLog.Locations. That match is what makes CurrentLocationIndex usable
    ''' directly as SelectedIndex below. Any exception is shown as a warning instead of propagating
    ''' out of the event.
    ''' </summary>
    Private Sub ShowNavigationLogChange(args As NavigationLogEventArgs)
        Try
            If args.CanNavigateBackwardChanged Then
                BackButton.Enabled = ExplorerBrowser.NavigationLog.CanNavigateBackward
            End If

            If args.CanNavigateForwardChanged Then
                ForwardButton.Enabled = ExplorerBrowser.NavigationLog.CanNavigateForward
            End If

            If args.LocationsChanged Then
                navigationHistoryCombo.Items.Clear()
                For Each loc As ShellObject In ExplorerBrowser.NavigationLog.Locations
                    ' Parsing names starting with "::" are shell namespace items identified by
                    ' GUID, so their display name is listed instead of the unreadable parsing
                    ' name.
                    If loc.ParsingName.Substring(0, 2) = "::" Then
                        navigationHistoryCombo.Items.Add(loc.Name)
                    Else
                        navigationHistoryCombo.Items.Add(loc.ParsingName)
                    End If
                Next
            End If
            ' An index of -1 means the log has no current entry, so the combo text is blanked
            ' rather than selecting a row.
            If ExplorerBrowser.NavigationLog.CurrentLocationIndex = -1 Then
                navigationHistoryCombo.Text = ""
            Else
                navigationHistoryCombo.SelectedIndex = ExplorerBrowser.NavigationLog.CurrentLocationIndex
            End If
        Catch ex As Exception
            displayMessage("Warning: " & ex.Message, True)
        End Try
    End Sub

    Private Sub explorerBrowser_SelectionChanged(sender As Object, e As EventArgs)
        ' Only signals the handle; no UI work is done inside the browser's event itself.
        selectionChanged.[Set]()
    End Sub

    Private Sub explorerBrowser_ItemsChanged(sender As Object, e As EventArgs)
        itemsChanged.[Set]()
    End Sub

    Private Sub explorerBrowser_NavigationComplete(sender As Object, args As NavigationCompleteEventArgs) Handles ExplorerBrowser.NavigationComplete
        Try
            ' BeginInvoke queues the update on the form's thread without waiting, and any failure
            ' to post it is ignored so navigation is not disturbed.
            BeginInvoke(New MethodInvoker(Sub() RememberNavigatedFolder(args)))
        Catch ex As Exception
        End Try
    End Sub


    Private Sub RememberNavigatedFolder(args As NavigationCompleteEventArgs)
        ' This value is what FormClosing saves as My.Settings.explorerPath.
        lastNavFolder = args.NewLocation.ParsingName
    End Sub

    Private Sub Form1_Activate(sender As Object, e As EventArgs) Handles Me.Activated
        ' InExplorer simply mirrors whether this form is the active window; Deactivate resets it.
        InExplorer = True
    End Sub

    Private Sub Form1_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        InExplorer = False
    End Sub

    ''' <summary>
    ''' Declared with no return type, so it returns Object; it always returns Nothing and exists to
    ''' set InExplorer and report the new state in the status message.
    ''' </summary>
    Private Function SetInExplorer(IsInExplorer As Boolean)
        InExplorer = IsInExplorer

        If InExplorer Then
            displayMessage("Inside Explorer", False)
        Else
            displayMessage("Not In Explorer", False)
        End If

        Return Nothing
    End Function

    Private Sub explorerBrowser_NavigationFailed(sender As Object, args As NavigationFailedEventArgs) Handles ExplorerBrowser.NavigationFailed
        ' After a failed navigation the combo is re-synced to the log's current entry on the UI
        ' thread, undoing any selection that pointed at the failed location.
        BeginInvoke(New MethodInvoker(Sub() ShowCurrentNavigationEntry(args)))
    End Sub

    Private Sub ShowCurrentNavigationEntry(args As NavigationFailedEventArgs)
        Try
            If ExplorerBrowser.NavigationLog.CurrentLocationIndex = -1 Then
                navigationHistoryCombo.Text = ""
            Else
                navigationHistoryCombo.SelectedIndex = ExplorerBrowser.NavigationLog.CurrentLocationIndex
            End If
        Catch ex As Exception
            displayMessage("Explorer: " & ex.Message, True)
        End Try
    End Sub

    Private Sub explorerBrowser_NavigationPending(sender As Object, args As NavigationPendingEventArgs) Handles ExplorerBrowser.NavigationPending
        ' Every pending navigation is allowed to proceed; the follow-up call is only queued after
        ' this handler returns.
        args.Cancel = False
        BeginInvoke(New MethodInvoker(Sub() AfterNavigationPending(args)))

    End Sub

    Private Sub AfterNavigationPending(args As NavigationPendingEventArgs)

    End Sub

#End Region

#Region "Sub Forms"
#Region "FileOpen"

    ''' <summary>
    ''' Caches the value and comment column widths so prepareEdit can tell whether the value column
    ''' has been stretched over the comment column. Example: value 200 and comment 150 give
    ''' fullLengthValue 350; with a 17-pixel scroll bar normalLengthValue becomes 217. The scroll
    ''' bar width is added only after fullLengthValue is computed.
    ''' </summary>
    Public Sub SetOLVSizes()
        Dim scrollBarWidth As Integer = SystemInformation.VerticalScrollBarWidth
        Dim borderWidth As Integer = SystemInformation.Border3DSize.Width
        normalLengthValue = eValue.Width
        commentLengthValue = eComment.Width
        fullLengthValue = normalLengthValue + commentLengthValue
        normalLengthValue += scrollBarWidth
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.myState = WindowState
        ' When the window is maximized or minimized, RestoreBounds supplies the normal-state size
        ' and position, so the next start reopens at a usable size instead of the maximized
        ' bounds.
        If WindowState = FormWindowState.Normal Then
            My.Settings.mySize = Size
            My.Settings.myLoc = Location
        Else
            My.Settings.mySize = RestoreBounds.Size
            My.Settings.myLoc = RestoreBounds.Location
        End If
        My.Settings.onTop = PinCB.CheckState
        My.Settings.addFiles = AppendFilesChk.CheckState
        ' These three library settings are written as Indeterminate whatever their controls show.
        My.Settings.F4W2Lib = CheckState.Indeterminate
        My.Settings.FITSLib = CheckState.Indeterminate
        My.Settings.LibLib = CheckState.Indeterminate
        My.Settings.loadSaved = loadSavedCB.CheckState
        My.Settings.saveLog = saveLogCB.CheckState
        My.Settings.appendLog = AppendLogCB.CheckState
        My.Settings.appendLogSave = AppendLogCB2.CheckState
        My.Settings.lastTBFolderOut = TBFolderOut.Text
        My.Settings.oWrite = OverWriteCB.CheckState
        My.Settings.saveAll = SaveAllCB.CheckState
        My.Settings.explorerPath = lastNavFolder
        My.Settings.StolCB = STOLCB.CheckState
        My.Settings.EditSaveCB = EditSaveCB.CheckState
        My.Settings.EditPlanCB = EditPlanCB.CheckState
        My.Settings.ViewMode = ExplorerBrowser.ContentOptions.ViewMode
        My.Settings.Save()
        ' Closing is never vetoed here; settings are saved before the form goes away.
        e.Cancel = False
    End Sub

    Private Sub HeaderValsOLV1_CellClick(sender As Object, e As CellClickEventArgs)
    End Sub
#End Region
#End Region

#Region "ChangeValue"

    ''' <summary>
    ''' Captures the previous entry's fields before the list is replaced, then overwrites them
    ''' according to inProcId. The states mean: header rows start as isMatching or isLocked, catalog
    ''' picks as isNew or isLocked, typed values become isMatching or isChanged (isNew from the
    ''' library), and the update button gives isPlanned. At most one entry is added, and only when a
    ''' branch ran and a keyword is known.
    ''' </summary>
    Private Sub prepareEdit(ByRef inProcId As ProcID)
        If Loading Then Exit Sub
        Dim eKey As String = ""
        Dim eAssigned As String = ""
        Dim eValue As String = ""
        Dim eComment As String = ""
        Dim eType As FITSdataType = FITSdataType.isString
        Dim IsEditable As Boolean = False
        Dim eState As editedValueStatus = editedValueStatus.isNothing
        Dim bProc As Boolean = False
        Dim selLib As Integer

        If EditEntryList.Count > 0 Then
            eKey = EditEntryList(0).eKeyword
            eAssigned = EditEntryList(0).eAssignment
            eValue = EditEntryList(0).eValue
            eComment = EditEntryList(0).eComment
            eType = EditEntryList(0).edataType
        End If
        displayMessage("Press ENTER when done editing this value", False)
        EditEntryList = New List(Of EditEntry)
        ' From here on, a statement that raises a runtime error is skipped and execution continues
        ' with the next one. A variable whose assignment fails therefore keeps whatever value it
        ' already held.
        On Error Resume Next
        ' A libraryIndex above 0 means the card's keyword was found in the fdt table, so its type
        ' and editability come from there. String and unknown types are both treated as string. A
        ' card not in the table is treated as an editable string.
        If inProcId = ProcID.headerVals Then
            'row selected in HeaderValsOLV1

            bProc = True
            'if found then type = table entry
            'state is changed if current value <> this value

            If HeaderValsOLV1.SelectedIndex >= 0 Then
                eKey = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName
                eAssigned = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardAssignment
                eValue = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardValue
                eComment = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardComment
                selLib = singleFileHeader(HeaderValsOLV1.SelectedIndex).libraryIndex
                If selLib > 0 Then
                    eType = fdt(selLib).FDatatype
                    IsEditable = fdt(selLib).IsEditable
                    If eType = FITSdataType.isString Or eType = FITSdataType.isUnknown Then
                        eType = FITSdataType.isString
                    End If
                    If Not IsEditable Then
                        eState = editedValueStatus.isLocked
                    Else
                        eState = editedValueStatus.isMatching
                    End If
                Else
                    IsEditable = True
                    eType = FITSdataType.isString
                    eState = editedValueStatus.isMatching
                End If
            Else
                eType = FITSdataType.isString
                IsEditable = False
            End If
        Else
            If inProcId = ProcID.PropertyCombo Then

                bProc = True
                'combo = Property
                'if found then type = table entry
                'if found state = new

                selLib = PropertyMappings(NewKeywordPropertyCombo.SelectedIndex).LibraryIndex
                If selLib > 0 Then
                    eKey = PropertyMappings(NewKeywordPropertyCombo.SelectedIndex).Keyword
                    eAssigned = ""
                    eValue = ""
                    eComment = ""
                    IsEditable = fdt(PropertyMappings(NewKeywordPropertyCombo.SelectedIndex).LibraryIndex).IsEditable
                    eType = fdt(PropertyMappings(NewKeywordPropertyCombo.SelectedIndex).LibraryIndex).FDatatype
                    If eType = FITSdataType.isString Or eType = FITSdataType.isUnknown Then
                        eType = FITSdataType.isString
                    End If
                    If Not IsEditable Then
                        eState = editedValueStatus.isLocked
                    Else
                        eState = editedValueStatus.isNew
                    End If
                Else
                    eState = editedValueStatus.isNew
                End If
            Else
                If inProcId = ProcID.LibraryCombo Then

                    bProc = True
                    'combo = library
                    'if found then type = table entry
                    'if found state = new

                    If NewLibKeywordCombo.SelectedIndex > 0 Then
                        eKey = NewLibKeywordCombo.Items(NewLibKeywordCombo.SelectedIndex)
                        eAssigned = ""
                        eValue = ""
                        eComment = ""
                        IsEditable = fdt(NewLibKeywordCombo.SelectedIndex).IsEditable
                        eType = fdt(NewLibKeywordCombo.SelectedIndex).FDatatype
                        If eType = FITSdataType.isString Or eType = FITSdataType.isUnknown Then
                            eType = FITSdataType.isString
                        End If
                        eState = editedValueStatus.isNew
                        If Not IsEditable Then
                            eState = editedValueStatus.isLocked
                        Else
                            eState = editedValueStatus.isNew

                        End If
                    Else
                        eState = editedValueStatus.isNew
                    End If
                Else
                    If inProcId = ProcID.enteredValue Then

                        bProc = True
                        'value is entered
                        'if state = own then status = changed if cell <> current value
                        Dim oldValue As String = Nothing
                        Dim oldComment As String = Nothing
                        eType = EditEntryList(0).edataType
                        ' fromHeader and fromAny both compare the edited text with the selected
                        ' header card. A trailing-space-only difference in the comment is ignored
                        ' because both sides are right-trimmed.
                        If appIsCurrently = ISCurrentlyTypes.fromHeader Then
                            'conditional row selected

                            If HeaderValsOLV1.SelectedIndex >= 0 Then
                                oldValue = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardValue
                                oldComment = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardComment
                            End If
                            eComment = EditEntryList(0).eComment
                            eComment = RTrim(eComment)
                            oldComment = RTrim(oldComment)

                            ' Value and comment are compared as one concatenated string,
                            ' case-insensitively under Option Compare Text. Example: "abc" with
                            ' comment "x" against "ABC" with "X" gives isMatching, while "abd"
                            ' gives isChanged.
                            If oldValue & oldComment = eValue & eComment Then
                                eState = editedValueStatus.isMatching

                            Else
                                eState = editedValueStatus.isChanged
                            End If
                        Else

                            If appIsCurrently = ISCurrentlyTypes.fromAny Then
                                'conditional row selected

                                If HeaderValsOLV1.SelectedIndex >= 0 Then
                                    oldValue = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardValue
                                    oldComment = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardComment
                                End If
                                eComment = EditEntryList(0).eComment
                                eComment = RTrim(eComment)
                                oldComment = RTrim(oldComment)

                                If oldValue & oldComment = eValue & eComment Then
                                    eState = editedValueStatus.isMatching

                                Else
                                    eState = editedValueStatus.isChanged
                                End If
                            Else
                                ' A value for a library keyword is always a new card. Its comment
                                ' is dropped when the value column is at full width, since the
                                ' comment column is then not in use.
                                If appIsCurrently = ISCurrentlyTypes.fromLibrary Then
                                    eValue = EditEntryList(0).eValue
                                    eState = editedValueStatus.isNew
                                    If Me.eValue.Width = fullLengthValue Then
                                        eComment = ""
                                    Else
                                        eComment = EditEntryList(0).eComment

                                    End If
                                End If
                            End If
                        End If

                    Else
                        If inProcId = ProcID.updateButton Then

                            bProc = True
                            eValue = EditEntryList(0).eValue

                            If Me.eValue.Width = fullLengthValue Then
                                eComment = ""
                            Else
                                eComment = EditEntryList(0).eComment
                            End If
                            ' A value confirmed with the update button is queued as planned rather
                            ' than applied at once.
                            eState = editedValueStatus.isPlanned

                        End If
                    End If
                End If
            End If
        End If
        ' CBE is shown only while the value being edited is of real type.
        If eType = FITSdataType.isReal Then

            CBE.Visible = True
        Else
            CBE.Visible = False
        End If

        If bProc And Not String.IsNullOrEmpty(eKey) Then
            ' The stored entry keeps the value trimmed at both ends and the comment right-trimmed,
            ' plus the library combo's current index. LoadEditValue still receives the untrimmed
            ' value.
            EditEntryList.Add(New EditEntry(eKey, eAssigned, RTrim(LTrim(eValue)), RTrim(eComment), eType, eState, NewLibKeywordCombo.SelectedIndex))
            LoadEditValue(eKey, eAssigned, eValue, eComment, eType, IsEditable, eState)
        End If

    End Sub

    ''' <summary>
    ''' Measures the text on a 1x1 bitmap's Graphics because MeasureString needs a Graphics but
    ''' nothing is drawn. The Single results are converted to Integer by rounding, so 45.6 comes
    ''' back as 46. The font, bitmap and graphics are disposed after use.
    ''' </summary>
    Private Sub StringLengthToPixels(ByVal InString As String, ByVal FontName As String, ByVal FontSize As Single, ByRef Width As Integer, ByRef Height As Integer)
        Dim TestFont As Font
        Dim StringImage As Bitmap
        Dim StringGraphic As Graphics
        Dim StringSize As SizeF
        TestFont = New Font(FontName, FontSize)
        StringImage = New Bitmap(1, 1, PixelFormat.Format32bppArgb)
        StringGraphic = Graphics.FromImage(StringImage)
        StringSize = StringGraphic.MeasureString(InString, TestFont)
        Width = StringSize.Width
        Height = StringSize.Height
        StringGraphic.Dispose()
        StringImage.Dispose()
        TestFont.Dispose()
    End Sub

    Public Function RemoveQuotes(ByVal inValue As String) As String
        Dim OutValue As String = Nothing
        If Not inValue = Nothing Then
            OutValue = inValue.Clone
            ' InStr is 1-based, so quotePos - 1 is the 0-based position. Every apostrophe is
            ' removed, e.g. "'O''HARA'" becomes "OHARA".
            Dim quotePos As Long = InStr(OutValue, "'")
            Try
                Do Until quotePos = 0
                    OutValue = OutValue.Substring(0, quotePos - 1) & OutValue.Substring(quotePos)
                    quotePos = InStr(OutValue, "'")
                Loop
            Catch ex As Exception
                OutValue = inValue
            End Try
        End If
        Return OutValue
    End Function

    ''' <summary>
    ''' Removes exactly one apostrophe from each end only when both ends have one: "'ABC'" becomes
    ''' "ABC", and "'ABC" is returned unchanged. A lone "'" or an empty string makes Substring
    ''' throw, and the input is returned as is.
    ''' </summary>
    Public Function RemoveSurroundingQuotes(ByVal inValue As String) As String
        Dim OutValue As String = inValue.Clone

        Try
            If OutValue.Substring(0, 1) = "'" And OutValue.Substring(OutValue.Length - 1, 1) = "'" Then
                OutValue = OutValue.Substring(1, OutValue.Length - 2)
            End If
        Catch ex As Exception
            OutValue = inValue
        End Try
        Return OutValue
    End Function

    ''' <summary>
    ''' Rebuilds the string piece by piece: each apostrophe closes a piece made of the text before
    ''' it plus one apostrophe, and the rest of the string is searched next. If no apostrophe is
    ''' found, newValue stays empty and the input is returned unchanged.
    ''' </summary>
    Public Function FixQuotes(ByVal inValue As String) As String
        Dim OutValue As String = inValue.Clone
        Dim quotePos As Long = InStr(OutValue, "'")
        Dim newValue As String = Nothing
        Try
            Do Until quotePos = 0
                newValue += OutValue.Substring(0, quotePos - 1) & "'"
                OutValue = OutValue.Substring(quotePos)
                quotePos = InStr(OutValue, "'")
            Loop
            If Not String.IsNullOrEmpty(OutValue) Then
                newValue += OutValue
            End If
        Catch ex As Exception
            newValue = inValue
        End Try
        If String.IsNullOrEmpty(newValue) Then
            newValue = inValue
        End If
        Return newValue
    End Function

    ''' <summary>
    ''' Returns the trimmed text after the first "=", e.g. "EXPTIME = 30" gives "30", or the whole
    ''' trimmed input when there is no "=". InStr's 1-based position equals the 0-based start of the
    ''' text after the sign.
    ''' </summary>
    Private Function RemoveEquals(ByVal inValue As String) As String
        Dim equalsPos As UInteger = 0
        Dim OutValue As String = ""

        Try
            equalsPos = InStr(inValue, "=")
            If equalsPos > 0 Then
                OutValue = LTrim(RTrim(inValue.Substring(equalsPos)))

            Else
                OutValue = LTrim(RTrim(inValue))
            End If
        Catch ex As Exception
            OutValue = inValue
        End Try
        Return OutValue

    End Function

#End Region

#Region "MenuSubs"

    ''' <summary>
    ''' The order matters. Both dictionary and property counts must exist before linkCatalogs sizes
    ''' and cross-links the arrays. Loading is cleared last so prepareEdit stays inert until the
    ''' catalogs are ready. The dictionary count is passed as libCount, and KeyCount receives 0.
    ''' </summary>
    Private Sub newFITSList()
        Dim keyCount As Integer = ReadFITSDictionary()
        Dim propcount As Integer = ReadFITSProperties()
        Dim toolCount As Integer = ReadTools()
        linkCatalogs(propcount, 0, keyCount)
        Loading = False
    End Sub

    ''' <summary>
    ''' ReDim Preserve gives each array count+1 elements while keeping loaded entries. Element 0 is
    ''' a sentinel: a LibraryIndex of 0 means "no library entry", which is why callers test for
    ''' values above 0.
    ''' </summary>
    Private Sub linkCatalogs(ByVal PropCount As Integer, ByVal KeyCount As Integer, ByVal libCount As Integer)
        ReDim Preserve PropertyMappings(PropCount)
        ReDim Preserve LibraryMappings(libCount)
        PropertyMappings(0).LibraryIndex = 0
        LibraryMappings(0).PropertyIndex = 0
        LibraryMappings(0).AliasPropertyIndex = -1
        LibraryMappings(0).AliasFileIndex = -1
        LibraryMappings(0).FileIndex = -1
        Dim Aloop As Integer = 0
        Dim iLoop As Integer
        Dim s As String
        Dim libIndexProp As Integer
        Dim libIndexAlias As Integer
        'first link the keywords to the properties (1:1 not always true)

        For iLoop = 1 To libCount - 1
            s = LTrim(RTrim(fdt(iLoop).SameAs))
            Aloop = 0
            LibraryMappings(iLoop).FileIndex = -1
            LibraryMappings(iLoop).AliasFileIndex = -1

            ' libIndexAlias is reset before each lookup and checked after it. A positive property
            ' index with no alias gives a two-way direct link. A positive alias records only
            ' AliasPropertyIndex. Otherwise both links are set to -1.
            libIndexAlias = 0

            libIndexProp = findInPropertyList("", LibraryMappings(iLoop).LibraryKeyWord, libIndexAlias)

            If libIndexProp > 0 And libIndexAlias <= 0 Then
                LibraryMappings(iLoop).PropertyIndex = libIndexProp
                PropertyMappings(libIndexProp).LibraryIndex = iLoop

                LibraryMappings(iLoop).AliasPropertyIndex = -1

            ElseIf libIndexProp > 0 And libIndexAlias > 0 Then
                LibraryMappings(iLoop).AliasPropertyIndex = libIndexProp

                LibraryMappings(iLoop).PropertyIndex = -1
            Else
                LibraryMappings(iLoop).AliasPropertyIndex = -1
                LibraryMappings(iLoop).PropertyIndex = -1

            End If
        Next
        ' This second pass sets every property's LibraryIndex from a keyword lookup. Any value
        ' written by the first pass for indexes 1 to PropCount-1 is replaced here.
        For iLoop = 1 To PropCount - 1
            PropertyMappings(iLoop).LibraryIndex = findInLibraryList(PropertyMappings(iLoop).Keyword)
        Next

    End Sub


    ''' <summary>
    ''' Loads the embedded tool list into Tools and the checklist, keeping the two in the same
    ''' order. A resource with only one line loads nothing because MaxLine must exceed 0. Row 0 is
    ''' renamed "Summary", and its note fills the info box. On error the message is shown and the
    ''' number of rows loaded so far is returned.
    ''' </summary>
    Private Function ReadTools() As Integer

        Dim ToolLines() As String
        Dim lineCount = 0

        Dim ToolItems() As String
        Dim Splitter As String = ""","""
        CheckedListBoxTools.Items.Clear()
        Try
            Dim mystream As Stream = executing_assembly.GetManifestResourceStream("TORDAREX.Tools.txt")
            If mystream IsNot Nothing Then
                Dim streamReader = New StreamReader(mystream)
                mystream.Seek(0, SeekOrigin.Begin)
                ToolLines = streamReader.ReadToEnd().Split(Environment.NewLine)
                streamReader.Close()
                Dim MaxLine As Integer = UBound(ToolLines)

                If MaxLine > 0 Then
                    ReDim Tools(MaxLine)
                    For iLoop = 0 To MaxLine
                        ' Each line is expected to have at least ten split fields; the values are
                        ' taken from positions 1, 3, 5, 7 and 9.
                        ToolItems = ToolLines(iLoop).Split(Splitter)
                        Tools(lineCount).ToolName = ToolItems(1)
                        Tools(lineCount).ToolFile = ToolItems(3)
                        Tools(lineCount).ToolStatus = ToolItems(5)
                        Tools(lineCount).ToolDescription = FormatStops2(ToolItems(7), "/r/n")
                        Tools(lineCount).ToolNote = FormatStops2(ToolItems(9), "/r/n")
                        If iLoop = 0 Then
                            Tools(iLoop).ToolName = "Summary"
                        End If
                        CheckedListBoxTools.Items.Add(LTrim(RTrim(Tools(lineCount).ToolName)))
                        lineCount += 1
                    Next
                End If
            End If
            If lineCount > 0 Then
                RichTextBoxToolInfo.Text = FormatStops2(Tools(0).ToolNote, "/r/n")
            End If
        Catch ex As Exception
            displayMessage(ex.Message, False, True)
        End Try
        Return lineCount
    End Function

    ''' <summary>
    ''' ReDim without Preserve discards any earlier PropertyMappings, and the combo is refilled in
    ''' the same order. A combo index is therefore also a PropertyMappings index, as prepareEdit
    ''' relies on.
    ''' </summary>
    Private Function ReadFITSProperties() As Integer
        Dim keyLines() As String
        Dim lineCount = 0
        Dim keyItems() As String
        Dim Splitter As String = ""","""
        NewKeywordPropertyCombo.Items.Clear()
        Try
            Dim mystream As Stream = executing_assembly.GetManifestResourceStream("TORDAREX.F4W2-Properties.txt")
            If mystream IsNot Nothing Then
                Dim streamReader = New StreamReader(mystream)
                mystream.Seek(0, SeekOrigin.Begin)
                keyLines = streamReader.ReadToEnd().Split(Environment.NewLine)
                streamReader.Close()
                Dim MaxLine As Integer = UBound(keyLines)

                If MaxLine > 0 Then
                    ReDim PropertyMappings(MaxLine)
                    For iLoop = 0 To MaxLine
                        keyItems = keyLines(iLoop).Split(Splitter)
                        PropertyMappings(lineCount).PropertyName = keyItems(1)
                        PropertyMappings(lineCount).Keyword = keyItems(3)
                        PropertyMappings(lineCount).Source = keyItems(5)
                        PropertyMappings(lineCount).Meaning = keyItems(7)
                        NewKeywordPropertyCombo.Items.Add(LTrim(RTrim(PropertyMappings(lineCount).PropertyName)))
                        lineCount += 1
                    Next
                End If
            End If
            ' DropDownList prevents typing free text, so a selection is always one of the loaded
            ' properties. The first one is preselected when any exist.
            NewKeywordPropertyCombo.DropDownStyle = ComboBoxStyle.DropDownList
            If NewKeywordPropertyCombo.Items.Count > 0 Then
                NewKeywordPropertyCombo.SelectedIndex = 0
            End If
        Catch ex As Exception
            displayMessage(ex.Message, False, True)
        End Try
        Return lineCount
    End Function
#End Region


#Region "Components"


#End Region

#Region "Variablesplus"

#End Region

End Class
