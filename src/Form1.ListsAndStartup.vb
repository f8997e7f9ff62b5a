' Fills the form's ObjectListView grids (header entries, editor values, update plan, loaded files
' and folders) and runs the form's startup. When a file is shown, whether through loadFileList or
' a user click handled by FileListOLV_SelectionChanged, three steps run in order: the keyword
' mappings are reset, the file's header is loaded through LoadValuesForDisplay, and the grid row
' is selected. currentFileIndex is the state these two paths share, and it decides whether a
' selection change reloads anything. Form1_Load restores saved settings, wires the columns and
' tooltips, then hands the command-line arguments to loadFromCommandLine. OnShown and the explorer
' handlers keep the shell browser pane and its file counts in step with the UI thread.
Option Compare Text
Option Explicit On

Imports System.IO
Imports BrightIdeasSoftware
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.WindowsAPICodePack.Controls
Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem
Imports System.Security.Permissions
Imports System.Reflection
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Collections.ObjectModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the header grid from FileHeaderList, passing each item through the FileHeaderEntry
    ''' constructor, so the grid gets a new list rather than FileHeaderList itself. An empty
    ''' FileHeaderList still reaches Loadlistview, which clears the grid.
    ''' </summary>
    Private Sub LoadFileHeader(ByRef navigateTo As Integer, ByVal IndexTo As Integer)

        Dim loadedList As New List(Of FileHeaderEntry)
        Try
            For Each item In FileHeaderList
                ' The column shows one of two text keys, "isEditable" or "notEditable". The
                ' MappedImageRenderer on the next line turns these keys into a tick or cross
                ' image.
                isEditable.AspectGetter = Function(row As Object) If(DirectCast(row, FileHeaderEntry).isEditable, "isEditable", "notEditable")
                isEditable.Renderer = New MappedImageRenderer("notEditable", My.Resources.whiteCross, "isEditable", My.Resources.WhiteTick)
                loadedList.Add(New FileHeaderEntry(item))
                ' Repaints the progress bar once per header item so it stays responsive while the
                ' list is built.
                LoadProgressBar.Refresh()
            Next
            Loadlistview(loadedList)

        Catch ex As Exception
            ' Errors are reported through displayMessage rather than rethrown, so a bad header
            ' leaves the grid as it was before the call.
            displayMessage("Error displaying header: " + ex.Message, False, True)

        End Try

    End Sub

    ''' <summary>
    ''' Rebinds the loaded-file grid and makes row atIndex the current file. When reloadHeader is
    ''' set, it also reloads that file's header. A negative index or an empty loadedFileList returns
    ''' at once; for example, atIndex = -1 changes nothing.
    ''' </summary>
    Private Sub loadFileList(ByVal atIndex As Integer, ByRef reloadHeader As Boolean)

        Try
            If (atIndex < 0 Or loadedFileList.Count < 1) Then
                Return
            End If

            ' The whole list is rebound before the selection is set, so SelectedIndex at the later
            ' step refers to the freshly bound rows.
            Loadlistview(loadedFileList)
            ' currentFileIndex is set before the grid selection changes.
            ' FileListOLV_SelectionChanged then sees SelectedIndex equal to currentFileIndex and
            ' only scrolls, so the header is not loaded a second time.
            currentFileIndex = atIndex
            If reloadHeader Then
                LoadProgress(True)
                ' Mapping indices from the previous file are cleared first, so
                ' LoadValuesForDisplay starts from a state where no keyword is marked as found.
                resetkeywords()
                ' fd is indexed by the same position as the grid row, so row atIndex and
                ' fd(atIndex) describe the same file.
                LoadValuesForDisplay(fd(atIndex).fullFileName, atIndex)
                LoadProgress(False)
            End If

            displayedFile = fd(atIndex).fullFileName
            FileListOLV.SelectedIndex = atIndex
            FileListOLV.SelectedItem.EnsureVisible()

            updateFileCounts()

        Catch ex As Exception
            displayMessage("Error displaying header: " + ex.Message, False, True)

        End Try


    End Sub
    ''' <summary>
    ''' Follows the same pattern as loadFileList for the folder grid: a negative index or an empty
    ''' loadedFolderList returns without change. Otherwise the grid is rebound and
    ''' currentFolderIndex is recorded before the row is selected and scrolled into view.
    ''' </summary>
    Private Sub loadFolderList(ByVal atIndex As Integer, ByRef reloadFiles As Boolean)

        Try
            If (atIndex < 0 Or loadedFolderList.Count < 1) Then
                Return
            End If

            LoadFolderlistview(loadedFolderList)
            currentFolderIndex = atIndex
            If reloadFiles Then
                LoadProgress(True)

                LoadProgress(False)
            End If

            FolderListOLV.SelectedIndex = atIndex
            FolderListOLV.SelectedItem.EnsureVisible()


        Catch ex As Exception
            displayMessage("Error displaying folder: " + ex.Message, False, True)

        End Try

    End Sub

    ''' <summary>
    ''' Pushes a value into the first ProgressList entry. DoEvents then lets the form repaint during
    ''' a long operation. If ProgressList is empty, the index fails and the error is shown instead
    ''' of thrown.
    ''' </summary>
    Private Sub LoadBarValue(BarValue As Integer)
        Try
            ProgressList(0).BarValue = BarValue
            Application.DoEvents()
        Catch ex As Exception
            displayMessage("Display Error: " + ex.Message, False, True)

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the editor grid from EditEntryList. Only inStatus affects the behaviour here:
    ''' isLocked turns off in-place editing, and every other status lets a single click start a cell
    ''' edit.
    ''' </summary>
    Private Sub LoadEditValue(ByVal newKeyword As String, ByVal newAssignment As String,
                             ByVal newValue As String, ByVal newComment As String,
                              ByVal newDataType As FITSdataType, ByVal isEditable As Boolean,
                              ByVal inStatus As editedValueStatus)

        Dim loadedEditList As List(Of EditEntry)
        Try

            loadedEditList = New List(Of EditEntry)
            If inStatus = editedValueStatus.isLocked Then
                EditValOLV.CellEditActivation = ObjectListView.CellEditActivateMode.None

            Else
                EditValOLV.CellEditActivation = ObjectListView.CellEditActivateMode.SingleClick

            End If

            For Each item In EditEntryList
                ' Turns each row's status into a text key for the renderer. isNothing and any
                ' unlisted status both give "Nothing".
                editStatus.AspectGetter = Function(row As Object)
                                              Select Case DirectCast(row, EditEntry).GeteStatus()
                                                  Case editedValueStatus.isChanged
                                                      Return "Changed"
                                                  Case editedValueStatus.isLocked
                                                      Return "Locked"
                                                  Case editedValueStatus.isMatching
                                                      Return "Match"
                                                  Case editedValueStatus.isNew
                                                      Return "isNew"
                                                  Case editedValueStatus.isNothing
                                                      Return "Nothing"
                                                  Case editedValueStatus.isPlanned
                                                      Return "Planned"
                                                  Case Else
                                                      Return "Nothing"
                                              End Select
                                          End Function
                ' The renderer maps the keys to images: Changed gets an exclamation mark, Locked
                ' and Nothing get a cross, Match and isNew get a question mark, and Planned gets a
                ' tick.
                editStatus.Renderer = New MappedImageRenderer("Changed", My.Resources.whiteExclaim, "Locked", My.Resources.whiteCross, "Match", My.Resources.WhiteQuestion, "isNew", My.Resources.WhiteQuestion, "Nothing", My.Resources.whiteCross, "Planned", My.Resources.WhiteTick)
                eKeyword.AspectGetter = Function(x) DirectCast(x, EditEntry).eKeyword
                eAssignment.AspectGetter = Function(x) DirectCast(x, EditEntry).eAssignment
                eValue.AspectGetter = Function(x) DirectCast(x, EditEntry).eValue
                eComment.AspectGetter = Function(x) DirectCast(x, EditEntry).eComment
                eDatatype.AspectGetter = Function(x) DirectCast(x, EditEntry).edataType
                loadedEditList.Add(New EditEntry(item))
            Next
            Loadlistview(loadedEditList)
            ' Scrolls to the top and selects the first row, so the editor always opens on its
            ' first entry.
            EditValOLV.TopItemIndex = 0
            EditValOLV.SelectedIndex = 0
            EditValOLV.SelectedItem.EnsureVisible()

        Catch ex As Exception
            displayMessage("Error Displaying Editor: " + ex.Message, False, True)

        End Try
    End Sub

    ''' <summary>
    ''' The Loadlistview overloads are chosen by the element type of the list. Each one creates a
    ''' typed wrapper, generates aspect getters for columns whose aspect names match the type's
    ''' properties, and then replaces the grid's contents with SetObjects.
    ''' </summary>
    Private Sub Loadlistview(ByVal list As List(Of EditEntry))

        Dim builder As New TypedObjectListView(Of EditEntry)(EditValOLV)
        builder.GenerateAspectGetters()
        EditValOLV.SetObjects(list)

    End Sub
    Private Sub Loadlistview(ByVal list As List(Of FileHeaderEntry))

        ' Adds a border decoration that outlines the cell being edited.
        HeaderValsOLV1.AddDecoration(New EditingCellBorderDecoration(True))
        Dim builder As New TypedObjectListView(Of FileHeaderEntry)(HeaderValsOLV1)
        builder.GenerateAspectGetters()
        HeaderValsOLV1.SetObjects(list)

    End Sub
    Private Sub Loadlistview(ByVal list As List(Of UpdatePlanEntry))

        NewHeaderOLV.AddDecoration(New EditingCellBorderDecoration(True))
        Dim builder As New TypedObjectListView(Of UpdatePlanEntry)(NewHeaderOLV)
        builder.GenerateAspectGetters()
        NewHeaderOLV.SetObjects(list)
        ' Refreshes the plan count message, so every rebind of the update plan also updates the
        ' displayed counts.
        updatePlanCountMessage()

    End Sub
    Private Sub Loadlistview(ByVal list As List(Of loadedFiles))

        FileListOLV.AddDecoration(New EditingCellBorderDecoration(True))
        Dim builder As New TypedObjectListView(Of loadedFiles)(FileListOLV)
        builder.GenerateAspectGetters()
        FileListOLV.SetObjects(list)

    End Sub
    ''' <summary>
    ''' Works like the Loadlistview overloads but binds folders to FolderListOLV. It has its own
    ''' name instead of another overload.
    ''' </summary>
    Private Sub LoadFolderlistview(ByVal list As List(Of loadedFolders))
        FolderListOLV.AddDecoration(New EditingCellBorderDecoration(True))
        Dim builder As New TypedObjectListView(Of loadedFolders)(FolderListOLV)
        builder.GenerateAspectGetters()
        FolderListOLV.SetObjects(list)
    End Sub
    ''' <summary>
    ''' Keeps exactly one file shown. With On Error Resume Next, a failing statement is skipped and
    ''' the next one runs, so LoadProgress(False) and updateFileCounts still run if loading the
    ''' header fails.
    ''' </summary>
    Private Sub FileListOLV_SelectionChanged(sender As Object, e As EventArgs) Handles FileListOLV.SelectionChanged
        On Error Resume Next
        ' An empty grid has nothing to show or restore.
        If FileListOLV.GetItemCount < 1 Then
            Return
        End If
        ' This is the case hit when loadFileList sets the selection itself: the row is already
        ' current, so it is only scrolled into view.
        If FileListOLV.SelectedIndex = currentFileIndex Then
            FileListOLV.SelectedItem.EnsureVisible()
            Return
        End If

        ' A negative SelectedIndex means no single row is selected. The previous row is selected
        ' again, and because that index now equals currentFileIndex, the event fires again and
        ' takes the scroll-only path above. For example, if file 5 is shown and the selection is
        ' cleared, row 5 is reselected.
        If FileListOLV.SelectedIndex < 0 Then
            If currentFileIndex >= 0 Then
                FileListOLV.SelectedIndex = currentFileIndex
                FileListOLV.SelectedItem.EnsureVisible()
            Else
                Return
            End If
        Else
            ' A different row was picked, for example row 5 while row 2 was current.
            ' currentFileIndex becomes 5 and the header of fd(5) is loaded below.
            currentFileIndex = FileListOLV.SelectedIndex
            FileListOLV.SelectedItem.EnsureVisible()

            ' Repaints the grid so the new selection is visible before the header load, which may
            ' be slow.
            FileListOLV.Refresh()

            LoadProgress(True)
            resetkeywords()
            LoadValuesForDisplay(fd(FileListOLV.SelectedIndex).fullFileName, FileListOLV.SelectedIndex)
            LoadProgress(False)
            updateFileCounts()

        End If
    End Sub

    ''' <summary>
    ''' Sets FileIndex and AliasFileIndex to -1 on every property and library mapping, which marks
    ''' the keyword as not yet found in the file about to be loaded. The loop bounds come from the
    ''' combo item counts, so each mapping list must have at least as many entries as its combo.
    ''' </summary>
    Private Sub resetkeywords()
        For Loopvar = 0 To NewKeywordPropertyCombo.Items.Count - 1 Step 1
            PropertyMappings(Loopvar).FileIndex = -1
            PropertyMappings(Loopvar).AliasFileIndex = -1
        Next
        For Loopvar = 0 To NewLibKeywordCombo.Items.Count - 1 Step 1
            LibraryMappings(Loopvar).FileIndex = -1
            LibraryMappings(Loopvar).AliasFileIndex = -1
        Next
    End Sub

    ''' <summary>
    ''' Startup runs in a fixed order: settings and columns first, then the command-line load, then
    ''' the progress list and grid sizes. Loading stays True for the whole method and is cleared
    ''' only at its end. On Error Resume Next lets a failing step be skipped without stopping the
    ''' rest.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error Resume Next

        Loading = True

        ' The arguments are captured here but used only near the end, after the lists they load
        ' into have been created.
        Dim arguments As ReadOnlyCollection(Of String) = My.Application.CommandLineArgs
        ' The entry assembly's simple name is kept in my_namespace for later use.
        executing_assembly = Reflection.Assembly.GetEntryAssembly()
        my_namespace = executing_assembly.GetName().Name
        checkVersions()
        newFITSList()
        ' Cell tooltips on both header grids use light monospace text on black, so the fixed-width
        ' header text stays aligned.
        NewHeaderOLV.CellToolTip.BackColor = Color.Black
        NewHeaderOLV.CellToolTip.ForeColor = Color.AntiqueWhite
        NewHeaderOLV.CellToolTip.Font = New Font("Lucida Console", 8.25)
        HeaderValsOLV1.CellToolTip.BackColor = Color.Black
        HeaderValsOLV1.CellToolTip.ForeColor = Color.AntiqueWhite
        HeaderValsOLV1.CellToolTip.Font = New Font("Lucida Console", 8.25)

        HeaderValsOLV1.HeaderToolTip.BackColor = Color.AntiqueWhite
        HeaderValsOLV1.HeaderToolTip.ForeColor = Color.Black
        HeaderValsOLV1.HeaderToolTip.IsBalloon = False

        'RowBorderDecoration
        ' Define a highlight border to draw

        HeaderValsOLV1.CanUseApplicationIdle = False

        ' The hot-item border uses a pen width of 0, no fill and square corners. The same style
        ' object is given to the header grid, the plan grid and the editor grid.
        Dim rowBorder As RowBorderDecoration = New RowBorderDecoration()
        rowBorder.BorderPen = New Pen(Color.Aquamarine, 0)
        rowBorder.FillBrush = Nothing
        rowBorder.CornerRounding = 0.0

        ' Put the border into a HotItemStyle and give the style to the list
        Dim rowBorderHotItemStyle As HotItemStyle = New HotItemStyle()
        rowBorderHotItemStyle.Decoration = rowBorder
        HeaderValsOLV1.HotItemStyle = rowBorderHotItemStyle


        ' These columns get their aspect getters directly, in addition to the ones generated each
        ' time a list is bound.
        Keyword.AspectGetter = Function(x) DirectCast(x, FileHeaderEntry).KeyWord
        hValue.AspectGetter = Function(x) DirectCast(x, FileHeaderEntry).hValue
        Comment.AspectGetter = Function(x) DirectCast(x, FileHeaderEntry).Comment
        NewHeaderOLV.HotItemStyle = rowBorderHotItemStyle

        editKeyWord.AspectGetter = Function(x) DirectCast(x, UpdatePlanEntry).editKeyWord
        EditValOLV.HotItemStyle = rowBorderHotItemStyle

        eKeyword.AspectGetter = Function(x) DirectCast(x, EditEntry).eKeyword
        eValue.AspectGetter = Function(x) DirectCast(x, EditEntry).eValue
        eComment.AspectGetter = Function(x) DirectCast(x, EditEntry).eComment

        ' Both lists start empty so that loadFileList and loadFolderList can check their Count
        ' before anything has been loaded.
        loadedFileList = New List(Of loadedFiles)
        loadedFolderList = New List(Of loadedFolders)

        Size = My.Settings.mySize
        ' The start position is set to Manual so that the saved Location is used instead of the
        ' default placement.
        StartPosition = FormStartPosition.Manual
        Location = My.Settings.myLoc
        WindowState = My.Settings.myState
        AppendFilesChk.CheckState = My.Settings.addFiles
        OverWriteCB.CheckState = My.Settings.oWrite
        loadSavedCB.CheckState = My.Settings.loadSaved
        saveLogCB.CheckState = My.Settings.saveLog
        AppendLogCB.CheckState = My.Settings.appendLog
        AppendLogCB2.CheckState = My.Settings.appendLogSave
        PinCB.CheckState = My.Settings.onTop
        SaveAllCB.CheckState = My.Settings.saveAll
        TBFolderOut.Text = My.Settings.lastTBFolderOut
        ' The text "Input" means the output folder equals the input folder, so the checkbox is set
        ' to match the restored folder text.
        If TBFolderOut.Text = "Input" Then
            InputPathCB.CheckState = CheckState.Checked
        Else
            InputPathCB.CheckState = CheckState.Unchecked
        End If
        STOLCB.CheckState = My.Settings.StolCB
        EditPlanCB.CheckState = My.Settings.EditPlanCB
        EditSaveCB.CheckState = My.Settings.EditSaveCB

        ' Tooltip timings in milliseconds: each tip stays up for 30 seconds, appears after 100 ms,
        ' and reappears after 50 ms when moving between controls.
        toolTip1.AutoPopDelay = 30000
        toolTip1.InitialDelay = 100
        toolTip1.ReshowDelay = 50

        ' Force the ToolTip text to be displayed whether or not the form is active.
        toolTip1.ShowAlways = True

        FileListOLV.EmptyListMsg = "To Load FITS Files" + Environment.NewLine + "Drag them into here from the 'File Explorer' at right" _
                    + Environment.NewLine + "or" + Environment.NewLine + "Press the Load button below"

        toolTip1.SetToolTip(STOLCB, "Show Tab On Load" + Environment.NewLine + "The View will switch back to the 'Header Entries' Tab whenever a header is loaded. ")
        toolTip1.SetToolTip(LoadImages, "Load FITS images" + Environment.NewLine + "Loaded FITS headers can be viewed and used to create Update Plan entries")
        toolTip1.SetToolTip(AppendFilesChk, "When loading files, add them to the current list")
        toolTip1.SetToolTip(navigationHistoryCombo, "Navigation History. Selectable list of folders navigated.")
        toolTip1.SetToolTip(BackButton, "Navigate to the previous folder in the Navigation History List.")
        toolTip1.SetToolTip(ForwardButton, "Navigate to the next folder in the Navigation History List.")

        toolTip1.SetToolTip(NoneButton, "Deselect (UnCheck) all loaded files")
        toolTip1.SetToolTip(AllButton, "Select (Check) all loaded files")
        toolTip1.SetToolTip(RemoveFileButton, "Remove (unload) all selected (Checked) files from the list")
        toolTip1.SetToolTip(SelectCountMsg, "The number of loaded files that are selected (Checked)")
        toolTip1.SetToolTip(fileCountMsg, "The number of Files currently loaded")

        toolTip1.SetToolTip(OverWriteCB, "Overwrite existing files when Updating.")
        toolTip1.SetToolTip(loadSavedCB, "Load and/or re-load files after Update")
        toolTip1.SetToolTip(saveLogCB, "Save a log of all header processing performed in the output folder")
        toolTip1.SetToolTip(AppendLogCB, "Add new log entries to existing log file if it exists in the folder" _
                                + Environment.NewLine + "This applies to 'Save' button at right, when saving the currently displayed Log " _
                                + Environment.NewLine + "If not checked, the existing log file will be replaced when the next log is Saved.")
        toolTip1.SetToolTip(AppendLogCB2, "Add new log entries to existing log file if it exists in the folder" _
                                + Environment.NewLine + "This applies to 'Save Log' checkbox at left during Execution " _
                                + Environment.NewLine + "If not checked, the existing log file will be replaced when the next log is Saved.")
        toolTip1.SetToolTip(SaveButton, "Apply the Update Plan to all selected (Checked) files and save them")

        toolTip1.SetToolTip(ClipCpyBut, "Copy the displayed log to the clipboard")
        toolTip1.SetToolTip(ClipFileBut, "Save the displayed log to /My Documents/FITS4Win2/TORDAREX_Process_Log.txt. Note that the Append Log checkbox applies.")

        toolTip1.SetToolTip(TBFolderIn, "Folder the current file was loaded from. Cannot be changed.")
        toolTip1.SetToolTip(TBFolderOut, "Click to change the output path for saved files")
        toolTip1.SetToolTip(InputPathCB, "If checked, sets the Save Path to the Input Path " _
                                + Environment.NewLine + " images will be replaced " _
                                + Environment.NewLine + " if Overwrite is also checked")
        toolTip1.SetToolTip(NewKeywordPropertyCombo, "Property Name List. " _
                                + Environment.NewLine + "Each entry is a Windows property name and represents a single BASE FITS Keyword " _
                                + Environment.NewLine + "entry in the Library and 0 or more synonymous keywords." _
                                + Environment.NewLine + "Select a Property Name to search for a matching  or " _
                                + Environment.NewLine + "synonomous Keyword in the displayed header.")
        toolTip1.SetToolTip(NewLibKeywordCombo, "FITS Library Keyword List" _
                                + Environment.NewLine + "The internal FITS Keyword Library" _
                                + Environment.NewLine + "Select a Keyword to: find it in the header, " _
                                + Environment.NewLine + "view keyword details or create an update.")
        toolTip1.SetToolTip(PlanUpdateBut, "Add an entry to the plan to Update exact matches of the current header record," _
                                + Environment.NewLine + "with the Editor data. ")
        toolTip1.SetToolTip(PlanInsertBut, "Add an entry to the plan to Insert the Editor data" _
                                + Environment.NewLine + "The Editor must contain a Value for the Inserted Keyword" _
                                + Environment.NewLine + "The entry will be inserted only if not already in the header, except where the Keyword can be duplicated")
        toolTip1.SetToolTip(PlanReplaceBut, "Replace any data for this Keyword with the Editor data" _
                                + Environment.NewLine + "The Editor must contain the new data" _
                                + Environment.NewLine + "The header will only be updated if the keyword exists.")
        toolTip1.SetToolTip(PlanDelBut, "Add an entry to the plan to Delete any header record matching the Keyword+Data above" _
                                + Environment.NewLine + "The record will be deleted only if it exactly matches this record")

        toolTip1.SetToolTip(NoPlanEntriesBut, "Deselect (Uncheck) all Update Plan entries")
        toolTip1.SetToolTip(AllPlanEntriesBut, "Select (Check) all Update Plan entries")
        toolTip1.SetToolTip(SelEntryCountMsg, "The number of selected (Checked) Update Plan entries")
        toolTip1.SetToolTip(EntryCountMsg, "The number of Update Plan entries")
        toolTip1.SetToolTip(RemovePlansBut, "Remove selected (Checked) entries from the Update Plan")

        toolTip1.SetToolTip(SaveAllCB, "Save All selected files even if they are not modified during processing. Applies only when Input and Output folders are different.")
        toolTip1.SetToolTip(SaveArrowBut, "Select a folder for processed files when saving")

        toolTip1.SetToolTip(MatchingLight, "Base Keyword for FITS4Win2 Image Property")
        toolTip1.SetToolTip(NotMatchingLight, "Keyword has no matching FITS4Win2 Property")
        toolTip1.SetToolTip(AliasMatchingLight, "Keyword is a synonym of the FITS4Win2 Base Keyword mapped to this Property" _
                                + Environment.NewLine + "Its value will be used for the property if the Base Keyword does not exist")
        toolTip1.SetToolTip(HeaderMatchLight, "Keyword found in header")
        toolTip1.SetToolTip(HeaderNoMatchLight, "Keyword not found in header")
        toolTip1.SetToolTip(HeaderAliasLight, "Synonymous Keyword found in header")

        ' The pattern is a negated character class with *, so it matches runs of characters
        ' outside the listed letters, digits, whitespace and punctuation, and it can also match an
        ' empty run.
        masterRegex = "[^A-Za-z0-9_\s\:\-\+\.\;\,\""\''\*\@\#\$\%\&\*\=\(\)\:\<\>\./\\]*"
        EditEntryList = New List(Of EditEntry)
        ' Turns on check boxes in sub-item cells of the file grid.
        FileListOLV.SetupSubItemCheckBoxes()
        ' Runs after the file, folder and editor lists exist, so files named on the command line
        ' have somewhere to load into.
        loadFromCommandLine(arguments, 0)
        triggeredby = ProcID.Myself
        ProgressList = New List(Of ProgressEntry)
        SetOLVSizes()
        ' Setting -1 means the next row selection in the file grid never matches currentFileIndex,
        ' so that selection loads its file's header.
        currentFileIndex = -1


        Loading = False
    End Sub

    ''' <summary>
    ''' Signals both selectionChanged and itemsChanged once the shell browser finishes listing a
    ''' folder. uiDecoupleTimer_Tick picks up these signals on the UI thread.
    ''' </summary>
    Private Sub explorerBrowser_ViewEnumerationComplete(ByVal sender As Object, ByVal args As EventArgs) _
Handles ExplorerBrowser.ViewEnumerationComplete
        Me.BeginInvoke(New MethodInvoker(Sub()

                                         End Sub))
        selectionChanged.Set()
        itemsChanged.Set()
    End Sub

    ''' <summary>
    ''' Each wait lasts at most 1 ms, so a tick never blocks the UI. When either signal is set, the
    ''' message box shows the browser's current item and selection counts.
    ''' </summary>
    Private Sub uiDecoupleTimer_Tick(ByVal sender As Object, ByVal args As EventArgs) Handles uiDecoupleTimer.Tick
        If selectionChanged.WaitOne(1) Then
            MessageTextBox.Text = "Files: " + ExplorerBrowser.Items.Count.ToString + "    Selected: " +
               ExplorerBrowser.SelectedItems.Count.ToString
        End If

        If itemsChanged.WaitOne(1) Then
            MessageTextBox.Text = "Files: " + ExplorerBrowser.Items.Count.ToString + "    Selected: " +
               ExplorerBrowser.SelectedItems.Count.ToString
        End If
    End Sub
    ''' <summary>
    ''' Navigates the shell browser after the form is shown, with the base OnShown call made first.
    ''' A blank or nonexistent lastNavFolder falls back to the Desktop. A COMException from
    ''' navigation is ignored, so startup carries on with the browser unchanged.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        Try
            MyBase.OnShown(e)
            If Not String.IsNullOrWhiteSpace(lastNavFolder) Then
                If Directory.Exists(lastNavFolder) Then
                    ExplorerBrowser.Navigate(ShellFileSystemFolder.FromFolderPath(lastNavFolder))
                Else
                    ExplorerBrowser.Navigate(KnownFolders.Desktop)
                End If
            Else
                ExplorerBrowser.Navigate(KnownFolders.Desktop)
            End If
        Catch ex As COMException

        End Try

    End Sub

    ''' <summary>
    ''' Queues ShowNavigationLogChange on the form's thread with BeginInvoke and returns without
    ''' waiting. Any exception raised while queuing is ignored, so a navigation log change never
    ''' raises an error at the caller.
    ''' </summary>
    Private Sub NavigationLog_NavigationLogChanged _
(ByVal sender As Object, ByVal args As NavigationLogEventArgs)

        Try
            Me.BeginInvoke(New MethodInvoker(Sub()
                                                 ShowNavigationLogChange(args)

                                             End Sub))

        Catch ex As Exception

        End Try

    End Sub

End Class
