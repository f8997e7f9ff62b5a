' Handles the form's Update Plan actions, the message and tooltip text, the choice of output
' folder, and saving and loading of the process log. The plan actions read the single editor entry
' EditEntryList(0) and the card selected in HeaderValsOLV1, whose index also indexes
' singleFileHeader. They ask FindEdit whether an equal edit is already planned and pass new edits
' to addMod. Two shared fields coordinate the handlers: triggeredby marks which action is running
' and is handed back to ProcID.Myself only by the handler whose value it still holds, while
' appIsCurrently names the source mode the planning routines check and is reset to isNothing
' afterwards. Option Compare Text makes every string = and StrComp in this file ignore case.
Option Compare Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports System.Text
Imports System.Runtime.InteropServices
Imports BrightIdeasSoftware 'this is a reference to the ObjectListView object, which is a very good control.
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.WindowsAPICodePack.Controls
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plans removal of every occurrence of the editor keyword, using the match text "Any value".
    ''' It plans only when triggeredby is Myself or already setDeleteAll; under any other marker it
    ''' plans nothing but still resets appIsCurrently.
    ''' </summary>
    Private Sub DelAll()
        ' With On Error Resume Next a failing statement is skipped and the next one runs, so an
        ' error part way through still reaches the triggeredby and appIsCurrently resets below.
        On Error Resume Next
        Dim deletionPlanned As Boolean = False

        ' An empty editor list has no EditEntryList(0) to read, so this returns before triggeredby
        ' or appIsCurrently is touched.
        If EditValOLV.Items.Count <= 0 Then 'no data in fields, exiting
            Return
        End If

        Dim LibraryIndex As Integer = -1

        If triggeredby = ProcID.Myself Then
            triggeredby = ProcID.setDeleteAll
        End If

        If triggeredby = ProcID.setDeleteAll Then
            LibraryIndex = findKeywordInLibrary(EditEntryList(0).eKeyword)

            ' A non-negative FindEdit result means the same delete-all is already planned; the
            ' match text is the keyword joined to "Any value", e.g. GAIN gives "GAINAny value".
            If FindEdit(EditEntryList(0).eKeyword, EditEntryList(0).eKeyword & "Any value", ISCurrentlyTypes.IsDeletingAllKeyword, 0) < 0 Then
                ' A negative LibraryIndex means the keyword is not in the library; such a keyword
                ' is planned without the IsEditable check, and row 0 is passed as the header index
                ' instead of the selected row.
                If LibraryIndex >= 0 Then
                    If fdt(LibraryIndex).IsEditable Then
                        addMod(EditEntryList(0).eKeyword, "Any value", Nothing, Nothing, Nothing, "Deleted", ISCurrentlyTypes.IsDeletingAllKeyword, False, EditEntryList(0).edataType, HeaderValsOLV1.SelectedIndex)
                        MessageTextBox.Text = EditEntryList(0).eKeyword & " marked for all Keyword deletion in the Update Plan"

                        deletionPlanned = True 'needed because appIsCurrently has to be set to isNothing to avoid crossing threads.
                    Else
                        MessageTextBox.Text = EditEntryList(0).eKeyword & " cannot be deleted according to dictionary. "
                    End If

                Else
                    MessageTextBox.Text = EditEntryList(0).eKeyword & " marked for all Keyword deletion in the Update Plan"
                    addMod(EditEntryList(0).eKeyword, "Any value", Nothing, Nothing, Nothing, "Deleted", ISCurrentlyTypes.IsDeletingAllKeyword, False, EditEntryList(0).edataType, 0)

                    deletionPlanned = True 'needed because appIsCurrently has to be set to isNothing to avoid crossing threads.
                End If
            Else
                MessageTextBox.Text = " Matching deletion already exists in the Update Plan. Not added."
            End If
        End If
        ' Handing triggeredby back only while it still holds setDeleteAll leaves another action's
        ' marker in place.
        If triggeredby = ProcID.setDeleteAll Then triggeredby = ProcID.Myself
        appIsCurrently = ISCurrentlyTypes.isNothing

        If deletionPlanned Then
            ' prepareEdit runs only after appIsCurrently has been reset, and only when an edit was
            ' actually added.
            prepareEdit(ProcID.updateButton)
        End If

    End Sub


    ''' <summary>
    ''' The tooltip shows the whole message, with each occurrence of the four-character text /r/n
    ''' turned into a line break by FormatStops2.
    ''' </summary>
    Private Sub MessageTextBox_MouseHover(sender As Object, e As EventArgs) Handles MessageTextBox.MouseHover

        toolTip1.SetToolTip(MessageTextBox, FormatStops2(MessageTextBox.Text, "/r/n"))

    End Sub

    ''' <summary>
    ''' Splits inMessage at each occurrence of inDelimiter and joins the trimmed pieces with new
    ''' lines. For example "ab || cd" with delimiter "||" gives "ab", a new line, then "cd".
    ''' </summary>
    Public Function FormatStops(ByVal inMessage As String, ByVal inDelimiter As String) As String

        'check for the presence of the delimiter, then cut it out.
        '   replace it with a new line
        On Error Resume Next
        Dim ThisString As String = inMessage, returnString As String = ""
        Dim runningTotalLength As Integer = 0

        Dim currentCRPlace As Integer = InStr(ThisString, inDelimiter)
        ' InStr is 1-based and returns 0 when the delimiter is absent, so the loop stops when the
        ' delimiter is absent or sits at the very start; whatever text is left is then appended
        ' unchanged.
        While (currentCRPlace - runningTotalLength) > 1

            returnString &= LTrim(RTrim(ThisString.Substring(runningTotalLength, currentCRPlace - 1))) & Environment.NewLine
            ' currentCRPlace is 1-based, so as a 0-based index currentCRPlace + 1 skips two
            ' characters from the delimiter's start; for "ab||cd", InStr gives 3 and Substring(4)
            ' leaves "cd".
            ThisString = LTrim(RTrim(ThisString.Substring(currentCRPlace + 1)))
            runningTotalLength = 0
            currentCRPlace = InStr(ThisString, inDelimiter)

        End While
        If ThisString <> "" Then
            returnString &= ThisString
        End If

        Return returnString

    End Function

    ''' <summary>
    ''' Replaces every occurrence of inDelimiter with Environment.NewLine. If inMessage is Nothing
    ''' the failing Replace is skipped under On Error Resume Next and an empty string is returned.
    ''' </summary>
    Public Function FormatStops2(ByVal inMessage As String, ByVal inDelimiter As String) As String
        'cleaner version of FormatStops
        On Error Resume Next
        Dim returnString As String = ""

        returnString = inMessage.Replace(inDelimiter, Environment.NewLine)

        Return returnString

    End Function
    ''' <summary>
    ''' Plans an insert of the editor keyword, value and comment. It needs a non-empty editor list,
    ''' an entry that is not locked, and a non-empty value.
    ''' </summary>
    Private Sub PlanInsertBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlanInsertBut.Click
        'button will be used to insert the current library keyword, value and comment into the header.

        If EditEntryList Is Nothing OrElse EditEntryList.Count < 1 Then
            displayMessage("Nothing in Editor. Updates are based on the Editor data. Options: i) Click header, ii) Select from Keyword Library or Property List", True)
            Return
        End If

        If Not EditEntryList(0).GeteStatus = editedValueStatus.isLocked Then

            ' InsertVal acts only in the fromLibrary mode, so the mode must be set before it is
            ' called.
            appIsCurrently = ISCurrentlyTypes.fromLibrary

            If String.IsNullOrEmpty(EditEntryList(0).eValue) Then
                displayMessage("No value entered for Keyword insert. Please enter a value and try again", False, True)
            Else
                triggeredby = ProcID.insertButton
                InsertVal()
            End If
        Else
            displayMessage("Cannot Insert Locked Keyword", False, False)
        End If

        If triggeredby = ProcID.insertButton Then triggeredby = ProcID.Myself


    End Sub

    ''' <summary>
    ''' Calls InsertGlobal(True, False) only in the fromLibrary mode, then always resets
    ''' appIsCurrently to isNothing, so each insert needs the mode set again by its caller.
    ''' </summary>
    Private Sub InsertVal()

        If appIsCurrently = ISCurrentlyTypes.fromLibrary Then
            InsertGlobal(True, False)
        End If
        appIsCurrently = ISCurrentlyTypes.isNothing

    End Sub

    Private Sub HeaderValsOLV1_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles HeaderValsOLV1.ItemSelectionChanged

    End Sub

    Private Sub HeaderValsOLV1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Enter returns at once and other keys fall through to the end, so this handler changes no
    ''' state itself.
    ''' </summary>
    Private Sub newValueTB_KeyDown(sender As Object, e As KeyEventArgs)
        'has to be hooked to the FastInsertButton

        If e.KeyData = Keys.Enter Then

            Return

        End If
    End Sub

    ''' <summary>
    ''' Plans an update of the selected header card from the editor entry, in the fromHeader mode
    ''' that insertupdate requires. Locked entries are refused with a message.
    ''' </summary>
    Private Sub PlanUpdateBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlanUpdateBut.Click

        If EditEntryList Is Nothing OrElse EditEntryList.Count < 1 Then
            displayMessage("Nothing in Editor. Updates are based on the Editor data. Options: i) Click header, ii) Select from Keyword Library or Property List", True)
            Return
        End If

        If Not EditEntryList(0).GeteStatus = editedValueStatus.isLocked Then
            appIsCurrently = ISCurrentlyTypes.fromHeader
            triggeredby = ProcID.updateButton
            insertupdate()
        Else
            displayMessage("Cannot Update Locked Keyword", False, True)
        End If

        If triggeredby = ProcID.updateButton Then triggeredby = ProcID.Myself

    End Sub

    ''' <summary>
    ''' Plans replacing the selected header card's data with the editor's keyword, value and
    ''' comment, in the fromAny mode. It needs a selected header row and a non-blank editor value or
    ''' comment.
    ''' </summary>
    Private Sub InsertReplace()
        Dim hCN As String = "", hCV As String = "", hCC As String = "", hKeyLoc As Integer = -1
        Dim modAdded As Boolean = False
        Dim editStat As editedValueStatus = EditEntryList(0).GeteStatus

        If Not HeaderValsOLV1.SelectedIndex < 0 Then
            hCN = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName
            ' The header side of the match string is the card name followed by the fixed text
            ' "Anything", so the FindEdit lookup does not depend on the selected card's current
            ' value or comment.
            hCV = "Anything"
            hCC = ""
        Else
            displayMessage("Cannot Replace. No target record selected in Header.", False, True)
            Return

        End If

        Dim edKeyword As String = EditEntryList(0).eKeyword, edValue As String = EditEntryList(0).eValue, edComment As String = EditEntryList(0).eComment
        Dim edDatatype As FITSdataType = EditEntryList(0).edataType

        ' A value and comment that are both blank after trimming leave nothing to write; e.g.
        ' value "  " with an empty comment is refused here.
        If String.IsNullOrEmpty(LTrim(RTrim(edValue)) + LTrim(RTrim(edComment))) Then 'nothing to replace/insert
            displayMessage("Cannot plan Replace without Editor Values. Enter new value to update the header data with. ", False, True)
            Return
        End If

        prepareRemoveMod = -1

        Dim newmodstring As String = LTrim(RTrim(edKeyword + edValue + edComment))
        Dim hCardStr As String = LTrim(RTrim(hCN + hCV + hCC))

        Dim returnedMod As Short = -1
        ' A negative return means no equal edit is in the plan yet; any other value blocks a
        ' duplicate.
        returnedMod = FindEdit(edKeyword, hCardStr, newmodstring, ISCurrentlyTypes.fromAny)

        If returnedMod < 0 Then


            If newmodstring.Length > 0 Then
                ' The data type comes from the library entry linked to the header card, and stays
                ' isUnknown when the card has no library index.
                Dim ndtype As FITSdataType = FITSdataType.isUnknown

                If Not HeaderValsOLV1.SelectedIndex < 0 Then
                    hKeyLoc = singleFileHeader(HeaderValsOLV1.SelectedIndex).libraryIndex
                    If Not hKeyLoc < 0 Then
                        ndtype = fdt(hKeyLoc).FDatatype

                    End If
                    ' The header card's current value and comment are passed as the old data, with
                    ' "=" as the assignment, then the editor value and right-trimmed comment as
                    ' the new data.
                    addMod(edKeyword, singleFileHeader(HeaderValsOLV1.SelectedIndex).CardValue, "=", singleFileHeader(HeaderValsOLV1.SelectedIndex).CardComment, edValue, RTrim(edComment), ISCurrentlyTypes.fromAny, False, ndtype, HeaderValsOLV1.SelectedIndex) 'insert value for keywords without values
                    displayMessage("Data replacement in " + edKeyword + " was added to the Update Plan. ", False, False)
                    modAdded = True
                End If

            End If

        Else
            displayMessage("Matching update already exists in the plan. Not added. ", False, False)
        End If

    End Sub


    ''' <summary>
    ''' Plans an update of the selected header card, but only in the fromHeader mode. It checks in
    ''' this order: a selected row, the same keyword in header and editor, a non-blank editor value
    ''' or comment, no equal planned edit, and a change from the current card.
    ''' </summary>
    Private Sub insertupdate()
        Dim hCN As String = "", hCV As String = "", hCC As String = "", hKeyLoc As Integer = -1
        Dim modAdded As Boolean = False
        Dim editStat As editedValueStatus = EditEntryList(0).GeteStatus

        If appIsCurrently = ISCurrentlyTypes.fromHeader Then


            If Not HeaderValsOLV1.SelectedIndex < 0 Then
                hCN = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName
                hCV = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardValue
                hCC = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardComment
            Else
                displayMessage("Cannot Replace. No target record selected in Header.", False, True)
                Return

            End If

            Dim edKeyword As String = EditEntryList(0).eKeyword, edValue As String = EditEntryList(0).eValue, edComment As String = EditEntryList(0).eComment
            Dim edDatatype As FITSdataType = EditEntryList(0).edataType

            ' The keywords are trimmed and lowered, so "Gain " in the header matches "GAIN" in the
            ' editor.
            If Not LTrim(RTrim(hCN.ToLower)) = LTrim(RTrim(edKeyword.ToLower)) Then
                displayMessage("Cannot plan Update. Header keyword and editor keyword are different. ", False, True)
                Return
            End If


            If String.IsNullOrEmpty(LTrim(RTrim(edValue)) + LTrim(RTrim(edComment))) Then 'nothing to replace/insert
                displayMessage("Cannot plan Update without Editor Values. Enter a new Value to update the header value to, then try again. ", False, True)
                Return
            End If

            prepareRemoveMod = -1

            Dim newmodstring As String = LTrim(RTrim(edKeyword + edValue + edComment))
            Dim hCardStr As String = LTrim(RTrim(hCN + hCV + hCC))

            Dim returnedMod As Short = -1
            returnedMod = FindEdit(edKeyword, hCardStr, newmodstring, ISCurrentlyTypes.fromHeader)

            If returnedMod < 0 Then
                If newmodstring.Length > 0 Then
                    ' StrComp returns 0 for equal strings and, under Option Compare Text, ignores
                    ' case. A card GAIN with value " 2 " and an empty comment gives "GAIN2", the
                    ' same as editor GAIN, 2 and an empty comment, so no edit is added.
                    If StrComp(LTrim(RTrim(hCN + LTrim(RTrim(hCV)) + hCC)), newmodstring) <> 0 Then
                        Dim ndtype As FITSdataType = FITSdataType.isUnknown

                        If Not HeaderValsOLV1.SelectedIndex < 0 Then
                            hKeyLoc = singleFileHeader(HeaderValsOLV1.SelectedIndex).libraryIndex
                            If Not hKeyLoc < 0 Then
                                ndtype = fdt(hKeyLoc).FDatatype


                            End If
                            addMod(edKeyword, singleFileHeader(HeaderValsOLV1.SelectedIndex).CardValue, "=", singleFileHeader(HeaderValsOLV1.SelectedIndex).CardComment, edValue, RTrim(edComment), ISCurrentlyTypes.fromHeader, False, ndtype, HeaderValsOLV1.SelectedIndex) 'update value for keywords without values
                            displayMessage("Update to " + edKeyword + " was added to the Update Plan. ", False, False)
                            modAdded = True
                        End If
                    Else
                        displayMessage("Update requires Editor data and header data to be different. Update not added.", False, True)
                    End If

                End If
            Else
                displayMessage("Matching update already exists in the plan. Not added. ", False, False)

            End If

        End If

    End Sub

    ''' <summary>
    ''' The planning methods read only EditEntryList(0), so leaving the editor drops any unfinished
    ''' cell edit and puts the selection back on the first row.
    ''' </summary>
    Private Sub editvalolv_Leaving(sender As Object, e As EventArgs) Handles EditValOLV.Leave

        If EditValOLV.Items.Count > 0 Then
            EditValOLV.CancelCellEdit()
            EditValOLV.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Keeps the selection on row 0 whichever row was clicked.
    ''' </summary>
    Private Sub EditValOLV_CellClick(sender As Object, e As CellClickEventArgs) Handles EditValOLV.CellClick

        If EditValOLV.Items.Count > 0 Then
            EditValOLV.SelectedIndex = 0
        End If

    End Sub

    Private Sub ShortRegName_Click(sender As Object, e As EventArgs) Handles ShortRegName.Click

    End Sub

    Private Sub editGB_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If EditValOLV.Items.Count > 0 Then
            EditValOLV.CancelCellEdit()
            EditValOLV.SelectedIndex = 0
        End If

    End Sub

    Private Sub TBFolderOut_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TBFolderOut.MouseClick
        selectSaveFolder()

    End Sub

    ''' <summary>
    ''' Lets the user choose the output folder, stores it in My.Settings.lastTBFolderOut and syncs
    ''' InputPathCB. The text "Input" marks saving beside the input files.
    ''' </summary>
    Public Sub selectSaveFolder()
        Dim oFolder As String = TBFolderOut.Text
        displayMessage("Select a target folder for updated images to be saved.", False, True)
        Me.FolderBrowserDialog1.Description = "TORDAREX - Select Folder to Save Updated Images"
        Me.FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer

        ' With "Input" shown, the dialog starts from TrimFolder(TBFolderIn.Text); the comparison
        ' ignores case under Option Compare Text.
        If TBFolderOut.Text = "Input" Then

            FolderBrowserDialog1.SelectedPath = TrimFolder(TBFolderIn.Text)
        Else
            FolderBrowserDialog1.SelectedPath = TBFolderOut.Text
        End If

        If FolderBrowserDialog1.ShowDialog = DialogResult.OK And FolderBrowserDialog1.SelectedPath.Length > 0 Then
            TBFolderOut.Text = FolderBrowserDialog1.SelectedPath

            ' InStrRev gives the 1-based position of the last "\", so for "C:\Out" (length 6) it
            ' returns 3 and a "\" is appended to make "C:\Out\".
            If InStrRev(TBFolderOut.Text, "\") <> TBFolderOut.Text.Length Then
                TBFolderOut.Text &= "\"
            End If
        Else
            ' When the dialog is closed without a path, the previous text is kept, or "Input" if
            ' there was none. A cancelled dialog that still holds a path leaves the text as it is.
            If FolderBrowserDialog1.SelectedPath.Length = 0 Then
                If Not String.IsNullOrEmpty(oFolder) Then
                    TBFolderOut.Text = oFolder
                Else
                    TBFolderOut.Text = "Input"
                End If

            End If

        End If

        ' The setting is saved before InputPathCB changes, because unchecking it runs
        ' InputPathCB_CheckedChanged, which reloads TBFolderOut from lastTBFolderOut and blanks it
        ' if that folder does not exist.
        My.Settings.lastTBFolderOut = TBFolderOut.Text

        ' The check box follows the folder text: checked only for "Input", unchecked for a real
        ' folder. Each state change runs InputPathCB_CheckedChanged.
        If TBFolderOut.Text = "Input" Then
            If InputPathCB.CheckState = CheckState.Unchecked Then InputPathCB.CheckState = CheckState.Checked

        Else
            If InputPathCB.CheckState = CheckState.Checked Then InputPathCB.CheckState = CheckState.Unchecked
        End If

    End Sub


    Private Sub HeaderValsOLV1_MouseUp(sender As Object, e As MouseEventArgs)


    End Sub

    Private Sub FileListOLV_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileListOLV.SizeChanged
        'forces the scroll bars to not appear on the FileListOLV by adjusting the width first column to be the width of the OLV
        LoadedFilename.Width = FileListOLV.ClientSize.Width
    End Sub


    Private Sub PictureBox3_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        selectSaveFolder()
    End Sub

    Private Sub LoadArrowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadFromDialog()
    End Sub

    Private Sub SaveArrowBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveArrowBut.Click
        selectSaveFolder()
    End Sub

    ''' <summary>
    ''' Only clears the Saving flag; this handler stops nothing else itself.
    ''' </summary>
    Private Sub CancelBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBut.Click
        Saving = False

    End Sub

    ''' <summary>
    ''' Repaints the progress bar on each tick, which can happen during the Application.DoEvents
    ''' call in HeaderValsOLV1_SelectionChanged.
    ''' </summary>
    Private Sub LoadTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadTimer.Tick
        LoadProgressBar.Refresh()
    End Sub

    Private Sub ClipCpyBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClipCpyBut.Click
        CopyListBoxToClipboard(LogLB)
    End Sub

    ''' <summary>
    ''' Builds one string from all items, each followed by a new line (including the last), and
    ''' places it on the clipboard. An empty list only shows a message and leaves the clipboard as
    ''' it was.
    ''' </summary>
    Public Sub CopyListBoxToClipboard(ByVal lb As System.Windows.Forms.ListBox)
        Dim ls As New System.Text.StringBuilder
        If lb.Items.Count > 0 Then
            For i As Integer = 0 To lb.Items.Count - 1
                ls.Append(lb.Items.Item(i).ToString)
                ls.Append(vbNewLine)
            Next
            My.Computer.Clipboard.SetText(ls.ToString)
            displayMessage("Log entries copied to Clipboard", False, False)

        Else
            displayMessage("Nothing to copy. No activity logged. No Log Loaded.", False, True)
        End If

    End Sub

    ''' <summary>
    ''' ResizeEnd fires once after the user finishes resizing, so the list sizes are recalculated
    ''' and the form repainted once rather than during the drag.
    ''' </summary>
    Private Sub Form1_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

        SetOLVSizes()
        Me.Refresh()
        Me.FileListOLV.Refresh()

    End Sub

    ''' <summary>
    ''' Copies the check state into fd using the row index, which relies on FileListOLV rows being
    ''' in the same order as fd, then refreshes the counts.
    ''' </summary>
    Private Sub FileListOLV_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles FileListOLV.ItemChecked

        If e.Item.Checked Then
            fd(e.Item.Index).isSelected = True
        Else
            fd(e.Item.Index).isSelected = False
        End If
        updateFileCounts()

    End Sub

    Private Sub HeaderValsOLV1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HeaderValsOLV1.MouseClick

    End Sub

    ''' <summary>
    ''' Clicking either combo sets triggeredby without checking it, so
    ''' HeaderValsOLV1_SelectionChanged ignores selection changes until another handler hands it
    ''' back to Myself.
    ''' </summary>
    Private Sub NewLibKeywordCombo_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NewLibKeywordCombo.MouseClick
        triggeredby = ProcID.LibraryCombo

    End Sub

    Private Sub NewKeywordPropertyCombo_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NewKeywordPropertyCombo.MouseClick
        triggeredby = ProcID.PropertyCombo
    End Sub

    Private Sub HeaderValsOLV1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub NewLibKeywordCombo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewLibKeywordCombo.Click
        triggeredby = ProcID.LibraryCombo
    End Sub

    ''' <summary>
    ''' The form stays above other windows only while PinCB is checked.
    ''' </summary>
    Private Sub PinCB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PinCB.CheckedChanged
        If PinCB.Checked Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' A checked LogLoadedCB means LogLB holds the file read by readLogFile rather than this
    ''' session's log, so nothing is saved. Passing 1 makes SaveLogFile use AppendLogCB.
    ''' </summary>
    Private Sub ClipFileBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClipFileBut.Click
        If LogLoadedCB.CheckState = CheckState.Checked Then
            displayMessage("Log not saved. Displayed Log is current.", False, True)
            Return
        End If

        SaveLogFile(1)
    End Sub

    ''' <summary>
    ''' Writes LogLB to TORDAREX_Process_Log.txt in a subfolder of the user's Documents folder,
    ''' creating the subfolder if needed.
    ''' </summary>
    Private Sub SaveLogFile(ByVal SaveOrRun As Integer)
        ' SpecialFolder.Personal is the user's Documents folder. The log file goes into a fixed
        ' subfolder under it, which is created when absent.
        Dim filepath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Dim finalstring As New StringBuilder
        Dim CanProceed As Boolean = True

        If String.IsNullOrEmpty(filepath) Or String.IsNullOrEmpty(filepath) Or Not System.IO.Directory.Exists(filepath) Then
            MessageBox.Show("Path for log could not be determined. Log not saved", "TORDAREX - Log file save", MessageBoxButtons.OK)
            CanProceed = False
        Else
            filepath = filepath + "\FITS4Win2"
            If Not System.IO.Directory.Exists(filepath) Then
                Try
                    System.IO.Directory.CreateDirectory(filepath)
                Catch ex As Exception
                    MessageBox.Show("Path for log could not be created. Log not saved", "TORDAREX - Log file save", MessageBoxButtons.OK)
                    CanProceed = False
                End Try
            End If

        End If

        If CanProceed Then

            Try
                filepath = filepath + "\TORDAREX_Process_Log.txt"

                Dim TextOutStream As System.IO.StreamWriter
                If System.IO.File.Exists(filepath) Then
                    ' An existing file is appended to only when the check box for this caller is
                    ' checked: AppendLogCB when SaveOrRun is 1, AppendLogCB2 when it is 0.
                    ' Otherwise, or when the file is new, it is overwritten.
                    If (SaveOrRun = 1 And AppendLogCB.CheckState = CheckState.Checked) Or (SaveOrRun = 0 And AppendLogCB2.CheckState = CheckState.Checked) Then
                        TextOutStream = New System.IO.StreamWriter(filepath, True)
                    Else
                        TextOutStream = New System.IO.StreamWriter(filepath, False)
                    End If
                Else
                    TextOutStream = New System.IO.StreamWriter(filepath, False)
                End If
                ' All lines are gathered first and written in one call, each followed by a new
                ' line.
                For index As Integer = 0 To LogLB.Items.Count - 1

                    finalstring.Append(LogLB.Items.Item(index).ToString)
                    finalstring.Append(vbNewLine)

                Next

                TextOutStream.Write(finalstring)
                TextOutStream.Close()
                displayMessage("Log Saved", False, False)
                ' After a save LogLB is treated as the session log again, so later saves are
                ' allowed.
                LogLoadedCB.CheckState = CheckState.Unchecked

            Catch exc As Exception

                displayMessage("Log Write Error: " & exc.Message, False, True)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Replaces LogLB's contents with the lines of the saved log file and marks the box as showing
    ''' the loaded log. It does nothing when that log is already displayed.
    ''' </summary>
    Public Sub readLogFile()
        Dim filepath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Dim finalstring As New StringBuilder
        Dim CanProceed As Boolean = True
        filepath = filepath + "\FITS4Win2"
        If LogLoadedCB.CheckState = CheckState.Checked Then
            displayMessage("Current Log is already displayed", False, True)
            CanProceed = False
        End If
        ' The And CanProceed term keeps the absent-folder message box from appearing when the log
        ' is already shown.
        If String.IsNullOrEmpty(filepath) Or String.IsNullOrEmpty(filepath) Or (Not System.IO.Directory.Exists(filepath) And CanProceed) Then
            MessageBox.Show("Path for log could not be determined." & Environment.NewLine & "Log could not be read", "TORDAREX - Log file Read", MessageBoxButtons.OK)
            CanProceed = False
        End If

        If CanProceed Then

            Try
                filepath = filepath + "\TORDAREX_Process_Log.txt"

                Dim LogInStream As System.IO.StreamReader
                If System.IO.File.Exists(filepath) Then

                    LogInStream = New System.IO.StreamReader(filepath)
                    ' The list is cleared only after the file is known to exist and is open, so a
                    ' failed lookup leaves the current entries visible.
                    LogLB.Items.Clear()

                    While LogInStream.Peek >= 0

                        LogLB.Items.Add(LogInStream.ReadLine)

                    End While
                    ' Checking LogLoadedCB makes ClipFileBut_Click refuse to save, so the loaded
                    ' file is not written back over itself.
                    LogLoadedCB.CheckState = CheckState.Checked
                    LogInStream.Close()
                Else
                    MessageBox.Show("Log not found" & Environment.NewLine & filepath, "TORDAREX - Log file Read", MessageBoxButtons.OK)

                End If

                displayMessage("Log Loaded", False, False)

            Catch exc As Exception

                displayMessage("Log Write Error: " & exc.Message, False, True)

            End Try

        End If


    End Sub


    ''' <summary>
    ''' Rows of NewHeaderOLV index ModList directly. The measured width of the tip text caps the
    ''' tooltip width, so long tips wrap at that width.
    ''' </summary>
    Private Sub NewHeaderOLV_CellToolTipShowing(sender As Object, e As ToolTipShowingEventArgs) Handles NewHeaderOLV.CellToolTipShowing
        Dim AdjustedWidth As Single, tipHeight As Single

        If e.RowIndex >= 0 And modCount > 0 Then
            StringLengthToPixels(ModList(e.RowIndex).strTip, e.ToolTipControl.Font.Name, e.ToolTipControl.Font.Size, AdjustedWidth, tipHeight)
            e.ToolTipControl.SetMaxWidth(CInt(AdjustedWidth))
            e.Text = ModList(e.RowIndex).strTip
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected file's name, the 1-based card line (row 0 shows "Line # 1"), and the card
    ''' rebuilt from its name, assignment, value and comment.
    ''' </summary>
    Private Sub HeaderValsOLV1_CellToolTipShowing(sender As Object, e As ToolTipShowingEventArgs) Handles HeaderValsOLV1.CellToolTipShowing
        If Not FileListOLV.SelectedIndex < 0 Then
            e.Text = fd(FileListOLV.SelectedIndex).fileName & " - Line # " & (e.RowIndex + 1) & Environment.NewLine & singleFileHeader(e.RowIndex).CardName & singleFileHeader(e.RowIndex).CardAssignment & singleFileHeader(e.RowIndex).CardValue & singleFileHeader(e.RowIndex).CardComment
        End If
    End Sub

    ''' <summary>
    ''' Loads the newly selected header card into the editor in the fromHeader mode and remembers
    ''' its index.
    ''' </summary>
    Private Sub HeaderValsOLV1_SelectionChanged(sender As Object, e As EventArgs) Handles HeaderValsOLV1.SelectionChanged

        ' Acts only while triggeredby is Myself, so selection changes made during another action,
        ' or by this handler itself, return at once.
        If Not triggeredby = ProcID.Myself Then
            Return
        End If

        triggeredby = ProcID.headerVals
        Application.DoEvents() ' to allow the loadtimer event to fire. 
        ' If the selection was cleared, the last used row is selected again, so the editor keeps a
        ' target card.
        If HeaderValsOLV1.SelectedIndex < 0 Then
            If Not currentHeaderIndex < 0 Then
                HeaderValsOLV1.SelectedIndex = currentHeaderIndex
            End If

        End If

        HeaderValsOLV1.Refresh()

        appIsCurrently = ISCurrentlyTypes.fromHeader
        setupFromHeader()
        currentHeaderIndex = HeaderValsOLV1.SelectedIndex

        ' Handing triggeredby back only while it still holds headerVals keeps a marker set by
        ' another handler during DoEvents.
        If triggeredby = ProcID.headerVals Then triggeredby = ProcID.Myself


    End Sub


    Private Sub EditValOLV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditValOLV.SelectedIndexChanged

    End Sub

    Private Sub FileListOLV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TableLayoutPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub UpdateStatsPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles UpdateStatsPanel.Paint

    End Sub

    Private Sub ClipLoadBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClipLoadBut.Click
        readLogFile()
    End Sub

    ''' <summary>
    ''' Appending requires saving: unchecking saveLogCB also unchecks AppendLogCB2, and checking
    ''' AppendLogCB2 checks saveLogCB, so AppendLogCB2 is never left checked with saveLogCB
    ''' unchecked.
    ''' </summary>
    Private Sub saveLogCB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveLogCB.CheckedChanged
        If saveLogCB.CheckState = CheckState.Unchecked Then
            If AppendLogCB2.CheckState = CheckState.Checked Then
                AppendLogCB2.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    Private Sub ProcFilesReplacedTB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcFilesReplacedTB.Click

    End Sub

    Private Sub Label24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RunStatsTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunStatsTab.Click

    End Sub

    Private Sub HeaderValsOLV1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CheckBox1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Errors from the browser's navigation log, such as having no earlier location, are skipped
    ''' under On Error Resume Next.
    ''' </summary>
    Private Sub BackButton_Click(sender As Object, e As EventArgs) Handles BackButton.Click
        On Error Resume Next

        ExplorerBrowser.NavigateLogLocation(NavigationLogDirection.Backward)

    End Sub

    Private Sub ForwardButton_Click(sender As Object, e As EventArgs) Handles ForwardButton.Click
        On Error Resume Next

        ExplorerBrowser.NavigateLogLocation(NavigationLogDirection.Forward)

    End Sub

    Private Sub navigationHistoryCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles navigationHistoryCombo.SelectedIndexChanged
        On Error Resume Next

        ' The combo's selected position is used as the index into the browser's navigation log.
        ExplorerBrowser.NavigateLogLocation(navigationHistoryCombo.SelectedIndex)
    End Sub

    Private Sub FileListOLV_Click(sender As Object, e As EventArgs)

        LoadFromDialog()

    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ExplorerNavigationPaneCB_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AboutTab_Click(sender As Object, e As EventArgs) Handles AboutTab.Click

    End Sub

    ''' <summary>
    ''' The link target is read from the label's Tag and opened with Process.Start. Any error,
    ''' including a Tag of Nothing, is shown as a message instead of being raised.
    ''' </summary>
    Private Sub BuyNowLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles BuyNowLink.LinkClicked
        Try
            System.Diagnostics.Process.Start(BuyNowLink.Tag.ToString)

        Catch lclExc As Exception
            displayMessage("Error navigating to FITS4Win2 Ordering page." & Environment.NewLine & lclExc.Message, True)
        End Try

    End Sub

    Private Sub AppendLogCB2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppendLogCB2.CheckedChanged
        If AppendLogCB2.CheckState = CheckState.Checked Then
            If saveLogCB.CheckState = CheckState.Unchecked Then
                saveLogCB.CheckState = CheckState.Checked
            End If
        End If
    End Sub

    Private Sub AboutDescLabel_Click(sender As Object, e As EventArgs) Handles AboutDescLabel.Click

    End Sub

    Private Sub MainTab_Click(sender As Object, e As EventArgs) Handles MainTab.Click
        stopFlashing()
    End Sub

    Private Sub Form1_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        stopFlashing()
    End Sub

    ''' <summary>
    ''' Stops the message flashing by disabling flashTimer and resetting the text colour. Clicking
    ''' the main tab or the form does this.
    ''' </summary>
    Private Sub stopFlashing()
        flashTimer.Enabled = False
        MessageTextBox.ForeColor = Color.Black
    End Sub

    Private Sub MainTab_MouseClick(sender As Object, e As MouseEventArgs) Handles MainTab.MouseClick

    End Sub

    ''' <summary>
    ''' Shows a hint for the selected tab; unlike InstallationTab_SelectedIndexChanged it does not
    ''' call checkVersions.
    ''' </summary>
    Private Sub InstallationTab_TabIndexChanged(sender As Object, e As EventArgs) Handles InstallationTab.TabIndexChanged
        If InstallationTab.SelectedTab Is VersionsTab Then
            displayMessage("The name and version of each installed FITS4Win2 component is displayed here.", False)
        ElseIf InstallationTab.SelectedTab Is RegistrationTab Then

            displayMessage("Existing FITS4Win2 registration will be displayed here. New registrations can be entered if no registration exists. ", False)

        ElseIf InstallationTab.SelectedTab Is SupportLinksTab Then
            displayMessage("Links to the online documents for FITS4Win2 and TORDAREX at fitsdocs.example.", False)
        ElseIf InstallationTab.SelectedTab Is ReadOnceTab Then
            displayMessage("Notes.", False)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the version list through checkVersions whenever the versions tab is selected, then
    ''' shows the tab's hint.
    ''' </summary>
    Private Sub InstallationTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles InstallationTab.SelectedIndexChanged
        If InstallationTab.SelectedTab Is VersionsTab Then
            checkVersions()
            displayMessage("The name and version of each installed FITS4Win2 component is displayed here.", False)
        ElseIf InstallationTab.SelectedTab Is RegistrationTab Then

            displayMessage("Existing FITS4Win2 registration will be displayed here. New registrations can be entered if no registration exists. ", False)

        ElseIf InstallationTab.SelectedTab Is SupportLinksTab Then
            displayMessage("Links to the online documents for FITS4Win2 and TORDAREX at fitsdocs.example.", False)
        ElseIf InstallationTab.SelectedTab Is ReadOnceTab Then
            displayMessage("Notes.", False)
        End If
    End Sub

    Private Sub RegDetailsTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MessageTextBox_TextChanged(sender As Object, e As EventArgs) Handles MessageTextBox.TextChanged

    End Sub

    ''' <summary>
    ''' Checking sets the output text to "Input". Unchecking restores the saved folder if it still
    ''' exists, otherwise blanks it, and leaves the text unchanged when no folder has been saved.
    ''' </summary>
    Private Sub InputPathCB_CheckedChanged(sender As Object, e As EventArgs) Handles InputPathCB.CheckedChanged
        If InputPathCB.CheckState = CheckState.Checked Then
            TBFolderOut.Text = "Input"
        Else
            If Not String.IsNullOrEmpty(My.Settings.lastTBFolderOut) Then
                If System.IO.Directory.Exists(My.Settings.lastTBFolderOut) Then
                    TBFolderOut.Text = My.Settings.lastTBFolderOut
                Else
                    TBFolderOut.Text = ""
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Clears and unlocks both registration fields and puts the cursor in the name field so new
    ''' details can be typed.
    ''' </summary>
    Private Sub RegEntryBut_Click(sender As Object, e As EventArgs) Handles RegEntryBut.Click
        RegNameTB.Text = ""
        RegCodeTB.Text = ""
        RegNameTB.ReadOnly = False
        RegCodeTB.ReadOnly = False
        RegNameTB.Focus()
        displayMessage("Enter your Registration Name and Code then press 'Register these Details'", True)
    End Sub


End Class
