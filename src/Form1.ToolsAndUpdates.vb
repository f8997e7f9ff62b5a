' Handles the main form's editing, update, folder-loading and tools controls. Update checks launch
' an external updater, block until it exits and then call checkVersions to refresh the version
' information. Tool runs do the same with a program file from the program's own folder. Shared
' form state such as EditEntryList, loadedFolderList, Tools, InExplorer and triggeredby links
' these handlers to the rest of the form. Option Compare Text makes the string comparisons here
' ignore case, so a tool status of "y" matches "Y".
Option Compare Text

Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.Runtime.InteropServices.Marshal
Imports System.IO
Imports BrightIdeasSoftware
Imports Microsoft.Win32
Imports System.Reflection
Imports System.Diagnostics

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Tools Structure

    'Required by the Windows Form Designer

    Private Sub EditValOLV_KeyUp(sender As Object, e As KeyEventArgs)
        ' Messages appear only while a cell is being edited. The length reported is read from the
        ' stored entry, not from the text in the editor control.
        If EditValOLV.IsCellEditing Then
            ' Any edited column other than the value column is treated as the comment column.
            ' Messages always describe the first entry in EditEntryList.
            If EditValOLV.SelectedColumn.Index = eValue.Index Then
                displayMessage("Editing Value for " & EditEntryList.Item(0).eKeyword & ". Max length: 20. Current Length: " & EditEntryList.Item(0).eValue.Length, False)
            Else 'Comment Column
                displayMessage("Editing Comment for " & EditEntryList.Item(0).eKeyword & " value. Max length: 50. Current Length: " & EditEntryList.Item(0).eComment.Length, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' InExplorer records whether this form is the active window: it is set on activation and
    ''' cleared on deactivation, so other code reading it sees the current foreground state.
    ''' </summary>
    Private Sub Form1_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        InExplorer = True
    End Sub

    Private Sub Form1_Deactivate_1(sender As Object, e As EventArgs) Handles Me.Deactivate
        InExplorer = False
    End Sub

    ''' <summary>
    ''' Empty handler: the Handles clause wires the click but nothing happens.
    ''' </summary>
    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    Private Sub fileCountMsg_TextChanged(sender As Object, e As EventArgs) Handles fileCountMsg.TextChanged

    End Sub

    Private Sub SelectCountMsg_TextChanged(sender As Object, e As EventArgs) Handles SelectCountMsg.TextChanged

    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click

    End Sub

    Private Sub aLine_Click(sender As Object, e As EventArgs) Handles aLine.Click

    End Sub

    Private Sub Label37_Click(sender As Object, e As EventArgs) Handles Label37.Click

    End Sub

    Private Sub PlanDelBut_Click(sender As Object, e As EventArgs) Handles PlanDelBut.Click

    End Sub

    ''' <summary>
    ''' Save and Plan act as a pair in which one box stays checked. Example: with Save checked and
    ''' Plan unchecked, unchecking Save re-checks it. That raises this handler again, which takes
    ''' the Checked branch and, with Plan already clear, does nothing more.
    ''' </summary>
    Private Sub EditSaveCB_CheckedChanged(sender As Object, e As EventArgs) Handles EditSaveCB.CheckedChanged
        If EditSaveCB.CheckState = CheckState.Checked Then
            If EditPlanCB.CheckState = CheckState.Checked Then
                ' Clearing Plan raises EditPlanCB_CheckedChanged. Its Else branch sees Save
                ' checked and leaves both boxes alone, so the events do not loop.
                EditPlanCB.CheckState = CheckState.Unchecked
            End If
        Else
            If EditPlanCB.CheckState = CheckState.Unchecked Then
                EditSaveCB.CheckState = CheckState.Checked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of EditSaveCB_CheckedChanged: checking Plan clears Save, and Plan cannot be unchecked
    ''' while Save is unchecked.
    ''' </summary>
    Private Sub EditPlanCB_CheckedChanged(sender As Object, e As EventArgs) Handles EditPlanCB.CheckedChanged
        If EditPlanCB.CheckState = CheckState.Checked Then
            If EditSaveCB.CheckState = CheckState.Checked Then
                EditSaveCB.CheckState = CheckState.Unchecked
            End If
        Else
            If EditSaveCB.CheckState = CheckState.Unchecked Then
                EditPlanCB.CheckState = CheckState.Checked
            End If
        End If
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub F4W2ChkBut_Click(sender As Object, e As EventArgs) Handles F4W2ChkBut.Click
        displayMessage("Checking for TORDAREX Updates", False, False)

        Try

            ' ShellandWait catches its own launch failures and shows a message box, so a missing
            ' updater still ends in the "Complete" message. This Catch only sees exceptions from
            ' checkVersions or displayMessage.
            ShellandWait(updaterModulePath)

            Call checkVersions()

            displayMessage("TORDAREX Update Check Complete", False, False)

        Catch ex As Exception

            displayMessage("TORDAREX Update Check Failed: " & ex.Message, False, False)

        End Try

    End Sub

    Private Sub fits4win2ChkBut_Click(sender As Object, e As EventArgs) Handles fits4win2ChkBut.Click
        Try
            displayMessage("Checking for FITS4Win2 Updates. You will need your site Username and Password from the registration email to update", False, False)
            ' The system drive is the first two characters of the system directory, e.g.
            ' "C:\Windows\system32" gives "C:"; an empty system directory (Mono) gives "".
            Dim sysDrive = Strings.Left(System.Environment.SystemDirectory, 2)

            ' The four updater locations are tried in order and only the first one found is run.
            ' If none exists, no updater runs, but versions are still rechecked and the check is
            ' reported complete.
            If System.IO.File.Exists(updaterf4w2Pathx64) Then
                ShellandWait(updaterf4w2Pathx64)
            ElseIf System.IO.File.Exists(updaterf4w2Pathx86) Then
                ShellandWait(updaterf4w2Pathx86)
            ElseIf System.IO.Directory.Exists(sysDrive & "\Program Files (x86)") And System.IO.File.Exists(updaterf4w2Pathx64local) Then
                ShellandWait(updaterf4w2Pathx64local)
            ElseIf System.IO.File.Exists(updaterf4w2Pathx86local) Then
                ShellandWait(updaterf4w2Pathx86local)
            End If

            Call checkVersions()

            displayMessage("FITS4Win2 Update Check Complete", False, False)

        Catch ex As Exception
            ' Versions are rechecked on failure too, so the display reflects whatever an updater
            ' finished before the exception.
            Call checkVersions()
            displayMessage("FITS4Win2 Update Check Failed: " & ex.Message, False, False)

        End Try

    End Sub

    ''' <summary>
    ''' Every process started here gets "/checknow", so this helper serves update checks only.
    ''' WaitForExit blocks the calling thread, the UI thread for the buttons above, until the
    ''' updater ends. Start failures are shown in a message box and not rethrown, so callers carry
    ''' on as if the check ran.
    ''' </summary>
    Public Sub ShellandWait(ProcessPath As String)
        Try
            Dim p As New System.Diagnostics.Process()

            p.StartInfo.FileName = ProcessPath
            p.StartInfo.Arguments = "/checknow"
            p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            p.Start()
            p.WaitForExit()
            p.Close()
        Catch
            MessageBox.Show("Could not start process " & ProcessPath, "Error")
        End Try
    End Sub

    Private Sub OptionsAutoUpdaters_Click(sender As Object, e As EventArgs)

        ' "/configure" opens the updater's settings. Nothing waits for it here, and Close releases
        ' only this Process object, not the running updater.
        Dim IDUpdater As Process = Process.Start(updaterModulePath, "/configure")
        IDUpdater.Close()

    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub VersionPanel_Paint(sender As Object, e As PaintEventArgs) Handles VersionPanel.Paint

    End Sub

    Private Sub TORDAREXManualLk_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles TORDAREXManualLk.LinkClicked
        Try
            ' The link target is kept in the label's Tag and opened with Process.Start. An empty
            ' Tag raises an exception here, which the Catch reports.
            Process.Start(TORDAREXManualLk.Tag.ToString)

        Catch ex As Exception
            displayMessage("Error navigating to TORDAREX Online Manual." & System.Environment.NewLine & ex.Message, True)
        End Try

    End Sub

    Private Sub PlanReplaceBut_Click(sender As Object, e As EventArgs) Handles PlanReplaceBut.Click
        ' Replacing needs at least one entry in the editor, and only the first entry's lock status
        ' is checked.
        If EditEntryList Is Nothing OrElse EditEntryList.Count < 1 Then
            displayMessage("Nothing in Editor. Replacement require a Keyword selected from i) Header, ii) Keyword Library or Property List", True)
        Else
            If EditEntryList.Item(0).GeteStatus <> editedValueStatus.isLocked Then
                ' appIsCurrently and triggeredby are set before InsertReplace so that shared state
                ' identifies the replace button as the caller.
                appIsCurrently = ISCurrentlyTypes.fromAny
                triggeredby = ProcID.replaceButton
                InsertReplace()
            Else
                displayMessage("Cannot Update Locked Keyword", False, True)
            End If
            ' triggeredby is reset only if it still names the replace button, so a value changed
            ' by InsertReplace is kept.
            If triggeredby = ProcID.replaceButton Then
                triggeredby = ProcID.Myself
            End If
        End If
    End Sub

    Private Sub ProcReplaceInTB_Click(sender As Object, e As EventArgs) Handles ProcReplaceInTB.Click

    End Sub

    Private Sub CBE_CheckedChanged(sender As Object, e As EventArgs) Handles CBE.CheckedChanged

    End Sub

    Private Sub LoadFolders_Click(sender As Object, e As EventArgs) Handles LoadFolders.Click
        ' The folder list replaces the file list in view before any folder is chosen.
        FileListOLV.Hide()
        FolderListOLV.Show()
        Call LoadAllFolders()
    End Sub

    Private Sub LoadAllFolders()
        Dim Path As String = TBFolderOut.Text
        Dim ffResult As DialogResult
        Dim fileCounter As Integer = 0

        ' Initialize and display the FolderBrowserDialog
        FITSFolderDialog.Description = "TORDAREX - Select Folder to load images (Recursive)"
        ' Rooting the dialog at MyComputer starts browsing at the drives level.
        FITSFolderDialog.RootFolder = System.Environment.SpecialFolder.MyComputer
        FITSFolderDialog.ShowNewFolderButton = False

        Try
            ffResult = FITSFolderDialog.ShowDialog()

            ' On Cancel nothing changes.
            If ffResult = DialogResult.OK Then

                Loading = True
                ' Without Append the list is replaced by the single chosen folder. With Append, a
                ' folder is added only when findFolder returns a negative index, so duplicates are
                ' skipped.
                If Not AppendFilesChk.Checked Then
                    If loadedFolderList IsNot Nothing Then loadedFolderList.Clear()
                    loadedFolderList.Add(New loadedFolders(False, FITSFolderDialog.SelectedPath))
                Else

                    Dim findFolderCount As Integer = 0

                    Dim preFileCount As Integer = loadedFolderList.Count

                    Dim folderLoadedAt = findFolder(FITSFolderDialog.SelectedPath.ToString)               'If Append is ticked check if the folder is already in the folder list
                    'found = -1 the folder is not in the list.

                    If folderLoadedAt < 0 Then
                        loadedFolderList.Add(New loadedFolders(False, FITSFolderDialog.SelectedPath))
                        findFolderCount += 1
                    End If
                    Loading = False
                End If

                ' loadFolderList receives the index of the last list entry. Example: two folders
                ' loaded plus a new appended one gives a count of 3 and index 2. For a duplicate,
                ' the index still points at the last existing entry.
                fileCounter = loadedFolderList.Count - 1

                Call loadFolderList(fileCounter, True)

            End If

        Catch ex As Exception
            displayMessage("Error Loading Image: " & ex.Message, False, True)

        End Try

    End Sub

    Private Sub FolderBrowserDialog1_HelpRequest(sender As Object, e As EventArgs) Handles FolderBrowserDialog1.HelpRequest

    End Sub

    Private Sub InstallationTab_Enter(sender As Object, e As EventArgs) Handles InstallationTab.Enter
        CheckRegistration()
    End Sub

    Private Sub CheckedListBoxTools_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CheckedListBoxTools.SelectedIndexChanged
        Dim toolIndex = CheckedListBoxTools.SelectedIndex
        ' SelectedIndex is -1 when nothing is selected, and Tools is indexed in step with the list
        ' items.
        If toolIndex >= 0 Then
            Dim toolInfoText As String = Tools(toolIndex).ToolName & Environment.NewLine & Environment.NewLine
            ' Only "Y" and "N" are handled. Any other status leaves the Run button and status text
            ' as the previous selection left them, while name, description and note are still
            ' shown.
            If Tools(toolIndex).ToolStatus = "Y" Then
                toolInfoText &= "This Tool IS AVAILABLE for use" & Environment.NewLine & Environment.NewLine
                BtnRunTool.Enabled = True
                ToolStatusRTB.Text = Tools(toolIndex).ToolName
            ElseIf Tools(toolIndex).ToolStatus = "N" Then
                BtnRunTool.Enabled = False
                toolInfoText &= "This Tool IS currently NOT AVAILABLE for use" & Environment.NewLine & Environment.NewLine
                ToolStatusRTB.Text = "Not Available"
            End If

            toolInfoText &= Tools(toolIndex).ToolDescription & Environment.NewLine & Environment.NewLine

            toolInfoText &= Tools(toolIndex).ToolNote


            RichTextBoxToolInfo.Text = ""
            ' The built text goes through FormatStops2 with the "/r/n" argument before display.
            RichTextBoxToolInfo.Text = FormatStops2(toolInfoText, ("/r/n"))

        End If
    End Sub


    Private Sub MainTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MainTab.SelectedIndexChanged
        ' On the Tools tab, the note of the first tool is shown.
        If MainTab.SelectedTab Is ToolTab Then
            RichTextBoxToolInfo.Text = ""

            RichTextBoxToolInfo.Text = Tools(0).ToolNote
        End If
    End Sub


    Private Sub BtnRunTool_Click(sender As Object, e As EventArgs) Handles BtnRunTool.Click
        ' A tool runs only when its status is "Y", matching the Run button's enable rule in the
        ' selection handler.
        If Tools(CheckedListBoxTools.SelectedIndex).ToolStatus = "Y" Then

            Dim toolFileName As String = Tools(CheckedListBoxTools.SelectedIndex).ToolFile
            Dim programFolder = Path.GetDirectoryName(New Uri(Assembly.GetExecutingAssembly().CodeBase).LocalPath)
            ToolStatusRTB.Text = "Running Tool. Please Wait..."

            Dim toolProcess As Process = New Process()
            Try

                ' With shell execute the file is opened by the shell rather than started directly.
                ' Its path comes from the program folder, not from the current directory.
                toolProcess.StartInfo.UseShellExecute = True
                ' CodeBase is a file URI; its LocalPath is the program's own file, e.g. "C:\App\x.exe"
                ' or "/opt/app/x.exe", so programFolder is the program's folder on every system.
                toolProcess.StartInfo.FileName() = programFolder & "\" & toolFileName
                toolProcess.StartInfo.CreateNoWindow = True
                toolProcess.Start()

                ' The UI thread waits here until the tool exits, and only then reports "Tool
                ' Complete".
                toolProcess.WaitForExit()

                ToolStatusRTB.Text = "Tool Complete"

            Catch ex As Exception
                ToolStatusRTB.Text = "Tool Error"
                MessageBox.Show(ex.Message)

            End Try
        End If
    End Sub

    Private Sub LogLB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LogLB.SelectedIndexChanged

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Base Dispose sits in Finally so it runs even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
