' Applies a queued list of header edits to one file's in-memory record array, then writes the
' rebuilt header and the data buffer back to disk. UpdateCurrentheader walks ModList and inserts,
' updates, replaces or deletes entries in the shared updateHeader array. It keeps
' fd(fileIndex).linesRead, NewHeaderCount and headerSize in step and calls formatline to rebuild
' each touched line. saveUpdatedFile then serialises those lines through HeaderToByteArray, so
' RawHeaderLine must already be current. lastRunStats counters feed the progress timer while
' Saving is set. Option Compare Text makes string comparisons case-insensitive, so "input" also
' matches "Input" below.
Option Compare Text

Imports System.IO
Imports Microsoft.WindowsAPICodePack
Imports Microsoft.WindowsAPICodePack.Dialogs
Imports System.Text
Imports System.Threading
Imports BrightIdeasSoftware
Imports Microsoft.WindowsAPICodePack.Shell
Imports System.Security.Permissions

Imports Microsoft.Win32


Partial Public Class Form1
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Applies every entry of ModList (0 to modCount - 1) in order to the header of one file, so a
    ''' later entry sees the effect of earlier ones. Each successful change sets wasModified and
    ''' bumps both the per-file and run-wide counters. After the loop, the last counted slot is
    ''' rewritten as the END card. An exception stops the remaining entries, leaves the edits made
    ''' so far in place and skips the file-level statistics.
    ''' </summary>
    Private Sub UpdateCurrentheader(ByVal fileIndex As Integer)

        Dim RecIndex As Short = 0
        Dim FieldPosition As Short = 0
        Dim FieldLength As Short = 0
        Dim newEndPosition As Short = 0
        Dim foundIndex As Integer = -1
        Dim priorRecord As String = ""
        Dim postRecord As String = ""

        Try

            For y As Long = 0 To modCount - 1
                ' Built before the branch so the log shows the new keyword, assignment, value and
                ' comment even for Replace, which logs no prior text.
                postRecord = ModList(y).keyWord & ModList(y).newAssignment & ModList(y).newData & ModList(y).newComment
                ' A library entry only adds the keyword when the header does not already hold it;
                ' if it is found, nothing happens for this entry.
                If ModList(y).ModType = ISCurrentlyTypes.fromLibrary Then
                    'This is an Insert of this Keyword and Data value
                    foundIndex = findInFileHeader(ModList(y).keyWord, 1, ModList(y).keyWord)
                    If foundIndex < 0 Then
                        'Didn't find it on File Header must insert new record

                        'Check if New Header Space is sufficient
                        Dim freeSlots As Long
                        ' Each 2880-byte header block holds 36 records of 80 characters. For
                        ' example, 2 blocks give 72 slots, and with 72 lines read freeSlots is 0, so
                        ' one block is added before inserting.
                        freeSlots = (fd(fileIndex).NewHeaderCount * 36) - fd(fileIndex).linesRead
                        ' ReDim Preserve with upper bound NewHeaderCount * 36 gives one more
                        ' element than the slot count, so the shifting loops below can read index
                        ' linesRead.
                        If freeSlots < 1 Then
                            'need to expand header
                            fd(fileIndex).NewHeaderCount += 1
                            fd(fileIndex).headerSize += HeaderSize
                            ReDim Preserve updateHeader((fd(fileIndex).NewHeaderCount * 36))
                            updateLog("Header Expanded to " & fd(fileIndex).headerSize, 0)
                        End If

                        'insert new record here
                        updateHeader(fd(fileIndex).linesRead - 1).CardName = ModList(y).keyWord
                        updateHeader(fd(fileIndex).linesRead - 1).CardAssignment = ModList(y).newAssignment
                        updateHeader(fd(fileIndex).linesRead - 1).CardValue = ModList(y).newData
                        updateHeader(fd(fileIndex).linesRead - 1).CardComment = ModList(y).newComment
                        updateHeader(fd(fileIndex).linesRead - 1).RawHeaderLine = formatline(fd(fileIndex).linesRead - 1)
                        updateHeader(fd(fileIndex).linesRead - 1).CompressedHeaderLine = LTrim(RTrim(ModList(y).keyWord & ModList(y).newData & ModList(y).newComment))
                        fd(fileIndex).addCount += 1
                        fd(fileIndex).linesRead += 1
                        fd(fileIndex).wasModified = True
                        lastRunStats.RecordsInserted += 1
                        lastRunStats.totalUpdatesApplied += 1
                        updateLog("Inserted: " & postRecord, 0)

                    End If
                ElseIf ModList(y).ModType = ISCurrentlyTypes.fromHeader Then
                    'This is "Update"
                    foundIndex = findMatchInFileHeader(y, 1, fd(fileIndex).linesRead)
                    ' A negative index means no matching record, and the entry is skipped silently
                    ' without logging.
                    If foundIndex >= 0 Then
                        'found a record to Update
                        priorRecord = updateHeader(foundIndex).RawHeaderLine
                        updateHeader(foundIndex).CardAssignment = ModList(y).newAssignment
                        updateHeader(foundIndex).CardValue = ModList(y).newData
                        updateHeader(foundIndex).CardComment = ModList(y).newComment
                        ' formatline reads the fields just assigned, so it must run after them.
                        updateHeader(foundIndex).RawHeaderLine = formatline(foundIndex)
                        updateHeader(foundIndex).CompressedHeaderLine = LTrim(RTrim(ModList(y).keyWord & ModList(y).newData & ModList(y).newComment))
                        fd(fileIndex).updateCount += 1
                        fd(fileIndex).wasModified = True
                        lastRunStats.RecordsUpdated += 1
                        lastRunStats.totalUpdatesApplied += 1
                        updateLog("Updated : " & priorRecord, 0)
                        updateLog("   With : " & postRecord, 0)
                    End If
                ElseIf ModList(y).ModType = ISCurrentlyTypes.fromAny Then
                    'This is "Replace"
                    foundIndex = findInFileHeader(ModList(y).keyWord, 1, ModList(y).keyWord)
                    ' Replace acts only on the first record findInFileHeader returns for the
                    ' keyword; later duplicates are left as they were.
                    If foundIndex >= 0 Then
                        'found a record to Replace
                        'note: Count the Replace
                        fd(fileIndex).replaceCount += 1
                        updateHeader(foundIndex).CardAssignment = ModList(y).newAssignment
                        updateHeader(foundIndex).CardValue = ModList(y).newData
                        updateHeader(foundIndex).CardComment = ModList(y).newComment
                        updateHeader(foundIndex).RawHeaderLine = formatline(foundIndex)
                        updateHeader(foundIndex).CompressedHeaderLine = LTrim(RTrim(ModList(y).keyWord & ModList(y).newData & ModList(y).newComment))
                        fd(fileIndex).wasModified = True
                        lastRunStats.RecordsReplaced += 1
                        lastRunStats.totalUpdatesApplied += 1
                        updateLog("Replaced: " & postRecord, 0)
                    End If
                ElseIf ModList(y).ModType = ISCurrentlyTypes.isDeletingSpecificRecord Then
                    foundIndex = findMatchInFileHeader(y, 1, fd(fileIndex).linesRead)
                    ' Unlike the keyword search used by Replace, this uses findMatchInFileHeader
                    ' with the ModList index, so the whole entry is passed in to choose the
                    ' record.
                    If foundIndex >= 0 Then
                        'found a record to Delete
                        priorRecord = updateHeader(foundIndex).RawHeaderLine
                        'Close the Gap in the rows
                        For q As Long = foundIndex To fd(fileIndex).linesRead - 1
                            ' Each later record moves down one slot, so the END card moves with
                            ' them and stays at linesRead - 1 after the decrement.
                            updateHeader(q) = updateHeader(q + 1)
                        Next
                        fd(fileIndex).deleteCount += 1
                        fd(fileIndex).linesRead -= 1
                        ' Only the vacated tail slot is cleared, and its CardName is not cleared.
                        ' The after-loop END write overwrites the slot below it.
                        updateHeader(fd(fileIndex).linesRead).CardAssignment = Nothing
                        updateHeader(fd(fileIndex).linesRead).CardValue = Nothing
                        updateHeader(fd(fileIndex).linesRead).CardComment = Nothing
                        updateHeader(fd(fileIndex).linesRead).RawHeaderLine = Nothing
                        fd(fileIndex).wasModified = True
                        lastRunStats.RecordsDeleted += 1
                        lastRunStats.totalUpdatesApplied += 1
                        ' Shrink once the records fit in one block fewer. With 3 blocks and 72
                        ' lines, blocksUsed is 2.0, so the header drops to 2 blocks. At 73 lines
                        ' blocksUsed is about 2.03 and it stays at 3. Only one block is removed per
                        ' delete.
                        Dim blocksUsed As Double = fd(fileIndex).linesRead / 36
                        'Test here if we can shrink the Header
                        If blocksUsed <= fd(fileIndex).NewHeaderCount - 1 Then
                            'Header can be shrunk
                            fd(fileIndex).NewHeaderCount -= 1
                            ' Shrinks by one block, and ReDim Preserve drops the entries beyond
                            ' the new upper bound.
                            fd(fileIndex).headerSize -= HeaderSize
                            ReDim Preserve updateHeader((fd(fileIndex).NewHeaderCount * 36))
                            updateLog("Header Contracted to " & fd(fileIndex).headerSize, 0)
                        End If

                        updateLog("Deleted : " & priorRecord, 0)
                    End If
                ElseIf ModList(y).ModType = ISCurrentlyTypes.IsDeletingAllKeyword Then
                    ' Every record found for the keyword is removed for this entry. The block
                    ' count is not reduced here.
                    foundIndex = findInFileHeader(ModList(y).keyWord, 1, ModList(y).keyWord)
                    ' The search is repeated after each removal because the rows have shifted. The
                    ' loop ends when no record with the keyword remains, and an absent keyword
                    ' does nothing.
                    While foundIndex >= 0
                        'found a record to Delete
                        priorRecord = updateHeader(foundIndex).RawHeaderLine
                        'Close the Gap in the rows
                        For q As Long = foundIndex To fd(fileIndex).linesRead - 1
                            updateHeader(q) = updateHeader(q + 1)
                        Next
                        fd(fileIndex).deleteCount += 1
                        fd(fileIndex).linesRead -= 1
                        updateHeader(fd(fileIndex).linesRead).CardAssignment = Nothing
                        updateHeader(fd(fileIndex).linesRead).CardValue = Nothing
                        updateHeader(fd(fileIndex).linesRead).CardComment = Nothing
                        updateHeader(fd(fileIndex).linesRead).RawHeaderLine = Nothing
                        fd(fileIndex).wasModified = True
                        lastRunStats.RecordsDeleted += 1
                        lastRunStats.totalUpdatesApplied += 1
                        updateLog("Deleted : " & priorRecord, 0)
                        foundIndex = findInFileHeader(ModList(y).keyWord, 1, ModList(y).keyWord)
                    End While
                End If
            Next

            'Add the closing END record as the last card
            updateHeader(fd(fileIndex).linesRead - 1).CardName = "END"
            updateHeader(fd(fileIndex).linesRead - 1).CardAssignment = ""
            updateHeader(fd(fileIndex).linesRead - 1).CardValue = ""
            updateHeader(fd(fileIndex).linesRead - 1).CardComment = ""
            updateHeader(fd(fileIndex).linesRead - 1).RawHeaderLine = formatline(fd(fileIndex).linesRead - 1)

            ' Counted once per call. Whether this file counts as modified or skipped depends only
            ' on whether some entry changed it.
            If fd(fileIndex).wasModified = True Then
                lastRunStats.filesModified += 1
            Else
                lastRunStats.filesSkipped += 1
            End If


        Catch ex As Exception
            displayMessage("Update Exception " & ex.Message, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' Builds one header line from the record at inIndex using fixed column widths: name 8,
    ''' assignment 2, value 20 and comment 50, which totals 80. Padding only lengthens text. A field
    ''' longer than its width is not cut, so the line can exceed 80 characters. The result is also
    ''' left in the form-level fields CardName, CardAssignment, CardValue, CardComment and
    ''' HeaderLine.
    ''' </summary>
    Private Function formatline(ByVal inIndex As Integer) As String

        'format the keyword, values, Assignments and comments
        'note: must follow the FITS standard for column spacing

        CardName = LTrim(RTrim(updateHeader(inIndex).CardName)).PadRight(8)
        CardAssignment = LTrim(RTrim(updateHeader(inIndex).CardAssignment)).PadRight(2)
        ' Only trailing spaces are trimmed from the comment, so leading spacing the user typed is
        ' kept.
        CardComment = RTrim(updateHeader(inIndex).CardComment).PadRight(50)


        Dim libraryIndex As Integer
        ' The name is looked up already padded to 8 characters.
        libraryIndex = findKeywordInLibrary(CardName)
        ' Index 0 is treated like "not found", and both fall through to left-justified values.
        If libraryIndex > 0 Then
            If fdt(libraryIndex).FDatatype = FITSdataType.isString Or
                    fdt(libraryIndex).FDatatype = FITSdataType.isDate Or
                    fdt(libraryIndex).FDatatype = FITSdataType.isDateTime Or
                    fdt(libraryIndex).FDatatype = FITSdataType.isUnknown Then
                CardValue = LTrim(RTrim(updateHeader(inIndex).CardValue)).PadRight(20)
            Else
                ' Numeric and other non-text types are right-justified. For example, the value "2"
                ' becomes nineteen spaces then "2", ending in the last column of the value field.
                CardValue = LTrim(RTrim(updateHeader(inIndex).CardValue)).PadLeft(20)
            End If
        Else
            CardValue = LTrim(RTrim(updateHeader(inIndex).CardValue)).PadRight(20)
        End If

        HeaderLine = CardName & CardAssignment & CardValue & CardComment
        Return HeaderLine

    End Function

    ''' <summary>
    ''' Writes the header bytes followed by dataSize bytes of updateData to a timestamped temporary
    ''' file beside the target. The target is replaced only when the new file's length equals
    ''' headerSize + dataSize. If the lengths differ, the temporary file is deleted and the existing
    ''' file is left as it was. If the temporary file is missing after writing, nothing further
    ''' happens.
    ''' </summary>
    Private Sub saveUpdatedFile(ByVal inFDIndex As Integer)


        Dim inFilename As String = fd(inFDIndex).fullFileName
        'Build the output filename
        Dim sfnOut As String = TBFolderOut.Text & fd(inFDIndex).fileName
        Dim testLength As UInteger = fd(inFDIndex).headerSize + fd(inFDIndex).dataSize
        Dim revisedSize As UInteger = 0

        Try
            'Operations Here
            'Special Case of New File
            If TBFolderOut.Text = "Input" Then
                ' The special folder value "Input" makes the save overwrite the source file
                ' itself.
                sfnOut = fd(inFDIndex).fullFileName
            End If

            'Save as a new updated file

            Dim ISOtimestamp As String = Now.ToString("yyyyMMddHHmmssff")
            Dim newFileName As String = sfnOut & "." & ISOtimestamp
            Dim enc As New UTF8Encoding 'Converts strings to Unicode Text format
            Dim buffer As Byte() = HeaderToByteArray(inFDIndex)
            ' Exactly headerSize bytes are written, which includes the space-filled slots after
            ' the last record.
            Dim bytesToWrite As Integer = fd(inFDIndex).headerSize
            Using fsDest = New FileStream(newFileName, FileMode.Create, FileAccess.Write)
                fsDest.Write(buffer, 0, bytesToWrite)
                bytesToWrite = fd(inFDIndex).dataSize
                fsDest.Write(updateData, 0, bytesToWrite)
            End Using

            If System.IO.File.Exists(newFileName) Then
                Dim fileinfo As FileInfo = New FileInfo(newFileName)
                revisedSize = fileinfo.Length

                ' Both sides are UInteger, so testLength is the header plus data byte count
                ' computed before writing.
                If testLength = revisedSize Then
                    'Expected result are equal, now safe to replace existing file
                    If System.IO.File.Exists(sfnOut) Then System.IO.File.Delete(sfnOut)
                    System.IO.File.Move(newFileName, sfnOut)
                    fd(inFDIndex).fileSaved = True
                Else
                    displayMessage("New file write check failed. Update aborted. Original file retained.", False, False)
                    System.IO.File.Delete(newFileName)
                    lastRunStats.ProcessErrorCount += 1
                    lastRunStats.SystemErrorCount += 1
                    lastRunStats.FileErrorCount += 1
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Unknown Error: " & ex.Message, "TORDAREX - Save", MessageBoxButtons.OK)
            lastRunStats.SystemErrorCount += 1
        End Try

    End Sub

    ''' <summary>
    ''' Starts the timer that mirrors lastRunStats into the form's counters.
    ''' </summary>
    Public Sub SetProgressTimer()

        progressTimer.Enabled = True

    End Sub


    ''' <summary>
    ''' While Saving is true each tick copies the nine run counters into their text boxes. The first
    ''' tick after Saving becomes false turns the timer off, so it must be restarted through
    ''' SetProgressTimer.
    ''' </summary>
    Private Sub progressTimer_tick(sender As Object, e As EventArgs) Handles progressTimer.Tick

        If Saving = True Then
            ProcRecordDeletesTB.Text = lastRunStats.RecordsDeleted.ToString()
            ProcUpdatesTB.Text = lastRunStats.RecordsUpdated.ToString()
            ProcReplaceOutTB.Text = lastRunStats.RecordsReplaced.ToString()
            ProcInsertsTB.Text = lastRunStats.RecordsInserted.ToString()
            ProcNewFilesTB.Text = lastRunStats.filesNew.ToString()
            ProcFilesReplacedTB.Text = lastRunStats.filesOverwritten.ToString()
            ProcFilesUnchangedTB.Text = lastRunStats.filesSkipped.ToString()
            ProcFilesUpdatedTB.Text = lastRunStats.filesModified.ToString()
            ProcFilesSavedTB.Text = lastRunStats.filesSaved.ToString()
        Else
            progressTimer.Enabled = False

        End If
        ' Pumps pending window messages so the updated text boxes repaint during long work on the
        ' UI thread.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Packs each formatted header line into one array at offset y * HeaderLineSize, copying
    ''' HeaderLineSize bytes per line. Non-ASCII characters take more than one UTF-8 byte, which
    ''' shifts the line content relative to the fixed copy length.
    ''' </summary>
    Function HeaderToByteArray(ByVal fdIndex As Integer) As Byte()

        Dim enc As New UTF8Encoding
        Dim strLine As String
        Dim bytesLine() As Byte = New Byte(80) {}    '1 header line = 80 chars
        ' Sized to the full header, so linesRead * 80 must not exceed headerSize. Slots after the
        ' last record stay as spaces, as a FITS header block is filled.
        Dim bytesHdr() As Byte = Enumerable.Repeat(CByte(32), fd(fdIndex).headerSize).ToArray()

        'Concatenate each header line into one long byte array

        For y As Integer = 0 To fd(fdIndex).linesRead - 1
            strLine = updateHeader(y).RawHeaderLine
            ' GetBytes returns a new array, so the 81-byte allocation above is never used for
            ' copying.
            bytesLine = enc.GetBytes(strLine)
            Buffer.BlockCopy(bytesLine, 0, bytesHdr, y * HeaderLineSize, HeaderLineSize)
        Next

        Return bytesHdr

    End Function

    ''' <summary>
    ''' Decodes bytes as UTF-8; the inverse of StrToByteArray.
    ''' </summary>
    Shared Function ByteArrayToStr(ByVal byt As Byte()) As String

        Dim enc As New UTF8Encoding
        Return enc.GetString(byt)

    End Function

    Shared Function StrToByteArray(ByVal str As String) As Byte()
        Dim enc As New UTF8Encoding
        Return enc.GetBytes(str)

    End Function

    ''' <summary>
    ''' Reads the whole source into one array sized to its length and writes it to outFile, creating
    ''' or truncating that file. The read loop handles Read returning fewer bytes than asked. If the
    ''' stream ends early, the unread tail of the array stays zero and is still written, because the
    ''' write uses bytes.Length.
    ''' </summary>
    Private Sub CopyCompleteFile(ByVal infile As String, ByVal outFile As String)

        Using fsSource = New FileStream(infile, FileMode.Open, FileAccess.Read)

            Dim bytes As Byte() = New Byte(fsSource.Length - 1) {}
            Dim numBytesToRead As Integer = fsSource.Length
            Dim numBytesRead = 0

            While (numBytesToRead > 0)
                ' Read may return anything from 0 to numBytesToRead.
                Dim n As Integer = fsSource.Read(bytes, numBytesRead, numBytesToRead)
                ' The end of the file is reached.
                If n = 0 Then
                    Exit While
                Else
                    numBytesRead += n
                    numBytesToRead -= n
                End If

            End While

            numBytesToRead = bytes.Length
            Using fsDest = New FileStream(outFile, FileMode.Create, FileAccess.Write)
                fsDest.Write(bytes, 0, numBytesToRead)
            End Using

        End Using

    End Sub

End Class
