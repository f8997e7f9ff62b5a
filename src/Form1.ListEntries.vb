' Holds the records a FITS header editor passes between its parts: header cards split into fields,
' pending keyword edits with a status, header entries read from a file, planned updates with old
' and new values and comments, progress values, and the folders and files chosen for a run. Most
' of these classes have a copy constructor that rebuilds an entry through the other entry's
' properties. LogF4W2Activity keeps its own log, a growable array that starts overwriting from the
' front once it reaches its size limit. It also writes timestamped lines and run counters straight
' to the controls of the Form1 default instance. That is the same instance Program.Main hands to
' Application.Run, so the updates show on the running window.
Option Explicit On

Imports System
Imports System.Security.Cryptography
Imports System.Windows.Forms

Imports Microsoft.WindowsAPICodePack.Dialogs
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem

Partial Public Class Form1
    Inherits Form


#Region "Structures/enums records"
    ''' <summary>
    ''' One header card held both as raw and compressed text and as its separate parts. The 80, 8,
    ''' 2, 20 and 50 widths follow the FITS card layout, which is an 80-column card with an
    ''' 8-character keyword.
    ''' </summary>
    Public Structure UHeader
        ''' <summary>
        ''' VBFixedString only sets the field width for VB file functions such as FileGet and
        ''' FilePut; in memory these are ordinary strings of any length, so code that needs the
        ''' width must pad or trim them itself.
        ''' </summary>
        <VBFixedString(80)> Public RawHeaderLine As String
        <VBFixedString(80)> Public CompressedHeaderLine As String
        <VBFixedString(8)> Public CardName As String
        <VBFixedString(2)> Public CardAssignment As String
        <VBFixedString(20)> Public CardValue As String
        <VBFixedString(50)> Public CardComment As String
        Public FdataType As FITSdataType
        Public keywordComboIndex As Integer
        Public libraryIndex As Integer
    End Structure

    Public Structure editType
        Public editingColumn As Integer
        Public editWidth As Integer
    End Structure

    Public Enum editedValueStatus
        isMatching
        isChanged
        isPlanned
        isLocked
        isNew
        isNothing
    End Enum
#End Region

