' Declares the designer half of the main form: private fields for per-run state and the WithEvents
' controls that the form's event handlers bind to. The lists of edit, header, progress and
' update-plan entries, and of loaded files and folders, are declared but not created here, so each
' is Nothing until assigned. The fixed-width card fields describe one header card being updated.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses the same delegate type as the application framework's next-instance event, so a handler
    ''' written for that event's signature can be attached here; declaring the event does not raise
    ''' it.
    ''' </summary>
    Public Event StartupNextInstance As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventHandler
    Private lastRunStats As RunStats

    'Instance information for this specific running program
    Private executing_assembly As Reflection.Assembly
    Private my_namespace As String

#Region "Global Variables" '--------------------------------------------------------------------
    Private Answer As Boolean
    Private newFileText As String

    Private masterRegex As String
    Private displayedFile As String

    ''' <summary>
    ''' Each list starts as Nothing, so adding to one before it is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Private EditEntryList As List(Of EditEntry)
    Private FileHeaderList As List(Of FileHeaderEntry)
    Private ProgressList As List(Of ProgressEntry)
    Private UpdateList As List(Of UpdatePlanEntry)
    Private loadedFileList As List(Of loadedFiles)
    Private loadedFolderList As List(Of loadedFolders)

    Private thisEdit As editType
    Private updateData() As Byte

    'current card information for use in updating
    <VBFixedString(8)> Private CardName As String
    ''' <summary>
    ''' With the 8-character name above, these widths add up to 8 + 2 + 20 + 50 = 80, the same as
    ''' HeaderLine. VBFixedString only sets the length used by Visual Basic file I/O; it does not
    ''' pad or cut these strings in memory.
    ''' </summary>
    <VBFixedString(2)> Private CardAssignment As String
    <VBFixedString(20)> Private CardValue As String
    <VBFixedString(50)> Private CardComment As String
    ''' <summary>
    ''' Allows 72 characters for a comment line's text, 8 fewer than a full 80-character line.
    ''' </summary>
    <VBFixedString(72)> Private CommentLine As String
    <VBFixedString(80)> Private HeaderLine As String

    'copy of the Modifications made and total number of them

    'number of current mods, && number of files then folders to process

#End Region '-----------------------------------------------------------------------------------

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses. The
    ''' ObjectListView and OLVColumn fields come from the ObjectListView library.
    ''' </summary>
    Friend WithEvents Label25 As Label
    Friend WithEvents ProcFilesUpdatedTB As Label
    Friend WithEvents ProcFilesUnchangedTB As Label
    Friend WithEvents ProcNewFilesTB As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents ProcReplaceInTB As Label
    Friend WithEvents ProcReplaceOutTB As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents EditPlanCB As CheckBox
    Friend WithEvents EditSaveCB As CheckBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents eAssignment As BrightIdeasSoftware.OLVColumn
    Friend WithEvents STOLCB As CheckBox
    Friend WithEvents F4W2ChkBut As Button
    Friend WithEvents fits4win2ChkBut As Button
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents PreviewVerTB As TextBox
    Friend WithEvents PlanReplaceBut As Button
    Friend WithEvents Label23 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents CBE As CheckBox
    Friend WithEvents FolderListOLV As BrightIdeasSoftware.ObjectListView
    Friend WithEvents OlvColumn1 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents LoadFolders As Button
    Friend WithEvents FITSFolderDialog As FolderBrowserDialog
    Friend WithEvents ToolTab As TabPage
    Friend WithEvents RichTextBoxToolInfo As RichTextBox
    Friend WithEvents CheckedListBoxTools As CheckedListBox
    Friend WithEvents RichTextBoxTools As RichTextBox
    Friend WithEvents BtnRunTool As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents ProcessLogLbl As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents ToolStatusRTB As RichTextBox

End Class
