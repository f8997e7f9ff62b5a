Option Compare Text

Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Linq
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports BrightIdeasSoftware
Imports Microsoft.WindowsAPICodePack.Shell
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public AbortAll As Boolean = False ' the flag used to abort load/save
    ''' <summary>
    ''' AutoResetEvent returns to non-signalled after releasing one waiter, so each signal is
    ''' consumed once.
    ''' </summary>
    Private ReadOnly selectionChanged As New AutoResetEvent(False) ' the flag used to indicate that the selection of files had changed
    Private ReadOnly itemsChanged As New AutoResetEvent(False) ' the flag used to indicate that the directory has changed.
    Private Shared ReadOnly SupportedExtensions As String() = {".fts", ".fit", ".fits"}
    Public InExplorer As Boolean = False
    Public ExplorerLoadedCount As Integer = 0

    Public lastNavFolder As String = ""

    ' Updater handling

#Disable Warning BC42105, BC42106, BC42107 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' These fields are declared without As, so they are typed Object. The "../" paths are not
    ''' normalised: with a startup folder of "C:\app" the result is
    ''' "C:\app\../fits4win2Updaterx86.exe", which resolves to the parent folder.
    ''' </summary>
    Public updaterModulePath = Path.Combine(Application.StartupPath, "f4w2Updater.exe")
    Public updaterf4w2Pathx86 = Path.Combine(Application.StartupPath, "../fits4win2Updaterx86.exe")
    Public updaterf4w2Pathx64 = Path.Combine(Application.StartupPath, "../fits4win2Updaterx64.exe")
    Public updaterf4w2Pathx86local = Path.Combine(Application.StartupPath, "fits4win2Updaterx86.exe")
    Public updaterf4w2Pathx64local = Path.Combine(Application.StartupPath, "fits4win2Updaterx64.exe")
#Enable Warning BC42105, BC42106, BC42107 ' Function doesn't return a value on all code paths

    Private ReadOnly toolTip1 As New ToolTip
    Dim prepareRemoveMod As Integer = -1
    Dim lastFilenameIndex As Integer = -1
    Dim fullLengthValue As Integer = 520
    Dim normalLengthValue As Integer = 160
    Dim commentLengthValue As Integer = 360
    Dim ldtp As New DateTimePicker
    Dim DateTimeFormat As String = "yyyy-MM-ddTHH:mm:ss"
    Dim DateFormat As String = "yyyy-MM-dd"
    Dim HeaderLineSize As Integer = 80
    ''' <summary>
    ''' 80-character header lines, 36 per block, give 2880 bytes, the FITS header block size.
    ''' </summary>
    Dim HeaderSize As Integer = HeaderLineSize * 36

    Dim currentFileIndex As Integer = 0
    Dim currentFolderIndex As Integer = 0
    Dim currentHeaderIndex As Integer = 0
    ''' <summary>
    ''' VB array bounds are upper indices: singleFileHeader has 81 entries, fd() and fod() have 601,
    ''' and fdt has 201.
    ''' </summary>
    Dim singleFileHeader(80) As FitsHeader
    Dim thisDataType As FITSdataType = FITSdataType.isUnknown


    Dim PropertyMappings(100) As PropertyMappingsStruct
    Dim LibraryMappings(200) As LibraryMappingsStruct

    Dim Tools(30) As ToolsStructDep
    Dim updateHeader(36) As UHeader
    Dim appIsCurrently As ISCurrentlyTypes = ISCurrentlyTypes.isNothing
    Dim editValStatus As editedValueStatus = editedValueStatus.isNothing
    Dim triggeredby As ProcID = ProcID.Myself
    Dim buttonpressed As Boolean = False

    Dim Loading As Boolean = True
    Dim Saving As Boolean = False

    Dim ModList(256) As Modifications

    Dim modCount As UInt32 = 0
    Dim fd(600) As FileDetails
    Dim fod(600) As FolderDetails
    Dim fdSize As Integer = 200
    Dim fdtMax As UInt32 = 200
    Dim fdt(fdtMax) As FITSDataTypesFromFile
    Dim F4W2Log As LogF4W2Activity = New LogF4W2Activity()

    Public Sub New()
        ' Any failing statement in the constructor is skipped and execution continues with the
        ' next one, so a single failure does not stop the form from opening.
        On Error Resume Next

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim knownFoldersv As New List(Of String)
        For Each kf As IKnownFolder In KnownFolders.All
            knownFoldersv.Add(kf.CanonicalName)
        Next
        knownFoldersv.Sort()

        If My.Settings.ViewMode <> Nothing Then
            Me.ExplorerBrowser.ContentOptions.ViewMode = My.Settings.ViewMode
        Else
            Me.ExplorerBrowser.ContentOptions.ViewMode = Microsoft.WindowsAPICodePack.Controls.ExplorerBrowserViewMode.Details
        End If
        Me.ExplorerBrowser.NavigationOptions.NavigateOnce = False
        Me.ExplorerBrowser.NavigationOptions.AlwaysNavigate = True


        ' Let the browser decide which panes to display
        Me.ExplorerBrowser.NavigationOptions.PaneVisibility.Navigation = Microsoft.WindowsAPICodePack.Controls.PaneVisibilityState.DoNotCare
        Me.ExplorerBrowser.NavigationOptions.PaneVisibility.Details = Microsoft.WindowsAPICodePack.Controls.PaneVisibilityState.DoNotCare
        Me.ExplorerBrowser.NavigationOptions.PaneVisibility.Preview = Microsoft.WindowsAPICodePack.Controls.PaneVisibilityState.DoNotCare
        Me.ExplorerBrowser.NavigationOptions.PaneVisibility.Commands = Microsoft.WindowsAPICodePack.Controls.PaneVisibilityState.DoNotCare
        Me.ExplorerBrowser.NavigationOptions.PaneVisibility.CommandsOrganize = Microsoft.WindowsAPICodePack.Controls.PaneVisibilityState.DoNotCare
        Me.ExplorerBrowser.NavigationOptions.PaneVisibility.CommandsView = Microsoft.WindowsAPICodePack.Controls.PaneVisibilityState.DoNotCare
        Me.ExplorerBrowser.NavigationOptions.PaneVisibility.AdvancedQuery = Microsoft.WindowsAPICodePack.Controls.PaneVisibilityState.DoNotCare
        Me.ExplorerBrowser.NavigationOptions.PaneVisibility.Query = Microsoft.WindowsAPICodePack.Controls.PaneVisibilityState.DoNotCare

        ' And evaluates both operands. Directory.Exists returns False for an empty or Nothing
        ' path, so "C:\" is used instead.
        If Not String.IsNullOrEmpty(My.Settings.explorerPath) And Directory.Exists(My.Settings.explorerPath) Then
            lastNavFolder = My.Settings.explorerPath
        Else
            lastNavFolder = "C:\"
        End If

        ' This runs right after InitializeComponent, so it reflects the designer text of
        ' TBFolderOut.
        If Me.TBFolderOut.Text = "Input" Then
            Me.InputPathCB.CheckState = CheckState.Checked
        Else
            Me.InputPathCB.CheckState = CheckState.Unchecked
        End If

        ' Appends the current year to the designer text each time the form is constructed.
        Me.CopyrightTB.Text &= Date.Today.Year.ToString


        ' Add events for the explorerBrowser
        AddHandler ExplorerBrowser.NavigationPending, AddressOf explorerBrowser_NavigationPending
        AddHandler ExplorerBrowser.NavigationFailed, AddressOf explorerBrowser_NavigationFailed
        AddHandler ExplorerBrowser.NavigationComplete, AddressOf explorerBrowser_NavigationComplete

        AddHandler ExplorerBrowser.ItemsChanged, AddressOf explorerBrowser_ItemsChanged
        AddHandler ExplorerBrowser.SelectionChanged, AddressOf explorerBrowser_SelectionChanged


        AddHandler ExplorerBrowser.ViewEnumerationComplete, AddressOf explorerBrowser_ViewEnumerationComplete
        AddHandler ExplorerBrowser.NavigationLog.NavigationLogChanged, AddressOf NavigationLog_NavigationLogChanged

        ' Set initial state to disabled
        BackButton.Enabled = False
        ' They stay disabled until the navigation log reports a change.
        ForwardButton.Enabled = False

        ' Start the decoupling timer
        AddHandler uiDecoupleTimer.Tick, AddressOf uiDecoupleTimer_Tick
        uiDecoupleTimer.Interval = 100
        ' Started only after all browser handlers are attached. It ticks every 100 ms on the UI
        ' thread.
        uiDecoupleTimer.Start()

    End Sub

    ' ******************************************
    ' Encapsulate a series of wrappers
    ' Support for loading of single files, appending single files, loading of multiple files (i.e. comma separated list) and deleted appending files
    ' Some wrappers accept a list of files to load, others a single file to load.
    ' ******************************************

    Private Sub Loadimages_Click(sender As Object, e As EventArgs) Handles LoadImages.Click
        FolderListOLV.Hide()
        FileListOLV.Show()
        LoadFromDialog()
    End Sub

    Private Sub setInFolder(inFolder As String)
        TBFolderIn.Text = TrimFolder(inFolder)
        toolTip1.SetToolTip(TBFolderIn, inFolder)
    End Sub

    Private Sub LoadFromDialog()
        ' uWe come here if the "Open" button is clicked,
        ' or we have selected new files via "append file"

        Dim result As DialogResult
        Dim lastIndex As Integer
        Dim lastPicked As Integer
        Dim CFLIndex As Integer = 0

        lastIndex = 0
        FITSFileDialog.Title = "TORDAREX - Select FITS Files To Load"

        Try
            FITSFileDialog.Filter = "FITS files (*.fts, *.fit, *.fits)|*.fts; *.fit; *.fits"
            result = FITSFileDialog.ShowDialog
            If result = DialogResult.OK Then
                Loading = True
                setInFolder(FITSFileDialog.FileNames(0))
                If Me.AppendFilesChk.Checked = False Then
                    ' Need to clear the existing list of files on the UI and add the new ones in.
                    If loadedFileList IsNot Nothing Then loadedFileList.Clear()
                    ' The bound is an upper index, not a length: 3 files give fd(0) to fd(3).
                    ' Earlier entries are discarded, matching the cleared loadedFileList.
                    ReDim fd((FITSFileDialog.FileNames.Count))
                    lastPicked = FITSFileDialog.FileNames.Count - 1
                    For i As Integer = 0 To lastPicked
                        loadedFileList.Add(New loadedFiles(False, FITSFileDialog.SafeFileNames(i)))
                        updateFileCounts()
                        setFileStats(FITSFileDialog.SafeFileNames(i), FITSFileDialog.FileNames(i), i)
                    Next
                Else
                    ' Just need to add the new ones to the end of the existing list.
                    ReDim Preserve fd(loadedFileList.Count + FITSFileDialog.FileNames.Count + 1)
                    ' set starting index for new files.
                    CFLIndex = 0
                    ' set the starting index to check for duplicates - we're checking the newly added files
                    Dim thisloadedFileListCount As Integer = loadedFileList.Count
                    ' fd() was grown with Preserve just above, so existing entries keep their
                    ' slots and there is room for every picked file even if none is a duplicate.
                    lastPicked = FITSFileDialog.FileNames.Count - 1
                    For i As Integer = 0 To lastPicked
                        ' Files already in the list are skipped here without a message, unlike
                        ' LoadOneFile, which resets their stats and reports them as reloaded.
                        Dim existingIndex As Integer = findFile(FITSFileDialog.FileNames(i))
                        ' -1 means that it wasn't found in fd(), anything else means it was already present in fd()
                        If existingIndex < 0 Then
                            ' If it's not a duplicate then add it.
                            loadedFileList.Add(New loadedFiles(False, FITSFileDialog.SafeFileNames(i)))
                            ' The new entry's fd() slot equals its position in loadedFileList,
                            ' because CFLIndex only advances for files that were not already
                            ' loaded. Example: with 3 files loaded and 2 picked, one of them a
                            ' duplicate, the new file becomes item 3 and is stored in fd(3).
                            setFileStats(FITSFileDialog.SafeFileNames(i), FITSFileDialog.FileNames(i), CFLIndex + thisloadedFileListCount)
                            CFLIndex = CFLIndex + 1
                        End If
                    Next
                    Loading = False
                End If
                ' Need to update UI with set of images loaded in - only look for new files.
                lastIndex = loadedFileList.Count - 1
                loadFileList(lastIndex, True)
            End If
        Catch ex As Exception
            displayMessage("Error Loading Image: " + ex.Message, False, True)
        End Try
    End Sub

    Public Sub loadFromCommandLine(ByRef cmdLineArgs As ReadOnlyCollection(Of String), newInstance As Integer)

        ' We come to this subroutine from Form1_Load, Form1_StartupNextInstance - depending on whether it's the first instance or not (newInstance)
        ' Need to get the list(s) of files/folders from wherever we've been called from.
        Dim currFile As String
        Dim currFileIndex As Integer = 0
        Dim filesToLoad As New List(Of String)
        Dim extensionOnlyLower As String
        Dim fileExtension As String
        Dim lastIndex As Integer
        Dim savedAppendState As CheckState

        ' VB's And evaluates both operands, so SelectedItems is read even when the earlier
        ' conditions are False.
        If newInstance > 0 And InExplorer = True And ExplorerBrowser.SelectedItems.Count > 0 Then
            ' Only a call with ExplorerLoadedCount at 0 loads the Explorer selection. The count
            ' then becomes 1 and goes back to 0 after the last file loads, or when it equals the
            ' size of the selection.
            If ExplorerLoadedCount = 0 Then
                lastIndex = ExplorerBrowser.SelectedItems.Count - 1
                For k As Integer = 0 To lastIndex
                    currFile = ExplorerBrowser.SelectedItems(k).ParsingName
                    fileExtension = ExtensionOnly(currFile)
                    If System.IO.File.Exists(currFile) And
                        (fileExtension = "fit" Or
                        fileExtension = "fits" Or
                        fileExtension = "fts") Then
                        filesToLoad.Add(currFile)
                    End If
                Next k
                ExplorerLoadedCount += 1
            ElseIf ExplorerLoadedCount = ExplorerBrowser.SelectedItems.Count Then
                ExplorerLoadedCount = 0
            End If
        Else
            lastIndex = cmdLineArgs.Count - 1
            For k As Integer = 0 To lastIndex
                currFile = cmdLineArgs(k)
                extensionOnlyLower = ExtensionOnly(cmdLineArgs(k))
                If System.IO.File.Exists(currFile) And
                (extensionOnlyLower = "fit" Or
                extensionOnlyLower = "fits" Or
                extensionOnlyLower = "fts") Then
                    filesToLoad.Add(currFile)
                End If
            Next k
        End If

        ' now go through the file list - if there are more than one file set the append to true - we've got a collection of files.
        Loading = True
        savedAppendState = AppendFilesChk.CheckState
        ' With more than one file, append is forced on so each LoadOneFile adds to the list
        ' instead of replacing it; the user's setting is restored afterwards. A single file keeps
        ' the user's choice, so with append off it replaces the list.
        If filesToLoad.Count > 1 And savedAppendState = CheckState.Unchecked Then
            AppendFilesChk.CheckState = CheckState.Checked
        End If

        For currFileIndex = 0 To filesToLoad.Count - 1
            ' Depending on the file we're appending under a command line or Explorer do we need to set up the messagetext.
            If Not currFileIndex >= filesToLoad.Count - 1 Then
                ' Only the last file goes through the overload that also updates the folder box;
                ' earlier files pass displayValues False.
                LoadOneFile(filesToLoad(currFileIndex), False)
            Else
                LoadOneFile(filesToLoad(currFileIndex))
                ExplorerLoadedCount = 0
            End If
        Next

        If AppendFilesChk.CheckState <> savedAppendState Then
            AppendFilesChk.CheckState = savedAppendState
        End If
        Loading = False
    End Sub

    Public Sub LoadOneFile(inFile As String)
        ' uWe come here if we drop a new file on the open window,
        Dim filename As String
        Dim inFileLoadedIndex As Integer
        Dim currentlySelectedIndex As Integer
        Dim newFileLoadedIndex As Integer = 0

        inFileLoadedIndex = findFile(inFile)
        filename = fileNameOnly(inFile)
        currentlySelectedIndex = FileListOLV.SelectedIndex
        If currentlySelectedIndex < 0 Then currentlySelectedIndex = 0

        Try
            If inFileLoadedIndex < 0 Then
                If Me.AppendFilesChk.Checked = False Then
                    If loadedFileList IsNot Nothing Then loadedFileList.Clear()
                    ' fd(1) has two slots, and only fd(0) is used for the single file.
                    ReDim fd(1)
                    loadedFileList.Add(New loadedFiles(False, filename))
                    setFileStats(filename, inFile, 0)
                    newFileLoadedIndex = 0
                Else
                    Dim lengthToLoad As Int32 = 1
                    Dim basisofLoadedCount As Int32 = 0
                    Try
                        basisofLoadedCount = loadedFileList.Count
                    Catch ex As Exception
                    End Try
                    ' Grows fd() by one while keeping earlier entries, so the slot at
                    ' loadedFileList.Count exists before setFileStats writes to it.
                    ReDim Preserve fd(loadedFileList.Count + lengthToLoad)
                    Dim newIndex As Integer = loadedFileList.Count
                    loadedFileList.Add(New loadedFiles(False, filename))
                    setFileStats(filename, inFile, newIndex)
                    newFileLoadedIndex = loadedFileList.Count - 1
                End If
            Else
                ' We've alreay loaded the file - check it not one being updated!
                setFileStats(filename, inFile, inFileLoadedIndex)
                ' need to reset original attributes
                newFileLoadedIndex = inFileLoadedIndex

                MessageTextBox.Text = filename + " reloaded..."
            End If

            loadFileList(newFileLoadedIndex, True)
            ' Reads the folder of the row selected after loadFileList, so this must stay after
            ' that call.
            setInFolder(TrimFolder(fd(FileListOLV.SelectedIndex).fullFileName))
        Catch ex As Exception
            displayMessage("Error Loading File: " + ex.Message, False, True)
        End Try
    End Sub

    Public Sub LoadOneFile(inFile As String, displayValues As Boolean)
        ' uWe come here if we drop a new file on the open window,
        Dim filename As String
        Dim inFileLoadedIndex As Integer
        Dim currentlySelectedIndex As Integer
        Dim newFileLoadedIndex As Integer = 0

        inFileLoadedIndex = findFile(inFile)
        filename = fileNameOnly(inFile)
        currentlySelectedIndex = FileListOLV.SelectedIndex
        If currentlySelectedIndex < 0 Then currentlySelectedIndex = 0

        Try
            If inFileLoadedIndex < 0 Then
                If Me.AppendFilesChk.Checked = False Then
                    If loadedFileList IsNot Nothing Then loadedFileList.Clear()
                    ReDim fd(1)
                    loadedFileList.Add(New loadedFiles(False, filename))
                    setFileStats(filename, inFile, 0)
                    newFileLoadedIndex = 0
                Else
                    Dim lengthToLoad As Int32 = 1
                    ReDim Preserve fd(loadedFileList.Count + lengthToLoad)
                    Dim newIndex As Integer = loadedFileList.Count
                    loadedFileList.Add(New loadedFiles(False, filename))
                    setFileStats(filename, inFile, newIndex)
                    newFileLoadedIndex = loadedFileList.Count - 1
                End If
            Else
                ' We've alreay loaded the file - check it not one being updated!
                setFileStats(filename, inFile, inFileLoadedIndex)
                ' need to reset original attributes
                newFileLoadedIndex = inFileLoadedIndex

                MessageTextBox.Text = filename + " reloaded..."
            End If
            loadFileList(newFileLoadedIndex, displayValues)
        Catch ex As Exception
            displayMessage("Error Loading File: " + ex.Message, False, True)
        End Try
    End Sub

    ''' <summary>
    ''' Resets all per-file counters and flags for slot inIndex. Callers must size fd() first,
    ''' because an index past its upper bound throws.
    ''' </summary>
    Public Sub setFileStats(shortfilename As String, inFile As String, inIndex As Integer)
        fd(inIndex).fileName = shortfilename
        fd(inIndex).fullFileName = inFile
        fd(inIndex).headerSize = 0
        fd(inIndex).NewHeaderCount = 0
        fd(inIndex).OldHeaderCount = 0
        fd(inIndex).isSelected = False
        fd(inIndex).fileSaved = False
        fd(inIndex).addCount = 0
        fd(inIndex).deleteCount = 0
        fd(inIndex).fileSaved = False
        fd(inIndex).updateCount = 0
        fd(inIndex).UpdateError = Nothing
        fd(inIndex).wasModified = False
    End Sub

    ' Extract just the filename from the full path.
    Function fileNameOnly(ByVal inFile As String) As String
        ' Example: in "C:\data\m31.fit" the last "\" is at 1-based position 8, and Substring(8)
        ' gives "m31.fit"; "/" separates the same way. A name without a separator is returned unchanged.
        Dim tmpResult As String = inFile, tmp As String = inFile

        Dim loc As Integer = Math.Max(InStrRev(tmp, "\"), InStrRev(tmp, "/"))
        If tmp.Length > 0 And loc > 0 Then
            tmpResult = tmp.Substring(loc)
        End If
        Return tmpResult
    End Function

    ' Extract just the file extension from the full path.
    Function ExtensionOnly(ByVal inFile As String) As String
        ' Returns the text after the last dot, lowercased and without the dot: "C:\obs\M31.FITS"
        ' gives "fits". InStrRev is 1-based, so Substring(loc) starts just past the dot. With no
        ' dot the whole lowercased string is returned.
        Dim tmpResult As String = inFile.ToLower, tmp As String = inFile.ToLower

        Dim loc As Integer = InStrRev(tmp, ".")
        If tmp.Length > 0 And loc > 0 Then
            tmpResult = tmp.Substring(loc)
        End If
        Return tmpResult
    End Function


    ' ******************************************
    ' find a file or folder in the different file arrays
    ' ******************************************

    Public Function findFile(inFile As String) As Integer
        Dim mflen As Integer
        ' return index of file in fd() if the file is loaded, otherwise -1

        findFile = -1
        ' Returns -1 while no file list exists yet.
        If loadedFileList IsNot Nothing Then
            mflen = loadedFileList.Count - 1
            For i As Integer = 0 To mflen
                ' Option Compare Text makes this = case-insensitive, so "C:\Data\M31.FIT" matches
                ' "c:\data\m31.fit" and counts as already loaded. Only the first
                ' loadedFileList.Count slots of fd() are searched, so fd() and loadedFileList must
                ' stay index-aligned.
                If inFile = fd(i).fullFileName Then
                    Return i
                End If
            Next
        End If
        Return findFile
    End Function

    Public Function findFolder(inFolder As String) As Integer
        Dim mflen As Integer
        ' return index of folder in loadedFolderList if the folder is loaded, otherwise -1

        findFolder = -1
        If loadedFolderList IsNot Nothing Then
            mflen = loadedFolderList.Count - 1
            For i As Integer = 0 To mflen
                If inFolder = loadedFolderList(i).loadedFolder Then
                    Return i
                End If
            Next
        End If
        Return findFolder
    End Function

    Private Sub InvertButton_Click(sender As Object, e As EventArgs) Handles InvertButton.Click
        Dim bottom As Integer
        Dim storedIndex As Integer = FileListOLV.SelectedIndex

        ' With no row selected (-1), the refresh falls back to row 0.
        If storedIndex < 0 Then storedIndex = 0
        bottom = loadedFileList.Count - 1
        ' Only the isSelected flags in loadedFileList change; fd(i).isSelected is left as it is.
        ' An empty list runs no iterations.
        For itx As Integer = 0 To bottom
            loadedFileList(itx).isSelected = Not loadedFileList(itx).isSelected
        Next
        loadFileList(storedIndex, False)
    End Sub

    Private Sub AllButton_Click(sender As Object, e As EventArgs) Handles AllButton.Click
        Dim bottom As Integer
        Dim storedIndex As Integer = FileListOLV.SelectedIndex

        If storedIndex < 0 Then storedIndex = 0
        bottom = loadedFileList.Count - 1
        For itx As Integer = 0 To bottom
            loadedFileList(itx).isSelected = True
        Next
        loadFileList(storedIndex, False)
    End Sub

    Private Sub NoneButton_Click(sender As Object, e As EventArgs) Handles NoneButton.Click
        Dim bottom As Integer
        Dim storedIndex As Integer = FileListOLV.SelectedIndex

        If storedIndex < 0 Then storedIndex = 0
        bottom = loadedFileList.Count - 1
        For itx As Integer = 0 To bottom
            loadedFileList(itx).isSelected = False
        Next
        loadFileList(storedIndex, False)
    End Sub

    Private Function TrimFolder(inFilePath As String) As String
        TrimFolder = inFilePath
        If inFilePath.Length > 0 Then
            ' Keeps the trailing separator: "C:\data\m31.fit" gives "C:\data\", "/data/m31.fit" gives
            ' "/data/". A path without a separator gives "" because InStrRev returns 0. Trimming an
            ' already trimmed folder returns it unchanged.
            TrimFolder = inFilePath.Substring(0, Math.Max(InStrRev(inFilePath, "\"), InStrRev(inFilePath, "/")))
        End If
    End Function

    Private Sub LoadFoldersForDisplay(infolder As String, inIndex As Integer)

        Try
            ' An inIndex past fod()'s upper bound of 600 throws, and the error is shown instead of
            ' propagated.
            fod(inIndex).folderName = infolder
        Catch ex As Exception
            displayMessage("Error Reading File: " + ex.Message, False, True)
        End Try
    End Sub

End Class