End Class

    ''' <summary>
    ''' One keyword edit with its value, comment, data type, status and library position. If built
    ''' from a keyword alone, the strings stay Nothing, LibraryIndex is 0, and the status is
    ''' isMatching, the enum's zero value.
    ''' </summary>
    Class EditEntry
        Private m_Keyword As String
        Private m_Assignment As String
        Private m_Status As Form1.editedValueStatus
        Private m_Comment As String
        Private m_Value As String
        Private m_datatype As Form1.FITSdataType
        Private m_LibraryIndex As Integer

        Public Sub New(ByVal eKeyword As String)
            m_Keyword = eKeyword
        End Sub

        Public Sub New(ByVal eKeyword As String, ByVal eAssignment As String,
                                                 ByVal eValue As String,
                                                 ByVal eComment As String,
                                                 ByVal eDataType As Form1.FITSdataType,
                                                 ByVal editedStatus As Form1.editedValueStatus,
                                                 ByVal LibraryIndex As Integer)
            m_Keyword = eKeyword
            m_Assignment = eAssignment
            m_Value = eValue
            m_Comment = eComment
            m_datatype = eDataType
            m_Status = editedStatus
            m_LibraryIndex = LibraryIndex
        End Sub

        ''' <summary>
        ''' Copies field by field through the other entry's properties; the two entries then share
        ''' string references, which is harmless because .NET strings are immutable.
        ''' </summary>
        Public Sub New(ByVal other As EditEntry)
            m_Keyword = other.eKeyword
            m_Assignment = other.eAssignment
            m_Value = other.eValue
            m_Comment = other.eComment
            m_datatype = other.edataType
            m_Status = other.editedStatus
            m_LibraryIndex = other.LibraryIndex
        End Sub

        ''' <summary>
        ''' Returns the same value as the editedStatus property, through a method form for callers
        ''' that use one.
        ''' </summary>
        Public Function GeteStatus() As Form1.editedValueStatus

            Return editedStatus
        End Function

        Public Property eKeyword() As String
            Set(ByVal value As String)
                m_Keyword = value
            End Set
            Get
                Return (m_Keyword)
            End Get
        End Property

        Public Property eAssignment() As String
            Set(ByVal value As String)
                m_Assignment = value
            End Set
            Get
                Return (m_Assignment)
            End Get
        End Property

        Public Property editedStatus() As Form1.editedValueStatus
            Set(ByVal value As Form1.editedValueStatus)
                m_Status = value
            End Set
            Get
                Return (m_Status)
            End Get
        End Property

        Public Property eComment() As String
            Set(ByVal value As String)
                m_Comment = value
            End Set
            Get
                Return m_Comment
            End Get
        End Property

        Public Property eValue() As String
            Set(ByVal value As String)
                m_Value = value
            End Set
            Get
                Return m_Value
            End Get
        End Property

        Public Property edataType() As Form1.FITSdataType
            Set(ByVal value As Form1.FITSdataType)
                m_datatype = value
            End Set
            Get
                Return (m_datatype)
            End Get
        End Property

        Public Property LibraryIndex() As Integer
            Set(ByVal value As Integer)
                m_LibraryIndex = value
            End Set
            Get
                Return m_LibraryIndex
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Holds one progress-bar value along with an IsActive flag that each constructor sets to True.
    ''' </summary>
    Class ProgressEntry
        Public IsActive As Boolean
        Private m_BarValue As Integer

        Public Sub New(ByVal BarValue As Integer)
            IsActive = True
            m_BarValue = BarValue
        End Sub

        ''' <summary>
        ''' IsActive is set to True here, not copied, so a copy of an inactive entry comes back
        ''' active.
        ''' </summary>
        Public Sub New(ByVal other As ProgressEntry)
            IsActive = True
            m_BarValue = other.BarValue
        End Sub

        Public Property BarValue() As Integer
            Set(ByVal value As Integer)
                m_BarValue = value
            End Set
            Get
                Return m_BarValue
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A header entry as read from a file. hValue and fullValue are stored separately, and the
    ''' entry also keeps its keyword-library position and a position in the F4W2 list.
    ''' </summary>
    Class FileHeaderEntry
        Public IsActive As Boolean
        Public isEditable As Boolean
        Private m_KeyWord As String
        Private m_fullValue As String
        Private m_Comment As String
        Private m_Value As String
        Private m_LibIndex As Integer
        Private m_F4W2Index As Integer

        Public Sub New(ByVal Keyword As String)
            IsActive = True
            m_KeyWord = Keyword
        End Sub

        Public Sub New(ByVal KeyWord As String, ByVal fullValue As String,
                                            ByVal hValue As String,
                                            ByVal Comment As String,
                                            ByVal isEditable As Boolean,
                                            ByVal inDataType As Form1.FITSdataType,
                                            ByVal inF4W2List As Integer,
                                            ByVal inLibIndex As Integer)
            IsActive = True
            m_KeyWord = KeyWord
            m_Value = hValue
            m_Comment = Comment
            ' Me. is required because the parameter isEditable hides the public field of the same
            ' name; without it the parameter would just be assigned to itself.
            Me.isEditable = isEditable
            m_F4W2Index = inF4W2List
            m_LibIndex = inLibIndex
            m_fullValue = fullValue

        End Sub
        ''' <summary>
        ''' Copies through the other entry's properties, except for IsActive, which is forced to
        ''' True.
        ''' </summary>
        Public Sub New(ByVal other As FileHeaderEntry)
            IsActive = True
            m_KeyWord = other.KeyWord
            m_Value = other.hValue
            m_Comment = other.Comment
            isEditable = other.isEditable
            m_F4W2Index = other.inF4W2List
            m_LibIndex = other.inLibIndex
            m_fullValue = other.fullValue
        End Sub

        Public Property KeyWord() As String
            Set(ByVal value As String)
                m_KeyWord = value
            End Set
            Get
                Return (m_KeyWord)
            End Get
        End Property

        Public Property fullValue() As String
            Set(ByVal value As String)
                m_fullValue = value
            End Set
            Get
                Return (m_fullValue)
            End Get
        End Property

        Public Property Comment() As String
            Set(ByVal value As String)
                m_Comment = value
            End Set
            Get
                Return (m_Comment)
            End Get
        End Property

        Public Property hValue() As String
            Set(ByVal value As String)
                m_Value = value
            End Set
            Get
                Return (m_Value)
            End Get
        End Property

        Public Property inLibIndex() As Integer
            Set(ByVal value As Integer)
                m_LibIndex = value
            End Set
            Get
                Return m_LibIndex
            End Get
        End Property

        Public Property inF4W2List() As Integer
            Set(ByVal value As Integer)
                m_F4W2Index = value
            End Set
            Get
                Return m_F4W2Index
            End Get
        End Property

    End Class

    ''' <summary>
    ''' One planned change to a keyword in a file: its update kind, old and new value, old and new
    ''' comment, the file name, and whether the edit is removed.
    ''' </summary>
    Class UpdatePlanEntry
        Public IsActive As Boolean
        Private m_editKeyWord As String
        Private m_inFile As String
        Private m_newValue As String
        Private m_oldValue As String
        Private m_newComment As String
        Public m_updateType As Form1.ISCurrentlyTypes
        Private m_oldComment As String
        ''' <summary>
        ''' Nullable so an entry built with the update-type-only constructor can show that no remove
        ''' decision was set; it stays Nothing there.
        ''' </summary>
        Public RemoveEdit As Nullable(Of Boolean)

        ''' <summary>
        ''' CType from UShort to the enum does no range check, so a number with no matching
        ''' ISCurrentlyTypes member is stored as it is.
        ''' </summary>
        Public Sub New(ByVal upDateType As UShort)
            IsActive = True
            m_updateType = CType(upDateType, Form1.ISCurrentlyTypes)
        End Sub

        Public Sub New(ByVal RemoveEdit As Boolean,
                       ByVal updateType As Form1.ISCurrentlyTypes,
                       ByVal editKeyWord As String,
                       ByVal oldValue As String,
                       ByVal oldComment As String,
                       ByVal newValue As String,
                       ByVal newComment As String,
                       ByVal Infile As String)
            IsActive = True
            Me.RemoveEdit = RemoveEdit
            m_editKeyWord = editKeyWord
            m_updateType = updateType
            m_oldValue = oldValue
            m_oldComment = oldComment
            m_newValue = newValue
            m_newComment = newComment
            m_inFile = Infile
        End Sub

        ''' <summary>
        ''' RemoveEdit is copied with its null state kept. IsActive is reset to True rather than
        ''' copied.
        ''' </summary>
        Public Sub New(ByVal other As UpdatePlanEntry)
            IsActive = True
            RemoveEdit = other.RemoveEdit
            m_editKeyWord = other.editKeyWord
            m_updateType = other.updateType
            m_oldValue = other.oldValue
            m_oldComment = other.oldComment
            m_newValue = other.newValue
            m_newComment = other.newComment
            m_inFile = other.inFile
        End Sub
        ''' <summary>
        ''' Returns the same value as the updateType property.
        ''' </summary>
        Public Function GetUpdateType() As Form1.ISCurrentlyTypes

            Return updateType

        End Function

        Public Property updateType() As Form1.ISCurrentlyTypes
            Set(ByVal value As Form1.ISCurrentlyTypes)
                m_updateType = value
            End Set
            Get
                Return (m_updateType)
            End Get
        End Property

        Public Property editKeyWord() As String
            Set(ByVal value As String)
                m_editKeyWord = value
            End Set
            Get
                Return (m_editKeyWord)
            End Get
        End Property

        Public Property inFile() As String
            Set(ByVal value As String)
                m_inFile = value
            End Set
            Get
                Return (m_inFile)
            End Get
        End Property

        Public Property newValue() As String
            Set(ByVal value As String)
                m_newValue = value
            End Set
            Get
                Return (m_newValue)
            End Get
        End Property

        Public Property oldValue() As String
            Set(ByVal value As String)
                m_oldValue = value
            End Set
            Get
                Return (m_oldValue)
            End Get
        End Property
        Public Property newComment() As String
            Set(ByVal value As String)
                m_newComment = value
            End Set
            Get
                Return (m_newComment)
            End Get
        End Property

        Public Property oldComment() As String
            Set(ByVal value As String)
                m_oldComment = value
            End Set
            Get
                Return (m_oldComment)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' An in-memory activity log plus helpers that write log lines and run counters onto Form1's
    ''' list box and text boxes.
    ''' </summary>
    Public Class LogF4W2Activity

        ''' <summary>
        ''' Counters shared by AddScreenLogEntry and ClearLog; they decide where the next entry goes
        ''' and when the array grows or wraps.
        ''' </summary>
        Public LogState As LogStats
        ''' <summary>
        ''' Declared with upper bound 5000, which is 5001 slots. That bound matches the starting
        ''' logSzNow, so index logSzNow is still a valid slot.
        ''' </summary>
        Public logEntries(5000) As LogEntry
        ''' <summary>
        ''' The text stored in a separator entry and added to the list box when a separator is
        ''' requested.
        ''' </summary>
        Public SepLine As String = "------------------------------------------------------------------------------------------------"

#Region "Structures/Enumerations"
        ''' <summary>
        ''' onLoop records the wrap count at the moment the entry was written. AddScreenLogEntry
        ''' compares it with the current count to tell whether a slot belongs to the current pass or
        ''' to an older one.
        ''' </summary>
        Public Structure LogEntry
            Dim onLoop As Integer
            Dim DateWhen As DateTime
            Dim eLogType As Integer
            Dim eMsg As String

        End Structure

        ''' <summary>
        ''' LogItemIdx is the next slot to write; logItemCnt counts entries only until the first
        ''' wrap; logSzNow is the current upper bound, grown by logSzInc up to logSzMax; logLoopCnt
        ''' counts wraps.
        ''' </summary>
        Public Structure LogStats
            Dim logItemCnt As Integer
            Dim LogItemIdx As Integer
            Dim logSzInc As Integer
            Dim logSzNow As Integer
            Dim logSzMax As Integer
            Dim logLoopCnt As Integer
        End Structure

        Public Enum LogTypes
            isInit
            isUser
            isUpdate
            isSystemError
            isSeperator
            isLoggerMessage
            isUnknown

        End Enum

        ''' <summary>
        ''' Starts with 5000 slots, grows in steps of 5000, and caps at 100000 before writing wraps
        ''' to index 0.
        ''' </summary>
        Public Sub New()

            LogState.logItemCnt = 0
            LogState.logSzInc = 5000
            LogState.logSzNow = 5000
            LogState.logSzMax = 100000
            LogState.logLoopCnt = 0
            LogState.LogItemIdx = 0

        End Sub

#End Region

        ''' <summary>
        ''' Resets only the counters. The array keeps its current length and old entries, which are
        ''' overwritten as writing moves forward again from index 0.
        ''' </summary>
        Public Sub ClearLog()
            LogState.logItemCnt = 0
            LogState.logSzInc = 5000
            LogState.logSzNow = 5000
            LogState.logSzMax = 100000
            LogState.logLoopCnt = 0
            LogState.LogItemIdx = 0

        End Sub

        ''' <summary>
        ''' Stores a message in logEntries. A new line takes the next slot, optionally after a
        ''' separator entry. A continuation joins the previous entry's text and the new text with
        ''' "..." and rewrites that slot.
        ''' </summary>
        Public Sub AddScreenLogEntry(ByVal logType As LogTypes,
                               ByVal inMsg As String,
                               ByVal onNewLine As Boolean,
                               ByVal lineSeperator As Boolean)

            ' Any runtime error jumps to e_Error, which simply ends the sub, so the message is
            ' dropped without notice.
            On Error GoTo e_Error
            Dim newValue As String
            Dim sep4Line As Integer = 0

            ' The separator needs a slot of its own only on a new line; continuations never add
            ' one.
            If lineSeperator = True And onNewLine = True Then
                sep4Line = 1
            End If
            ' The first entry is always stored as given. A separator request is ignored because
            ' there is nothing before it to separate from.
            If LogState.logItemCnt > 0 Then
                If onNewLine = True Then
                    ' Example: with LogItemIdx 5000, no separator and logSzNow 5000, the test 5000
                    ' >= 5000 is true and newSz is 10000. Before any wrap this grows the array to
                    ' bound 10000; once 100000 is reached, the index goes back to 0 and logLoopCnt
                    ' goes up by 1.
                    If LogState.LogItemIdx + sep4Line >= LogState.logSzNow Then
                        Dim newSz As Integer = LogState.logSzNow + LogState.logSzInc
                        ' The array grows only before the first wrap; after that its size is
                        ' fixed and writing restarts at index 0 each time it reaches the end.
                        If LogState.logLoopCnt = 0 And newSz <= LogState.logSzMax Then
                            LogState.logSzNow = newSz
                            ReDim Preserve logEntries(LogState.logSzNow)
                        Else
                            LogState.LogItemIdx = 0
                            LogState.logLoopCnt += 1
                        End If
                    End If
                    newValue = inMsg
                Else
                    ' A continuation steps back onto the last written slot so that the write below
                    ' replaces it, and no separator is allowed.
                    lineSeperator = False
                    LogState.LogItemIdx -= 1
                    If LogState.logLoopCnt > 0 Then
                        ' After a wrap, the previous slot may still hold an entry from an older
                        ' pass. Its text is joined only when its onLoop matches the current pass;
                        ' otherwise the new text stands alone.
                        If LogState.logLoopCnt = logEntries(LogState.LogItemIdx).onLoop Then
                            newValue = logEntries(LogState.LogItemIdx).eMsg & "..." & inMsg
                        Else
                            newValue = inMsg
                        End If
                    Else
                        newValue = logEntries(LogState.LogItemIdx).eMsg & "..." & inMsg

                    End If

                End If
            Else
                newValue = inMsg
                lineSeperator = False
            End If

            ' The separator takes the current slot, and the message then goes into the slot after
            ' it.
            If lineSeperator Then
                logEntries(LogState.LogItemIdx).onLoop = LogState.logLoopCnt
                logEntries(LogState.LogItemIdx).DateWhen = DateTime.Now
                logEntries(LogState.LogItemIdx).eLogType = LogTypes.isSeperator
                logEntries(LogState.LogItemIdx).eMsg = SepLine
                If LogState.logLoopCnt > 0 Then
                    LogState.LogItemIdx += 1
                Else
                    LogState.logItemCnt += 1
                    LogState.LogItemIdx += 1
                End If
            End If
            ' Writes the message into the slot at LogItemIdx, which is either a fresh slot or the
            ' rewritten previous one for a continuation.
            logEntries(LogState.LogItemIdx).onLoop = LogState.logLoopCnt
            logEntries(LogState.LogItemIdx).DateWhen = DateTime.Now
            logEntries(LogState.LogItemIdx).eLogType = logType
            logEntries(LogState.LogItemIdx).eMsg = newValue
            ' Once the log has wrapped, logItemCnt stays frozen at the count reached before the
            ' first wrap, and only the index moves forward.
            If LogState.logLoopCnt > 0 Then
                newValue = "(" & LogState.logLoopCnt & ")  " & newValue
                LogState.LogItemIdx += 1
            Else
                ' Before any wrap, only a new line adds to the count; the next entry goes to the
                ' slot after the one just written.
                If onNewLine Then
                    LogState.logItemCnt += 1
                End If
                LogState.LogItemIdx += 1
            End If

