' Keeps the update plan, a list of pending header card changes held in ModList with modCount as
' its live length, and mirrors it into the NewHeaderOLV list view through refreshChangeView, which
' each edit and removal here ends by calling. Per-kind plan counters and file counts are kept in
' lastRunStats and pushed to the log view after each change. The same form code removes checked
' files from the file list and appends cards to the in-memory header of the selected file. It also
' reads component versions from the registry and shows status messages in two boxes that can blink
' under their own timers.
Imports Microsoft.Win32
Imports BrightIdeasSoftware

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the plan tab title and the run statistics after the plan changes, keeping one
    ''' counter per modification kind in lastRunStats and pushing the whole record to the log view.
    ''' A nonzero UpdateVal is added to the counter picked by ModType, so -1 for a fromHeader entry
    ''' lowers RecordsToUpdate by one. A zero UpdateVal resets that counter instead, which is how
    ''' the wipe handler clears each kind. A ModType outside the five listed kinds changes no
    ''' counter but still sets modCount and the title.
    ''' </summary>
    Private Sub updateModCounts(planCount As Integer, UpdateVal As Integer, ModType As ISCurrentlyTypes)
        ViewUpdatesTab.Text = "Update Plan (" & planCount & ")"
        lastRunStats.modCount = planCount
        If UpdateVal <> 0 Then
            If ModType = ISCurrentlyTypes.fromLibrary Then
                lastRunStats.RecordsToInsert += UpdateVal
            ElseIf ModType = ISCurrentlyTypes.fromHeader Then
                lastRunStats.RecordsToUpdate += UpdateVal
            ElseIf ModType = ISCurrentlyTypes.isDeletingSpecificRecord Then
                lastRunStats.RecordsToDelete += UpdateVal
            ElseIf ModType = ISCurrentlyTypes.IsDeletingAllKeyword Then
                lastRunStats.KeywordsToDelete += UpdateVal
            ElseIf ModType = ISCurrentlyTypes.fromAny Then
                lastRunStats.RecordsToReplace += UpdateVal
            End If
        Else
            If ModType = ISCurrentlyTypes.fromLibrary Then
                lastRunStats.RecordsToInsert = 0
            ElseIf ModType = ISCurrentlyTypes.fromHeader Then
                lastRunStats.RecordsToUpdate = 0
            ElseIf ModType = ISCurrentlyTypes.isDeletingSpecificRecord Then
                lastRunStats.RecordsToDelete = 0
            ElseIf ModType = ISCurrentlyTypes.IsDeletingAllKeyword Then
                lastRunStats.KeywordsToDelete = 0
            ElseIf ModType = ISCurrentlyTypes.fromAny Then
                lastRunStats.RecordsToReplace = 0
            End If
        End If
        F4W2Log.RefreshRunParams(lastRunStats)
    End Sub

    ''' <summary>
    ''' Overwrites every field of an existing plan entry in place and clears its RemoveThis mark, so
    ''' the row shows unchecked after the redraw. The per-kind plan counters are not touched, so
    ''' changing the kind of an entry here leaves the totals as they were.
    ''' </summary>
    Private Sub editMod(whichMod As Integer, inKeyWord As String, inOldData As String, inoldAssignment As String, inOldComment As String,
                        inNewData As String, inNewComment As String, inModType As ISCurrentlyTypes, inAddMissing As Boolean)
        ModList(whichMod).RemoveThis = False
        ModList(whichMod).ModType = inModType
        ModList(whichMod).newAssignment = "= "
        ModList(whichMod).newData = inNewData
        ModList(whichMod).newComment = inNewComment
        ModList(whichMod).keyWord = inKeyWord
        ModList(whichMod).oldAssignment = inoldAssignment
        ModList(whichMod).oldData = inOldData
        ModList(whichMod).oldComment = inOldComment
        refreshChangeView(-1)
    End Sub

    ''' <summary>
    ''' Deletes one plan entry by shifting every later entry down one slot and shrinking modCount.
    ''' The slot past the new end keeps a stale copy, but refreshChangeView only reads indices below
    ''' modCount. Example: modCount 4 and whichMod 1 copy entries 2 and 3 into slots 1 and 2 and
    ''' leave modCount 3.
    ''' </summary>
    Private Sub removeMod(whichMod As Integer)
        If modCount > 1 And whichMod < modCount Then
            ' The counter of the removed entry's kind is lowered before the shift, since
            ' afterwards ModList(whichMod) holds the next entry's type.
            updateModCounts(CInt(modCount), -1, ModList(whichMod).ModType)
            For m = whichMod To modCount - 2
                ModList(m).RemoveThis = ModList(m + 1).RemoveThis
                ModList(m).ModType = ModList(m + 1).ModType
                ModList(m).newAssignment = "= "
                ModList(m).newData = ModList(m + 1).newData
                ModList(m).newComment = ModList(m + 1).newComment
                ModList(m).keyWord = ModList(m + 1).keyWord
                ModList(m).oldAssignment = ModList(m + 1).oldAssignment
                ModList(m).oldData = ModList(m + 1).oldData
                ModList(m).oldComment = ModList(m + 1).oldComment
            Next
            modCount -= 1
        ElseIf modCount = 1 And whichMod = 0 Then
            modCount = 0
            ' modCount is already zero here, so the tab title and stats read 0, while the kind is
            ' still taken from the untouched slot 0.
            updateModCounts(CInt(modCount), -1, ModList(whichMod).ModType)
        End If
        ' Every path, including an index that removes nothing, redraws the plan view from ModList.
        refreshChangeView(-1)
    End Sub

    Private Sub refreshChangeView(SetAll As Integer)            'setAll as -1= use Existing values, 0=setall False, 1=setall True. 
        Dim modStart As Int16
        Dim oldCardStr, cardKeyword, newCardStr As String
        Dim rowRemoveEdit As Boolean
        Dim inFileFlag As String
        ' UpdateList is rebuilt from scratch on each call from the first modCount entries of
        ' ModList, so the view always mirrors ModList rather than holding edits of its own.
        UpdateList = New List(Of UpdatePlanEntry)
        For modStart = 0 To modCount - 1
            oldCardStr = ModList(modStart).oldData & ModList(modStart).oldComment
            If ModList(modStart).ModType = ISCurrentlyTypes.fromLibrary Then
                ' An insert has no card in the file yet, so its old column shows "None" instead of
                ' empty old data.
                oldCardStr = "None"
            End If
            cardKeyword = ModList(modStart).keyWord
            newCardStr = ModList(modStart).newData & ModList(modStart).newComment
            ' SetAll only decides the check state of the rows being built; RemoveThis in ModList
            ' stays as it was, so a later call with -1 goes back to the stored marks.
            If SetAll = -1 Then
                rowRemoveEdit = ModList(modStart).RemoveThis
            ElseIf SetAll = 0 Then
                rowRemoveEdit = False
            ElseIf SetAll = 1 Then
                rowRemoveEdit = True
            End If

            ' inFile is "N" only for library inserts, since every other kind works on a card
            ' already in the header.
            If ModList(modStart).ModType <> ISCurrentlyTypes.fromLibrary Then
                inFileFlag = "Y"
            Else
                inFileFlag = "N"
            End If
            UpdateList.Add(New UpdatePlanEntry(rowRemoveEdit, ModList(modStart).ModType, cardKeyword, oldCardStr, "", newCardStr, "", inFileFlag))
            ' The type column shows a word for the row's kind instead of the enum value, read
            ' through GetUpdateType of the row object the list view passes in.
            UpdateType.AspectGetter = Function(row As Object) As String
                                          Dim uType As ISCurrentlyTypes
                                          Dim typeStr As String
                                          uType = CType(row, UpdatePlanEntry).GetUpdateType
                                          ' Any other type shows "Unknown".
                                          If uType = ISCurrentlyTypes.fromLibrary Then
                                              typeStr = "Insert"
                                          ElseIf uType = ISCurrentlyTypes.fromHeader Then
                                              typeStr = "Modify"
                                          ElseIf uType = ISCurrentlyTypes.fromAny Then
                                              typeStr = "Replace"
                                          ElseIf uType = ISCurrentlyTypes.isDeletingSpecificRecord Then
                                              typeStr = "Delete"
                                          ElseIf uType = ISCurrentlyTypes.IsDeletingAllKeyword Then
                                              typeStr = "DeleteAll"
                                          Else
                                              typeStr = "Unknown"
                                          End If
                                          Return typeStr
                                      End Function
            editKeyWord.AspectGetter = Function(x) CType(x, UpdatePlanEntry).editKeyWord
            inFile.AspectGetter = Function(x) CType(x, UpdatePlanEntry).inFile
        Next
        ' The list view is loaded with new UpdatePlanEntry objects built from each UpdateList
        ' entry, not with UpdateList itself.
        Dim planEntries As New List(Of UpdatePlanEntry)()
        For Each planEntry In UpdateList
            planEntries.Add(New UpdatePlanEntry(planEntry))
        Next
        Loadlistview(planEntries)
    End Sub

    ''' <summary>
    ''' Fills the version text boxes from values under a per-user registry path, leaving the
    ''' defaults set first for anything not read, then runs the registration check.
    ''' </summary>
    Private Sub checkVersions()
        FITS4WinVerTB.Text = "None"
        PreviewVerTB.Text = "None"
        CPVerTB.Text = "v1.0"
        WICVerTB.Text = "None"
        PropVerTB.Text = "None"
        LibVerTB.Text = "None"
        Dim softwareKey, dorlenorKey, fits4Win2Key, versionsKey As RegistryKey
        Dim WICVersion, PropVersion, LibVersion, PreviewVersion, FITS4WinVersion, F4W2CPVersion As String
        ' A missing Dorlenor, FITS4Win2 or Versions key makes OpenSubKey return Nothing. The next
        ' call then throws, the outer Catch takes it, and any text boxes not yet read keep their
        ' defaults.
        softwareKey = Registry.CurrentUser.OpenSubKey("Software")            ' returns a registry key
        ' The inner Try blocks have empty Finally parts and no Catch, so the first exception from
        ' any read leaves all nested blocks and lands in the single outer Catch; the reads after
        ' the failing one are skipped.
        Try
            dorlenorKey = softwareKey.OpenSubKey("Dorlenor")
            Try
                fits4Win2Key = dorlenorKey.OpenSubKey("FITS4Win2")
                Try
                    versionsKey = fits4Win2Key.OpenSubKey("Versions")
                    Try
                        ' GetValue returns an Object that is converted to String on assignment; a
                        ' missing value name gives Nothing rather than an exception, so only a
                        ' missing key stops the reads.
                        F4W2CPVersion = versionsKey.GetValue("TORDAREX")
                        CPVerTB.Text = F4W2CPVersion
                    Finally
                    End Try
                    Try
                        FITS4WinVersion = versionsKey.GetValue("FITS4Win2")
                        FITS4WinVerTB.Text = FITS4WinVersion
                    Finally
                    End Try
                    Try
                        WICVersion = versionsKey.GetValue("FITSDecoder")
                        WICVerTB.Text = WICVersion
                    Finally
                    End Try
                    Try
                        PropVersion = versionsKey.GetValue("FITSPropertyHandler")
                        PropVerTB.Text = PropVersion
                        ' The section titles are built from the same values as the text boxes, so
                        ' they change together.
                        PropertyLibTitle.Text = " Image Property v" & PropVersion
                    Finally
                    End Try
                    Try
                        LibVersion = versionsKey.GetValue("FITSPropertyLibrary")
                        LibVerTB.Text = LibVersion
                        KeyWorldLibTitle.Text = "Keyword Library v" & LibVersion
                    Finally
                    End Try
                    Try
                        LibVersion = versionsKey.GetValue("FITSPropertyLibrary")
                        LibVerTB.Text = LibVersion
                        KeyWorldLibTitle.Text = "Keyword Library v" & LibVersion
                    Finally
                    End Try
                    Try
                        PreviewVersion = versionsKey.GetValue("FITSPreviewHandler")
                        PreviewVerTB.Text = PreviewVersion
                    Finally
                    End Try
                Finally
                End Try
            Finally
            End Try
        Catch
        End Try
        ' Keys are closed innermost first; a key never opened is still Nothing, since VB locals
        ' start as Nothing, and is skipped.
        For Each key In {versionsKey, fits4Win2Key, dorlenorKey, softwareKey}
            If key IsNot Nothing Then key.Close()
        Next
        ' Runs whether or not a registry read failed, because the outer Catch swallows the
        ' failure.
        CheckRegistration()
    End Sub

    ''' <summary>
    ''' Each link label keeps its target in Tag, which Process.Start opens with the shell's default
    ''' handler; a failure goes through the two-argument displayMessage, so it blinks in the second
    ''' message box.
    ''' </summary>
    Private Sub OnlineManualLk_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles OnlineManualLk.LinkClicked
        Try
            Process.Start(OnlineManualLk.Tag.ToString)
        Catch ex As Exception
            displayMessage("Error navigating to FITS4Win2 Online Manual." & Environment.NewLine & ex.Message, True)
        End Try
    End Sub

    Private Sub EmailLk_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles EmailLk.LinkClicked
        Try
            Process.Start(EmailLk.Tag.ToString)
        Catch ex As Exception
            displayMessage("Error executing Email Link." & Environment.NewLine & ex.Message, True)
        End Try
    End Sub

    Private Sub SoftwareLk_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SoftwareLk.LinkClicked
        Try
            Process.Start(SoftwareLk.Tag.ToString)
        Catch ex As Exception
            displayMessage("Error navigating to Dorlenor Software link." & Environment.NewLine & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the checked-file count into lastRunStats, refreshes every file-count label and tab
    ''' title from the list views, then sends the stats to the log view.
    ''' </summary>
    Public Sub updateFileCounts()
        lastRunStats.filesSelected = FileListOLV.CheckedItems.Count
        fileCountMsg.Text = FileListOLV.Items.Count
        SelectCountMsg.Text = lastRunStats.filesSelected
        HeaderTab.Text = "Header Entries (" & HeaderValsOLV1.Items.Count & ")"
        RunStatsTab.Text = "Process Files (" & lastRunStats.filesSelected.ToString & ")"
        SelectCountMsg.Text = lastRunStats.filesSelected
        ProcFileTotalTB.Text = SelectCountMsg.Text
        fileCountMsg.Text = FileListOLV.Items.Count
        F4W2Log.RefreshRunParams(lastRunStats)
        ' DoEvents lets queued paint messages run so the new counts appear while a long operation
        ' still holds the UI thread.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Syncs lastRunStats.modCount with modCount, while the tab title counts rows in NewHeaderOLV,
    ''' so the two agree once refreshChangeView has loaded the view.
    ''' </summary>
    Public Sub updatePlanCountMessage()
        lastRunStats.modCount = modCount
        SelEntryCountMsg.Text = NewHeaderOLV.CheckedItems.Count
        EntryCountMsg.Text = lastRunStats.modCount
        F4W2Log.RefreshRunParams(lastRunStats)
        ViewUpdatesTab.Text = "Update Plan (" & NewHeaderOLV.Items.Count & ")"
    End Sub

    ''' <summary>
    ''' Rebuilds ModList without the checked rows by walking it once and copying each entry that
    ''' lies below the next checked index. Example with modCount 5 and checked rows 1 and 3: entry 0
    ''' is copied, 1 is skipped, 2 is copied, 3 is skipped, and the remainder loop copies 4, leaving
    ''' three entries.
    ''' </summary>
    Private Sub RemovePlansBut_Click(sender As Object, e As EventArgs) Handles RemovePlansBut.Click
        Dim modCounter As UInt32
        ' The bound 256 gives 257 slots, indices 0 to 256.
        Dim newModList(256) As Modifications
        Dim reply As DialogResult
        modCounter = 0
        Dim modLen As UInt32 = NewHeaderOLV.Items.Count
        Dim numChecked As Integer = NewHeaderOLV.CheckedIndices.Count
        Dim nextToCopy As UInt32 = 0
        If numChecked > 0 And modLen > 0 Then
            reply = MessageBox.Show("Delete " & numChecked & " selected Update Plan entries. Are you sure ? ", "TORDAREX - Delete Plan Entries", MessageBoxButtons.YesNo)
            If reply = DialogResult.Yes Then
                ' The walk resumes at nextToCopy for each checked index, so it relies on
                ' CheckedIndices being ascending and matching ModList positions, as they do when
                ' the view was loaded by refreshChangeView.
                For intX = 0 To numChecked - 1
                    For modstart = nextToCopy To modCount - 1
                        If modstart < NewHeaderOLV.CheckedIndices.Item(intX) Then
                            newModList(modCounter) = ModList(modstart)
                            modCounter += 1
                        Else
                            ' Lowers the counter for the skipped entry's kind; the modCount and
                            ' title this writes are reset by updatePlanCountMessage at the end.
                            updateModCounts(CInt(modstart), -1, ModList(modstart).ModType)
                            nextToCopy = modstart + 1
                            Exit For
                        End If
                    Next
                Next
                'Copy the remainder of the modList
                If nextToCopy < modCount Then
                    For modstart = nextToCopy To modCount - 1
                        newModList(modCounter) = ModList(modstart)
                        modCounter += 1
                    Next
                End If
                'Transfer the condensed modlist to ModList
                ModList = newModList.Clone
                ' ModList takes a copy of the condensed array, and modCount becomes the number of
                ' entries copied, the length every loop over ModList uses.
                modCount = modCounter
                refreshChangeView(-1)

                displayMessage("Deleted " & numChecked & " update plan entries", False, False)
            Else
                displayMessage("Cancelled deletion of update plan entries", False, True)
            End If
        ElseIf modLen > 0 Then
            displayMessage("Check the box next to each entry you want to delete, then try again.", False, True)
        Else
            displayMessage("Update plan is empty. Add entries from the 'Editor' on the 'Header Entries' Tab", False, True)
        End If
        ' Runs on every branch, so the labels and stats match the plan after a delete, a cancel or
        ' nothing at all.
        updatePlanCountMessage()
        F4W2Log.RefreshRunParams(lastRunStats)
    End Sub

    Private Sub WipePlanBut_Click(sender As Object, e As EventArgs)
        Dim reply As DialogResult
        Dim modLen As UInt32 = NewHeaderOLV.Items.Count
        If modCount > 0 And modLen > 0 Then
            Dim plancount As Int32 = UpdateList.Count
            reply = MessageBox.Show("Wipe all " & plancount & " Update Plan entries. Are you sure ? ", "TORDAREX - Delete Plan Entries", MessageBoxButtons.YesNo)
            If reply = DialogResult.Yes Then

                ' The view, modCount and the planned counts of each kind are reset here.
                ' UpdateList keeps its entries until the next refreshChangeView.
                Me.NewHeaderOLV.Items.Clear()
                modCount = 0
                ' A zero UpdateVal takes the reset branch of updateModCounts, so each of the five
                ' kind counters goes to 0 and the title reads 0.
                For Each modType In {ISCurrentlyTypes.fromLibrary, ISCurrentlyTypes.fromHeader, ISCurrentlyTypes.isDeletingSpecificRecord, ISCurrentlyTypes.IsDeletingAllKeyword, ISCurrentlyTypes.fromAny}
                    updateModCounts(0, 0, modType)
                Next
                displayMessage("The Update Plan has been cleared.", False, False)

            Else
                displayMessage("Cancelled Update Plan deletion", False, False)
            End If
        Else
            displayMessage("Update plan is already empty. Add entries from the 'Editor' on the 'Header Entries' Tab", False, True)
        End If
        updatePlanCountMessage()
    End Sub

    Private Sub AppendFilesChk_CheckedChanged(sender As Object, e As EventArgs) Handles AppendFilesChk.CheckedChanged

    End Sub

    ''' <summary>
    ''' Removes the checked files from fd and loadedFileList, keeping the other files in their old
    ''' order and moving the selection so it stays on the same file where it can.
    ''' </summary>
    Private Sub RemoveFileButton_Click(sender As Object, e As EventArgs) Handles RemoveFileButton.Click
        Dim newFileDetails(1) As FileDetails
        Dim lastKeptIndex As Integer = -1
        Dim reply As DialogResult
        Dim countChecked As Integer
        ' newFileCount is the number of files kept; zero means every file is checked, which the
        ' clearing branch handles.
        Dim newFileCount As Integer = loadedFileList.Count - FileListOLV.CheckedIndices.Count
        Dim selectedRowIndex = FileListOLV.SelectedIndex
        countChecked = FileListOLV.CheckedIndices.Count
        If countChecked > 0 Then
            reply = MessageBox.Show("Remove " & FileListOLV.CheckedIndices.Count & " files from the list. Are you sure ? ", "TORDAREX - Delete Plan Entries", MessageBoxButtons.YesNo)
            If newFileCount > 0 And reply = DialogResult.Yes Then
                ' The array gets indices 0 to newFileCount, one slot more than the files kept.
                ReDim newFileDetails(0 To newFileCount)
                For fileIndex As Integer = 0 To loadedFileList.Count - 1
                    Dim entryFound = False
                    For rowIndx = 0 To FileListOLV.CheckedIndices.Count - 1
                        If FileListOLV.CheckedIndices(rowIndx) = fileIndex Then
                            entryFound = True
                            ' Each checked row above the selected one moves the selection up one.
                            ' Example: five files, rows 1 and 3 checked, row 4 selected: the
                            ' selection becomes 2 and fd entries 0, 2 and 4 are kept.
                            If FileListOLV.CheckedIndices(rowIndx) < selectedRowIndex Then
                                selectedRowIndex -= 1
                            End If
                            Exit For
                        End If
                    Next
                    If Not entryFound Then
                        lastKeptIndex += 1
                        newFileDetails(lastKeptIndex) = fd(fileIndex)
                    End If
                Next

                'Transfer the condensed modlist to newfileList
                If lastKeptIndex >= 0 Then
                    ReDim fd(0 To newFileCount + 1)
                    fd = newFileDetails.Clone
                    loadedFileList.Clear()
                    ' loadedFileList is rebuilt from the kept fd entries, each with its first
                    ' argument False.
                    For keptIndex As Integer = 0 To lastKeptIndex
                        loadedFileList.Add(New loadedFiles(False, fd(keptIndex).fileName))
                    Next
                    lastKeptIndex = 0
                End If
                ' A selection now past the end, or no selection at all (-1), falls back to the
                ' first row before loadFileList redraws.
                If selectedRowIndex > loadedFileList.Count - 1 Or selectedRowIndex < 0 Then selectedRowIndex = 0
                loadFileList(selectedRowIndex, True)
                updateFileCounts()
            ElseIf newFileCount = 0 And reply = DialogResult.Yes Then
                ' With every file removed the header and edit views are cleared too, and
                ' currentFileIndex becomes -1 so no file counts as shown.
                loadedFileList.Clear()
                HeaderValsOLV1.Items.Clear()
                EditValOLV.Items.Clear()
                currentFileIndex = -1
                FileListOLV.Items.Clear()

                updateFileCounts()
                F4W2Log.RefreshRunParams(lastRunStats)
            End If
            ' Reports the row count after a removal and also after a No reply, since both reach
            ' this line.
            displayMessage(FileListOLV.Items.Count & " files loaded", False, False)

        Else
            displayMessage("Check the box for each file you want to Remove, then try again.", False, True)
        End If
    End Sub

    Private Sub AddKeywordBut_Click(sender As Object, e As EventArgs)
        insertNew()
    End Sub

    ''' <summary>
    ''' Adds the editor entry to the plan only when a file header is shown in HeaderValsOLV1.
    ''' </summary>
    Private Sub insertNew()
        If HeaderValsOLV1.Items.Count > 0 Then
            InsertGlobal(True, False)
        End If
    End Sub

    ''' <summary>
    ''' Takes the first row of EditEntryList as the card to insert and adds it to the plan as a
    ''' library insert unless FindEdit finds one already planned.
    ''' </summary>
    Public Sub InsertGlobal(InsertCheck As Boolean, forceDupe As Boolean)
        Dim existingIndex As Integer
        Dim eKeyword As String = "Unknown"
        Dim eValue, eComment As String
        eValue = Nothing
        eComment = Nothing
        Dim eNewCardStr As String = Nothing
        Dim addToPlan As Boolean = False
        Dim dT As FITSdataType = EditEntryList.Item(0).edataType
        eKeyword = EditEntryList.Item(0).eKeyword
        eValue = EditEntryList.Item(0).eValue
        eComment = EditEntryList.Item(0).eComment
        ' The match key is keyword, value and comment joined and trimmed at both ends, so spaces
        ' at the edges do not make a duplicate look new.
        eNewCardStr = LTrim(RTrim(eKeyword & eValue & eComment))
        ' A negative index means no match; only then is the insert added, passing along the header
        ' row selected in HeaderValsOLV1.
        existingIndex = FindEdit(eKeyword, eNewCardStr, ISCurrentlyTypes.fromLibrary, 1)
        If existingIndex < 0 Then
            addMod(eKeyword, "Any", Nothing, Nothing, eValue, eComment, ISCurrentlyTypes.fromLibrary, False, dT, HeaderValsOLV1.SelectedIndex)
            displayMessage(eKeyword & " Insert has been added to the Update Plan.", False, False)
            addToPlan = True
        Else
            displayMessage(eKeyword & " Insert already exists in plan. Not added.", False, False)
        End If
    End Sub

    ''' <summary>
    ''' Appends a keyword-only card to the in-memory header of the selected file, adding one block
    ''' when the new line would reach the header's byte size.
    ''' </summary>
    Private Sub addToFileHeader(inKeyWord As String)
        If FileListOLV.SelectedIndex >= 0 Then
            Dim thisHeaderSize As Integer = fd(FileListOLV.SelectedIndex).headerSize
            Dim linesRead As Integer = fd(FileListOLV.SelectedIndex).linesRead
            Dim oldHeaderCount As Integer = fd(FileListOLV.SelectedIndex).OldHeaderCount
            linesRead += 1
            ' When OldHeaderCount goes from 1 to 2, the array is redimmed with upper bound 72;
            ' ReDim Preserve keeps the cards already held.
            If (linesRead * HeaderLineSize) >= thisHeaderSize Then
                fd(FileListOLV.SelectedIndex).OldHeaderCount += 1                            '// Increment the header size by 1
                fd(FileListOLV.SelectedIndex).headerSize += HeaderSize                '// and add 36 lines to it.
                ReDim Preserve singleFileHeader(0 To (fd(FileListOLV.SelectedIndex).OldHeaderCount * 36))
            End If
            ' linesRead is one-based after the increment, so the new card goes in slot linesRead -
            ' 1, right after the last card.
            singleFileHeader(linesRead - 1).CardName = inKeyWord
            singleFileHeader(linesRead - 1).CardValue = Nothing
            singleFileHeader(linesRead - 1).CardComment = Nothing
            singleFileHeader(linesRead - 1).CardAssignment = Nothing
            fd(FileListOLV.SelectedIndex).linesRead = linesRead
        End If
    End Sub

    ''' <summary>
    ''' Follows the same growth rule as addToFileHeader, but the card carries a value, a comment and
    ''' the "= " assignment.
    ''' </summary>
    Private Sub addValueToFileHeader(inKeyWord As String, inValue As String, inComment As String)
        If FileListOLV.SelectedIndex >= 0 Then
            Dim thisHeaderSize As Integer = fd(FileListOLV.SelectedIndex).headerSize
            Dim linesRead As Integer = fd(FileListOLV.SelectedIndex).linesRead
            Dim oldHeaderCount As Integer = fd(FileListOLV.SelectedIndex).OldHeaderCount
            linesRead += 1
            If (linesRead * HeaderLineSize) >= thisHeaderSize Then
                fd(FileListOLV.SelectedIndex).OldHeaderCount += 1                            '// Increment the header size by 1
                fd(FileListOLV.SelectedIndex).headerSize += HeaderSize                '// and add 36 lines to it.
                ReDim Preserve singleFileHeader(0 To (fd(FileListOLV.SelectedIndex).OldHeaderCount * 36))
            End If
            singleFileHeader(linesRead - 1).CardName = inKeyWord
            singleFileHeader(linesRead - 1).CardValue = inValue
            singleFileHeader(linesRead - 1).CardComment = inComment
            singleFileHeader(linesRead - 1).CardAssignment = "= "
            fd(FileListOLV.SelectedIndex).linesRead = linesRead
        End If
    End Sub

    ''' <summary>
    ''' Needs a selected file and at least one card; only the last slot is blanked and linesRead
    ''' lowered, while the block count, headerSize and array length stay as they are.
    ''' </summary>
    Private Sub removeLastValueFromFileHeader()
        Dim thisHeaderSize As Integer = fd(FileListOLV.SelectedIndex).headerSize
        Dim linesRead As Integer = fd(FileListOLV.SelectedIndex).linesRead
        Dim oldHeaderCount As Integer = fd(FileListOLV.SelectedIndex).OldHeaderCount
        singleFileHeader(linesRead - 1).CardName = Nothing
        singleFileHeader(linesRead - 1).CardValue = Nothing
        singleFileHeader(linesRead - 1).CardComment = Nothing
        singleFileHeader(linesRead - 1).CardAssignment = Nothing
        linesRead -= 1
        fd(FileListOLV.SelectedIndex).linesRead = linesRead
    End Sub

    ''' <summary>
    ''' Reaches each row's object by selecting the rows in turn, sets its check, then rebuilds the
    ''' rows all checked; RemoveThis in ModList is left unchanged.
    ''' </summary>
    Private Sub AllPlanEntriesBut_Click(sender As Object, e As EventArgs) Handles AllPlanEntriesBut.Click
        Dim inNum As Integer
        For inNum = 0 To NewHeaderOLV.Items.Count - 1
            NewHeaderOLV.SelectedIndex = inNum
            RemoveEdit.PutCheckState(NewHeaderOLV.SelectedObject, CheckState.Checked)
            RemoveEdit.PutValue(NewHeaderOLV.SelectedObject, CheckState.Checked)
        Next
        refreshChangeView(1)
        MessageTextBox.Text = "All Update Plan Entries Checked."
    End Sub

    ''' <summary>
    ''' Same walk as the check-all button, leaving every row unchecked.
    ''' </summary>
    Private Sub NoPlanEntriesBut_Click(sender As Object, e As EventArgs) Handles NoPlanEntriesBut.Click
        Dim inNum As Integer
        For inNum = 0 To NewHeaderOLV.Items.Count - 1
            NewHeaderOLV.SelectedIndex = inNum
            RemoveEdit.PutCheckState(NewHeaderOLV.SelectedObject, CheckState.Unchecked)
        Next
        refreshChangeView(0)
        MessageTextBox.Text = "All Update Plan Entries Unchecked."
    End Sub

    Public Sub clearLog()
    End Sub

    ''' <summary>
    ''' Forwards Msg to the activity log as an update entry along with the current run stats.
    ''' </summary>
    Public Sub updateLog(Msg As String, indent As Integer)
        Dim txtLine As String
        txtLine = String.Format(Now, "") + " " + Msg
        ' AddLogEntry stamps the entry itself; the raw cards in Msg end in a NUL.
        F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUpdate, Msg.Replace(vbNullChar, ""), True, False)
    End Sub

    ''' <summary>
    ''' Writes to the first message box, first stopping any blink and resetting the colour to black
    ''' so a new message never starts in green. With isQuestion True the box keeps its earlier text.
    ''' </summary>
    Public Sub displayMessage(inMsg As String, isQuestion As Boolean, flashText As Boolean)
        If flashTimer.Enabled Then
            flashTimer.Stop()
        End If
        MessageTextBox.ForeColor = Color.Black
        If isQuestion = True Then
        Else
            If flashText Then
                flashTimer.Start()
                MessageTextBox.Text = inMsg
            Else
                MessageTextBox.Text = inMsg
            End If

        End If

    End Sub

    ''' <summary>
    ''' This two-argument overload uses the second message box and its own timer, so calls with one
    ''' Boolean, like the link handlers, report there. Refresh repaints at once so the text shows
    ''' even while the UI thread stays busy.
    ''' </summary>
    Public Sub displayMessage(inMsg As String, flashText As Boolean)
        If flashTimer2.Enabled Then
            flashTimer2.Stop()
        End If
        MessageTextBox2.ForeColor = Color.Black
        If flashText Then
            flashTimer2.Start()
            MessageTextBox2.Text = inMsg
        Else
            MessageTextBox2.Text = inMsg
        End If
        MessageTextBox2.Refresh()
    End Sub

    ''' <summary>
    ''' Each tick swaps black and dark olive green, so the text blinks until the next displayMessage
    ''' stops the timer.
    ''' </summary>
    Private Sub FlashTimer2_Tick(sender As Object, e As EventArgs) Handles flashTimer2.Tick
        If MessageTextBox2.ForeColor = Color.Black Then
            MessageTextBox2.ForeColor = Color.DarkOliveGreen
        Else
            MessageTextBox2.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Same blink for the first message box, driven by flashTimer.
    ''' </summary>
    Private Sub FlashTimer_Tick(sender As Object, e As EventArgs) Handles flashTimer.Tick
        If MessageTextBox.ForeColor = Color.Black Then
            MessageTextBox.ForeColor = Color.DarkOliveGreen
        Else
            MessageTextBox.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' When prepareRemoveMod holds a plan index, a change to the header list means the edit went
    ''' back to the original value, so that plan entry is dropped. Resetting it to -1 keeps later
    ''' changes from removing another entry.
    ''' </summary>
    Private Sub HeaderValsOLV1_ItemsChanged(sender As Object, e As ItemsChangedEventArgs) Handles HeaderValsOLV1.ItemsChanged
        If prepareRemoveMod >= 0 Then
            displayMessage("This latest change reverts back to original value. Update Plan Entry was removed.", False, False)
            removeMod(prepareRemoveMod)
            prepareRemoveMod = -1
        End If
    End Sub
End Class
