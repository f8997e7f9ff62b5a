Option Compare Text
Option Explicit On
Imports Microsoft.Win32

Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Threading
Imports BrightIdeasSoftware

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Flags and Counters
    'Structures of data
    'Displays

    Private Function findMatchInFileHeader(ByVal modListPtr As Integer, ByVal whichOne As Integer, ByVal UpdateCount As Integer) As Integer
        'Searches the original file header or the update header for the raw header line of a modification.
        'Returns the index of the matching line or -1 when not found.
        findMatchInFileHeader = -1
        ' modListPtr must be a valid index into ModList. Anything else raises an error, which the
        ' handler below turns into a message box and a result of -1.
        Dim targetLine As String = ModList(modListPtr).RawHeaderLine
        Try
            If whichOne = 0 Then 'looking in original header
                For I As Integer = 0 To singleFileHeader.Count - 1
                    ' Name, value and comment are joined and then trimmed, so the stored
                    ' RawHeaderLine must be built the same way to compare equal. The comparison
                    ' ignores case.
                    Dim headerLine As String = LTrim(RTrim(singleFileHeader(I).CardName & singleFileHeader(I).CardValue & singleFileHeader(I).CardComment))
                    If StrComp(targetLine, headerLine, CompareMethod.Text) = 0 Then
                        findMatchInFileHeader = I
                        Exit For
                    End If
                Next
            Else 'looking in new update file
                For I As Integer = 0 To UpdateCount - 1
                    Dim headerLine As String = updateHeader(I).RawHeaderLine
                    ' Update entries end at the first one with no CardName. Later slots are not
                    ' searched even when UpdateCount is larger.
                    If updateHeader(I).CardName Is Nothing Then Exit For
                    If StrComp(targetLine, headerLine, CompareMethod.Text) = 0 Then
                        findMatchInFileHeader = I
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Unknown Error: " & ex.Message, "TORDAREX - Search header for update", MessageBoxButtons.OK)
            findMatchInFileHeader = -1
        End Try
    End Function
    Private Function findKeywordDefinition(ByVal inKeyword As String) As Integer
        'Searches for definition of the keyword
        findKeywordDefinition = -1
        Try
            inKeyword = LTrim(RTrim(inKeyword))
            ' Unlike findInLibraryList, this search starts at entry 0 and is not bounded by any
            ' combo count. The first case-insensitive match wins.
            For I As Integer = 0 To fdt.Length - 1
                If StrComp(fdt(I).CardName, inKeyword, CompareMethod.Text) = 0 Then
                    findKeywordDefinition = I
                    Exit For
                End If
            Next
        Catch ex As Exception
            findKeywordDefinition = -1
        End Try
    End Function
    Private Function findKeywordInLibrary(ByVal inKeyword As String) As Integer
        'Searches for definition of the keyword
        findKeywordInLibrary = -1
        Try
            inKeyword = LTrim(RTrim(inKeyword))
            ' Same search as findKeywordDefinition. It scans all of fdt from index 0.
            For I As Integer = 0 To fdt.Length - 1
                If StrComp(fdt(I).CardName, inKeyword, CompareMethod.Text) = 0 Then
                    findKeywordInLibrary = I
                    Exit For
                End If
            Next
        Catch ex As Exception
            findKeywordInLibrary = -1
        End Try
    End Function
    Private Function findInPropertyList(ByVal inKeyword As String, ByVal firstKeyword As String, ByRef recurseLevel As Integer) As Integer
        'finds the inKeyword in the Keyword mapping list
        findInPropertyList = -1
        Dim propertyKeyword As String = Nothing
        Dim originalKeyword As String = inKeyword
        ' An empty keyword falls back to firstKeyword. It is still compared against firstKeyword
        ' below as the original empty value.
        If inKeyword = "" Then
            inKeyword = firstKeyword
        End If
        Try
            inKeyword = LTrim(RTrim(inKeyword))
            If Not String.IsNullOrEmpty(inKeyword) Then
                ' The bound comes from the combo but the index goes into PropertyMappings, so both
                ' must hold the same entries in the same order. Entry 0 is the blank one.
                For I As Integer = 1 To NewKeywordPropertyCombo.Items.Count - 1 'First Keyword is blank to allow no match
                    propertyKeyword = PropertyMappings(I).Keyword
                    propertyKeyword = LTrim(RTrim(propertyKeyword))
                    If StrComp(propertyKeyword, inKeyword, CompareMethod.Text) = 0 Then
                        findInPropertyList = I
                        Exit For
                    End If
                Next
                ' SAME_AS is followed only when no direct match was found, recurseLevel is not
                ' negative, and the keyword asked for differs from firstKeyword. A chain that
                ' leads back to firstKeyword stops there, and one with more hops than the library
                ' has entries, which can only be a loop, stops too.
                If findInPropertyList < 0 And recurseLevel >= 0 And recurseLevel < fdt.Length And originalKeyword <> firstKeyword Then
                    Dim libraryIndex As Integer
                    libraryIndex = findKeywordInLibrary(inKeyword) ' Sets up default SAME_AS information
                    ' Library entry 0 is never treated as found, which matches the blank first
                    ' entry in the combos.
                    If libraryIndex > 0 Then ' Keyword found entry in LIBRARY
                        ' Does it have a SAME_AS entry to inherit metadata
                        Dim sameAs As String = LTrim(RTrim(fdt(libraryIndex).SameAs))
                        If Not String.IsNullOrEmpty(sameAs) Then ' This one definitely has a SAME_AS entry
                            ' recurseLevel is ByRef, so the caller gets back the number of SAME_AS
                            ' hops taken.
                            recurseLevel = recurseLevel + 1
                            ' The SAME_AS name becomes the new keyword and firstKeyword is passed
                            ' through unchanged. The result is the mapping index of the keyword it
                            ' inherits from, or -1.
                            findInPropertyList = findInPropertyList(sameAs, firstKeyword, recurseLevel)
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            findInPropertyList = -1
        End Try
    End Function
    Private Function findInLibraryList(ByVal inKeyword As String) As Integer
        'finds the Keyword in the LIBRARY
        findInLibraryList = -1
        Dim libraryKeyword As String = Nothing

        Try
            inKeyword = LTrim(RTrim(inKeyword))
            If Not String.IsNullOrEmpty(inKeyword) Then
                ' Same pairing rule as findInPropertyList: the combo count bounds the loop and the
                ' index goes into fdt.
                For I As Integer = 1 To NewLibKeywordCombo.Items.Count - 1 'First Keyword is blank to allow no match
                    libraryKeyword = LTrim(RTrim(fdt(I).CardName))
                    If StrComp(libraryKeyword, inKeyword, CompareMethod.Text) = 0 Then
                        findInLibraryList = I
                        Exit For
                    End If
                Next

            End If
        Catch ex As Exception
            findInLibraryList = -1
        End Try
    End Function
    Private Sub PrimeRunStats()
        'pre-run cleanup
        'Reset Counts
        'Reset captured errors
        ViewTab.SelectTab(RunStatsTab)
        LogLB.Items.Clear()
        F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Preparing to apply update plan to selected files.", True, False)
        F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Reset State ", True, False)
        lastRunStats.currentFile = 0
        lastRunStats.filesChecked = 0
        lastRunStats.filesNew = 0
        lastRunStats.filesOverwritten = 0
        lastRunStats.filesSaved = 0
        ' Taken from the checked items at the start. saveImages loops over the same checked set.
        lastRunStats.filesSelected = FileListOLV.CheckedItems.Count
        lastRunStats.RecordsDeleted = 0
        lastRunStats.RecordsInserted = 0
        lastRunStats.RecordsUpdated = 0
        lastRunStats.RecordsReplaced = 0
        lastRunStats.filesModified = 0
        lastRunStats.ProcessErrorCount = 0
        lastRunStats.FileErrorCount = 0
        lastRunStats.SystemErrorCount = 0
        lastRunStats.filesSkipped = 0
        lastRunStats.totalUpdatesApplied = 0
        LogLoadedCB.CheckState = CheckState.Unchecked
        ' reset file details
        For I As Integer = 0 To FileListOLV.Items.Count - 1
            fd(I).addCount = 0
            fd(I).deleteCount = 0
            fd(I).fileSaved = False
            fd(I).updateCount = 0
            fd(I).UpdateError = Nothing
            fd(I).wasModified = False
            fd(I).replaceCount = 0
        Next
        ' Set to append files
        If loadSavedCB.CheckState = CheckState.Checked And AppendFilesChk.CheckState = CheckState.Unchecked Then AppendFilesChk.CheckState = CheckState.Checked
        F4W2Log.RefreshRunStats(lastRunStats)
    End Sub
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' modCount of zero means there is no update plan, so nothing is attempted.
        If modCount > 0 Then 'do we have a plan?
            'Are there any files selected to work on?
            If FileListOLV.CheckedItems.Count > 0 Then
                PrimeRunStats() 'reset counters and prepare log
                Saving = True
                saveButtons(Saving)
                ' Cleared before each run. Otherwise one Cancel would stop every later run.
                AbortAll = False
                saveImages() 'all the hard work is here in this method.
                ' Reloaded files reflect only a run that was not aborted.
                If ((loadSavedCB.CheckState = CheckState.Checked) And (AbortAll = False)) Then
                    If TBFolderIn.Text = TBFolderOut.Text Or TBFolderOut.Text = "Input" Then
                        MessageTextBox.Text = "File processing complete. Processed files reloaded."
                    Else : MessageTextBox.Text = "File processing complete. Processed files are loaded."
                    End If
                Else
                    If TBFolderIn.Text = TBFolderOut.Text Or TBFolderOut.Text = "Input" Then
                        MessageTextBox.Text = "File processing complete. Processed files reloaded."
                    Else : MessageTextBox.Text = "File processing complete. Unchanged files remain loaded. Processed files not loaded."
                    End If
                End If
                If AbortAll = False Then F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Update Run Complete", True, False)
                F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "--------------------------------------------", True, False)
                Saving = False
                saveButtons(Saving)
                ' Log is saved after the buttons are restored, including after an abort.
                If saveLogCB.CheckState = CheckState.Checked Then SaveLogFile(0)
                If FileListOLV.CheckedIndices.Count > 0 Then FileListOLV.SelectedIndex = FileListOLV.CheckedIndices(0)
            Else ' no files flagged for save
                displayMessage("Target images must be selected for save. Check the box for each File to process.", False, True)
            End If
        Else 'no changes found in the header
            displayMessage("Update plan has no entries. Add entries from the Editor on the 'Header Entries' Tab", False, True)
        End If
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Public Sub saveButtons(ByVal Saving As Boolean)
        ' Sets visibility and enable states depend on Saving Flag
        If Saving Then
            SaveButton.Visible = False
            SaveButton.Enabled = False
            CancelBut.Enabled = True
            CancelBut.Location = SaveButton.Location
            CancelBut.Visible = True
        Else
            SaveButton.Visible = True
            SaveButton.Enabled = True
            CancelBut.Enabled = False
            CancelBut.Visible = False
        End If
        RunStatsTab.Update()
    End Sub

    Private Sub CancelBut_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBut.Click
        SetText("Cancel Pressed. Stopping when ready...")
        AbortAll = True
    End Sub
    Public Sub SetText(ByVal [text] As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.MessageTextBox.InvokeRequired = True Then
            Dim d As New SetTextCallback(AddressOf SetText)
            Me.Invoke(d, New Object() {[text]})
        Else
            Me.MessageTextBox.Text = [text]
        End If
    End Sub
    Public Sub saveImages()
        'Loops through all selected files, applies the update plan to each one and saves the result
        Dim fileCount As Integer = FileListOLV.CheckedItems.Count 'loop counter - Exit when all files are processed
        Dim markProcessed As Boolean = True 'Set True when there is some data processed
        Dim SaveOverSource As Boolean = False 'set True when user selectes the Output Folder same as the Input folder and hit SAVE ALL
        'Open, modify and save each file.
        F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Preparing : " & lastRunStats.filesSelected & " files for a possible " & modCount & " updates", True, False)
        For J As Integer = 0 To fileCount - 1
            Try
                If Not (AbortAll) Then
                    markProcessed = True
                    SaveOverSource = False
                    lastRunStats.currentFile = J
                    ' CheckedIndices(J) is the index into fd. fd must follow the same order as the
                    ' list items.
                    Dim FileDetailsIndex As Integer = FileListOLV.CheckedIndices(J)
                    Dim OutputFileWasOverwritten As Boolean = False
                    'Re-verify the output file path in the event that we have appended files or it changed
                    F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Source File Check : ", True, False)
                    FileListOLV.SelectedItem = FileListOLV.CheckedItems(J)
                    FileListOLV.SelectedItem.EnsureVisible()
                    ' saveImages runs on the UI thread. Pumping messages here is what lets a
                    ' Cancel click set AbortAll, and AbortAll is only read at the start of the
                    ' next file, so the current file always finishes.
                    System.Windows.Forms.Application.DoEvents()
                    If File.Exists(fd(FileDetailsIndex).fullFileName) Then
                        F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, " - OK ", False, False)
                        F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Source: " & fd(FileDetailsIndex).fullFileName, True, False)
                        Dim OutputFile As String = TBFolderOut.Text & fd(FileDetailsIndex).fileName
                        ' Option Compare Text makes these "=" tests case-insensitive, so "input"
                        ' or "INPUT" also writes back over the source. The output path is plain
                        ' concatenation, so TBFolderOut.Text must end in a separator: "C:\out\" &
                        ' "m31.fits" gives "C:\out\m31.fits".
                        If TBFolderOut.Text = "Input" Or TBFolderOut.Text = TBFolderIn.Text Or fd(FileDetailsIndex).fullFileName.ToLower = OutputFile.ToLower Then
                            OutputFile = fd(FileDetailsIndex).fullFileName
                            SaveOverSource = True
                        End If
                        'Check the output Path/File. Does it already exist and is OverWrite on?
                        'Is output File = InputFile? If so, then use the input file to save to output file
                        F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Output Path Check : ", True, False)
                        If File.Exists(OutputFile) Then
                            If OverWriteCB.CheckState = CheckState.Checked Then 'File overwrite allowed
                                F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, " - OK ", False, False)
                                F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Target: " & OutputFile, True, False)
                                OutputFileWasOverwritten = True
                            Else ' NO Overwrite Allowed
                                Dim overWritePrompt As DialogResult
                                ' Only a file that is not the last one gets the Cancel (Abort All)
                                ' choice. The last or only file gets Yes/No.
                                If fileCount > 1 And J < fileCount - 1 Then ' Offer to abort all subsequent output files when more than one output file & not last one choosen
                                    overWritePrompt = MessageBox.Show("Output file exists. Overwrite is off.  Choose ... " & vbCrLf & " YES to Overwrite All " & vbCrLf & _
                                     "  NO to Skip this file and Continue " & vbCrLf & " Cancel to Abort All.", _
                                             "TORDAREX - File Overwrite Warning", MessageBoxButtons.YesNoCancel)
                                    F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, fd(FileDetailsIndex).fullFileName, True, False)
                                    F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Output file already exists but Overwrite is off. YES to Overwrite All, NO to Skip file, Cancel to Abort All." & fd(FileDetailsIndex).fullFileName, True, False)
                                Else
                                    overWritePrompt = MessageBox.Show("Output file exists. Overwrite is off. Select YES to Allow Overwrite or NO to skip file.", _
                                             "TORDAREX - File Overwrite Warning", MessageBoxButtons.YesNo)
                                    F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, fd(FileDetailsIndex).fullFileName, True, False)
                                    F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Output file exists. Overwrite is off. Select YES to Allow Overwrite, NO to Skip file, or Cancel to Abort All.", True, False)
                                End If
                                If overWritePrompt = DialogResult.No Then 'overwrite file not allowed and file skipping is selected
                                    F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, " - Skip File selected.", False, False)
                                    lastRunStats.filesSkipped += 1
                                    markProcessed = False
                                ElseIf overWritePrompt = DialogResult.Yes Then ' Overwrite ON - turn it on and continue processing
                                    ' Ticking the box makes every later file in this run overwrite
                                    ' without prompting.
                                    OverWriteCB.CheckState = CheckState.Checked
                                    F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, " - Overwrite turned On. ", False, False)
                                    F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Target: " & OutputFile, True, False)
                                    OutputFileWasOverwritten = True
                                ElseIf overWritePrompt = DialogResult.Cancel Then ' Cancel selected - abort all files selected
                                    lastRunStats.ProcessErrorCount += 1
                                    ' filesChecked does not yet count this file, so the current
                                    ' file is counted as skipped. Example: 5 files, Cancel on the
                                    ' third (filesChecked = 2) adds 3 to filesSkipped.
                                    lastRunStats.filesSkipped += fileCount - lastRunStats.filesChecked
                                    F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, " - Abort All selected.", False, False)
                                    markProcessed = False
                                    AbortAll = True 'Loop will fall through
                                End If
                            End If
                        Else
                            F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, " - New File", False, False)
                            F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Target: " & OutputFile, True, False)
                        End If

                        System.Windows.Forms.Application.DoEvents()
                        If markProcessed Then 'only true if source file is OK then we can continue
                            'First - select the input file and load in and parse to basic components. Place the in singleFileHeader structure
                            F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Loading : " & fd(FileDetailsIndex).fileName, True, False)
                            LoadValuesForUpdate(fd(FileDetailsIndex).fullFileName, FileDetailsIndex)
                            ' These sizes and counts are the ones LoadValuesForUpdate just filled
                            ' for this file.
                            F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "       File Size (Bytes): " & fd(FileDetailsIndex).fileSize & " = Header: " & fd(FileDetailsIndex).headerSize & " + Data: " & fd(FileDetailsIndex).dataSize, True, False)
                            F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "          Header Entries: " & fd(FileDetailsIndex).linesRead & " in " & fd(FileDetailsIndex).OldHeaderCount & " Blocks", True, False)
                            F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Scanning file for update plan matches... ", True, False)
                            'Process the file Updates
                            UpdateCurrentheader(FileDetailsIndex)
                            F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, " - OK.", False, False)
                            F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Applied Replace: " & fd(FileDetailsIndex).replaceCount & " Inserts: " & fd(FileDetailsIndex).addCount & " Updates: " & fd(FileDetailsIndex).updateCount & " Deletes: " & fd(FileDetailsIndex).deleteCount, True, False)
                            ' wasModified is reset for every file in PrimeRunStats, so it reflects
                            ' only this run's updates.
                            If fd(FileDetailsIndex).wasModified Then ' Did this image get any updates?
                                'Save it!
                                F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, " Saving : " & fd(FileDetailsIndex).fileName, True, False)
                                saveUpdatedFile(FileDetailsIndex) 'Save the updated file
                                ' Counts move only when saveUpdatedFile reports success in
                                ' fileSaved.
                                If fd(FileDetailsIndex).fileSaved Then 'Last Save operation worked
                                    lastRunStats.filesSaved += 1
                                    If OutputFileWasOverwritten Then
                                        lastRunStats.filesOverwritten += 1
                                    Else
                                        lastRunStats.filesNew += 1
                                    End If
                                End If
                            ElseIf (SaveAllCB.CheckState = CheckState.Checked And SaveOverSource = False) Then
                                'save original file because it is more efficient to clone the original versus creating a new file from scratch
                                F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Unchanged File Saved.", True, False)
                                ' Only reached when the output differs from the source, so
                                ' File.Copy never copies a file onto itself.
                                saveOriginalFile(FileDetailsIndex, OutputFile)
                                lastRunStats.filesSaved += 1
                                If OutputFileWasOverwritten Then
                                    lastRunStats.filesOverwritten += 1
                                Else
                                    lastRunStats.filesNew += 1
                                End If
                            ElseIf (SaveAllCB.CheckState = CheckState.Checked And SaveOverSource = True) Then
                                'Output file is the input file and nothing changed - nothing to save
                                F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Output File = Input File. Header unchanged. Not saved.", True, False)
                            End If
                        End If
                        ' Counted for every file that reaches this point, including skipped and
                        ' cancelled ones. The skip arithmetic above relies on that.
                        lastRunStats.filesChecked += 1
                    Else ' SOurce file disappeared or some unknown error
                        F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Unknown Error reading Input File. Cannot Continue. ", True, False)
                        AbortAll = True
                        lastRunStats.ProcessErrorCount += 1
                        ' Adds the files left, this one included, to the earlier skips. Example:
                        ' 5 files with 1 checked adds 4.
                        lastRunStats.filesSkipped += fileCount - lastRunStats.filesChecked
                    End If
                    F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "--------------------------------------------", True, False)
                End If
            Catch ex As Exception

                ' A failure in one file is reported and the loop goes on with the next file.
                MessageBox.Show("Unknown Error: " & ex.Message, "TORDAREX - Save", MessageBoxButtons.OK)
            End Try
        Next J


        If AbortAll Then ' aborted by user operation - cancel button and not by fatal error
            F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Update Run Stopped by you, before completion.", True, False)
        End If

        Saving = False

        'Process loading the modified files back in. This could be either the Input files or the newly minted Output files where input=output
        'Which ever files were saved that are different than the original input files should be loaded back in as a replacement set of data
        If loadSavedCB.CheckState = CheckState.Checked And AbortAll = False Then
            Try
                F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Loading updated files ", True, False)
                'Determine the "NEW" files that are different than those already loaded
                Dim savedFileToLoad As New System.Windows.Forms.ListBox
                Dim savedInFd As Integer
                Dim saveFilename As String
                Dim J As Integer
                Loading = True

                For J = 0 To fileCount - 1
                    savedInFd = FileListOLV.CheckedIndices(J)
                    saveFilename = TBFolderOut.Text & fd(savedInFd).fileName
                    ' Same "Input" rule as in the save loop. An output folder equal to the input
                    ' folder already yields the full source path here.
                    If TBFolderOut.Text = "Input" Then saveFilename = fd(savedInFd).fullFileName
                    'Already Loaded - just reload it if it has been updated and changed
                    If saveFilename = fd(savedInFd).fullFileName And File.Exists(saveFilename) And fd(savedInFd).fileSaved Then
                        F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Reloading " & fd(savedInFd).fullFileName, True, False)
                    ElseIf saveFilename <> fd(savedInFd).fullFileName And File.Exists(saveFilename) And fd(savedInFd).fileSaved Then
                        savedFileToLoad.Items.Add(saveFilename)
                    End If
                    System.Windows.Forms.Application.DoEvents()
                Next
                If savedFileToLoad.Items.Count > 0 Then
                    For J = 0 To savedFileToLoad.Items.Count - 1
                        F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Loading New file " & savedFileToLoad.Items(J).ToString, True, False)
                        ' Passing False for all but the last file holds back the re-sort until the
                        ' final file.
                        If J < savedFileToLoad.Items.Count - 1 Then 'Do not re-sort the display for every file - just settle down when last file is added
                            LoadOneFile(CType(savedFileToLoad.Items(J), String), False)
                        Else
                            LoadOneFile(CType(savedFileToLoad.Items(J), String))
                        End If
                    Next
                Else
                    ' Runs when no output went to a new path. It reloads fd(0), the first loaded
                    ' file, whether or not it was checked.
                    LoadOneFile(fd(0).fullFileName) 'Save in place. Just reload the first file, but go through it all

                End If
                F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "All files loaded ", True, False)
            Catch ex As Exception
                MessageBox.Show("Unknown Error: " & ex.Message, "TORDAREX - Reload", MessageBoxButtons.OK)
            End Try
        End If
        Loading = False
    End Sub
    Public Sub saveOriginalFile(ByVal inFDIndex As Integer, ByVal outputPath As String)
        'Copies the unmodified input file to the output path - overwrite is assumed.
        Try
            ' Overwrite is true, so the prompt in saveImages is the only check against replacing
            ' an existing output.
            File.Copy(fd(inFDIndex).fullFileName, outputPath, True)
            fd(inFDIndex).fileSaved = True
        Catch ex As Exception
            fd(inFDIndex).fileSaved = False
            ' A failed copy counts as both a file error and a system error.
            lastRunStats.FileErrorCount += 1
            lastRunStats.SystemErrorCount += 1
            F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Error Saving unmodified file. System Error was: ", True, False)
            F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, ex.Message, True, False)
        End Try
    End Sub
    Private Sub TestProgressBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Test Progress Started ", True, False)
        ViewTab.SelectTab(3)
        'Test scalability of progress reporting
        lastRunStats.filesSelected = 30000
        lastRunStats.filesModified = 0
        Saving = True
        F4W2Log.AddLogEntry(lastRunStats, LogF4W2Activity.LogTypes.isUser, "Test Progress Finished ", True, False)
    End Sub

End Class