e_Error:
        End Sub

        ''' <summary>
        ''' Adds a line to Form1.LogLB and first refreshes the run counters, so the counters and the
        ''' log on screen change together.
        ''' </summary>
        Public Sub AddLogEntry(ByVal runstats As Form1.RunStats, ByVal logType As LogTypes,
                               ByVal inMsg As String,
                               ByVal onNewLine As Boolean,
                               ByVal lineSeperator As Boolean)

            On Error GoTo e_Error
            Dim newValue As String
            Dim sep4Line As Integer = 0
            RefreshRunStats(runstats)
            If lineSeperator = True And onNewLine = True Then
                sep4Line = 1
            End If
            ' An empty list box takes the message as the first item with no timestamp, and any
            ' separator request is ignored.
            If Form1.LogLB.Items.Count > 0 Then

                If onNewLine Then
                    ' New lines are prefixed with the current date and time in the system's
                    ' default format, followed by ": ".
                    newValue = Now() & ": " & inMsg
                    If lineSeperator Then
                        Form1.LogLB.Items.Add(SepLine)
                    End If
                    Form1.LogLB.Items.Add(newValue)
                Else
                    lineSeperator = False
                    ' A continuation rewrites the last item as its old text, then "...", then the
                    ' new text, so a progress message can grow on one line.
                    newValue = Form1.LogLB.Items(Form1.LogLB.Items.Count - 1).ToString & "..." & inMsg
                    Form1.LogLB.Items(Form1.LogLB.Items.Count - 1) = newValue
                End If
            Else
                newValue = inMsg
                Form1.LogLB.Items.Add(newValue)
            End If
            ' Selects the newest item and scrolls it to the top of the visible area, so the latest
            ' line is always shown.
            Form1.LogLB.SelectedIndex = Form1.LogLB.Items.Count - 1
            Form1.LogLB.TopIndex = Form1.LogLB.SelectedIndex
            ' Lets the form handle pending messages and repaint during long work on the UI thread.
            ' Because of this, other UI events can also run in the middle of the caller's loop.
            Application.DoEvents()
e_Error:
        End Sub
        ''' <summary>
        ''' Shows the planned totals for a run: files selected, planned modifications, and records
        ''' to insert, update, delete and replace. It then repaints the stats tab at once.
        ''' </summary>
        Public Sub RefreshRunParams(ByVal runstats As Form1.RunStats)
            Form1.ProcFileTotalTB.Text = runstats.filesSelected.ToString
            Form1.ProcPlannedTB.Text = runstats.modCount.ToString
            Form1.ProcInsertsInTB.Text = runstats.RecordsToInsert.ToString
            Form1.ProcUpdatesInTB.Text = runstats.RecordsToUpdate.ToString
            Form1.ProcRecordDeletesInTB.Text = runstats.RecordsToDelete.ToString
            Form1.ProcReplaceInTB.Text = runstats.RecordsToReplace.ToString
            Form1.RunStatsTab.Update()
        End Sub
        ''' <summary>
        ''' Shows how far a run has got: files checked, modified, new, overwritten, skipped and
        ''' saved, plus records changed and total updates applied. Update() repaints the tab right
        ''' away rather than waiting for the message loop.
        ''' </summary>
        Public Sub RefreshRunStats(ByVal runstats As Form1.RunStats)

            Form1.ProcCurrentFileTB.Text = runstats.filesChecked.ToString
            Form1.ProcFilesUpdatedTB.Text = runstats.filesModified.ToString
            Form1.ProcInsertsTB.Text = runstats.RecordsInserted.ToString
            Form1.ProcUpdatesTB.Text = runstats.RecordsUpdated.ToString
            Form1.ProcReplaceOutTB.Text = runstats.RecordsReplaced.ToString
            Form1.ProcRecordDeletesTB.Text = runstats.RecordsDeleted.ToString
            Form1.ProcAppliedTB.Text = runstats.totalUpdatesApplied.ToString

            Form1.ProcNewFilesTB.Text = runstats.filesNew.ToString
            Form1.ProcFilesReplacedTB.Text = runstats.filesOverwritten.ToString
            Form1.ProcFilesUnchangedTB.Text = runstats.filesSkipped.ToString
            Form1.ProcFilesSavedTB.Text = runstats.filesSaved.ToString
            Form1.RunStatsTab.Update()

        End Sub
    End Class

#Region "Last minute adds"
    ''' <summary>
    ''' A folder path together with whether it is currently selected.
    ''' </summary>
    Class loadedFolders
        Private m_isSelected As Boolean
        Private m_loadedFolder As String
        Public Sub New(ByVal isSelected As Boolean,
                       ByVal loadedFolder As String)
            m_isSelected = isSelected
            m_loadedFolder = loadedFolder
        End Sub

        Public Sub New(ByVal other As loadedFolders)
            m_isSelected = other.isSelected
            m_loadedFolder = other.loadedFolder

        End Sub

        Public Property isSelected() As Boolean
            Set(ByVal value As Boolean)
                m_isSelected = value
            End Set
            Get
                Return (m_isSelected)
            End Get
        End Property
        Public Property loadedFolder() As String
            Set(ByVal value As String)
                m_loadedFolder = value
            End Set
            Get
                Return (m_loadedFolder)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' A file name together with whether it is currently selected.
    ''' </summary>
    Class loadedFiles
        Private m_isSelected As Boolean
        Private m_loadedFilename As String
        Public Sub New(ByVal isSelected As Boolean,
                       ByVal loadedFilename As String)
            m_isSelected = isSelected
            m_loadedFilename = loadedFilename
        End Sub

        Public Sub New(ByVal other As loadedFiles)
            m_isSelected = other.isSelected
            m_loadedFilename = other.loadedFilename

        End Sub

        Public Property isSelected() As Boolean
            Set(ByVal value As Boolean)
                m_isSelected = value
            End Set
            Get
                Return (m_isSelected)
            End Get
        End Property
        Public Property loadedFilename() As String
            Set(ByVal value As String)
                m_loadedFilename = value
            End Set
            Get
                Return (m_loadedFilename)
            End Get
        End Property

    End Class

#End Region
