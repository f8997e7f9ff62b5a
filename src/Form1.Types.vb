' Nested helper types for Form1. Three NumericUpDown subclasses shadow the Decimal Value with
' Integer, UInteger or Double. A ComboBox and a CheckBox serve as boolean editors. Plain
' structures carry run counters, per-file and per-folder details, keyword/property/library
' mappings, parsed FITS header cards, pending header modifications and per-keyword rules. Enums
' name data types, modification kinds and the controls that trigger processing. VBFixedString only
' sets field length for VB file I/O and marshalling; it does not pad or cut the String held in
' memory.
Imports System.Security.AccessControl

Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports Microsoft.WindowsAPICodePack.Controls
Imports BrightIdeasSoftware
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Public Class InterfaceThread
        Public stopMe As Boolean = False

        Public Sub ShowPanel()
        End Sub

        Public Sub ProcessImages()
            ' CancelBut is reached through the Form1 default instance, so the button is enabled
            ' and shown on that instance.
            Form1.CancelBut.Enabled = True
            Form1.CancelBut.Visible = True

        End Sub

    End Class


    ''' <summary>
    ''' The Shadows Value only applies when the control is referenced as IntUpDownFW; through a
    ''' NumericUpDown reference the base Decimal Value is used.
    ''' </summary>
    Public Class IntUpDownFW
        Inherits NumericUpDown


        Public Sub New()
            Me.DecimalPlaces = 0
            Me.Minimum = -9999999
            Me.Maximum = 9999999
        End Sub

        Public Shadows Property Value() As Integer
            Get
                ' With DecimalPlaces 0 and bounds of plus or minus 9999999, the Decimal always
                ' fits an Int32, so ToInt32 cannot overflow.
                Return Decimal.ToInt32(MyBase.Value)
            End Get
            Set(ByVal Value As Integer)
                ' The Integer widens to Decimal, and the base setter rejects values outside
                ' Minimum..Maximum. For example, 10000000 raises ArgumentOutOfRangeException.
                MyBase.Value = Value
            End Set
        End Property

    End Class


    Public Class UintUpDownFW
        Inherits NumericUpDown

        Public Sub New()
            Me.DecimalPlaces = 0
            ' A zero Minimum keeps the base value non-negative, which ToUInt32 in the getter
            ' needs.
            Me.Minimum = 0
            Me.Maximum = 9999999
        End Sub

        Public Shadows Property Value() As UInteger
            Get
                Return Decimal.ToUInt32(MyBase.Value)
            End Get
            Set(ByVal Value As UInteger)
                MyBase.Value = Value
            End Set
        End Property
    End Class

Friend Class BooleanCellEditorFW
        Inherits ComboBox
        Public Sub New()
            ' DropDownList limits input to the listed items, so free text cannot be typed.
            Me.DropDownStyle = ComboBoxStyle.DropDownList
            Me.ValueMember = "Key"
            Dim rowList As New ArrayList
            rowList.Add("F")
            rowList.Add("T")
            ' Index 0 holds "F" and index 1 holds "T", the FITS logical literals for false and
            ' true.
            Me.DataSource = rowList
        End Sub
    End Class

    Friend Class BooleanCellEditor2FW
        Inherits CheckBox

        ''' <summary>
        ''' Maps the three CheckState values onto a nullable Boolean: Checked gives True, Unchecked
        ''' gives False, and Indeterminate gives Nothing.
        ''' </summary>
        Public Shadows Property Value() As Boolean?
            Get
                Select Case MyBase.CheckState
                    Case CheckState.Checked
                        Return New Boolean?(True)
                    Case CheckState.Unchecked
                        Return New Boolean?(False)
                    Case Else
                        Return Nothing
                End Select
            End Get
            Set(ByVal value As Boolean?)
                If value.HasValue Then
                    MyBase.CheckState = If(value.Value, CheckState.Checked, CheckState.Unchecked)
                Else
                    ' Nothing is written back as Indeterminate, so an unset value round-trips
                    ' through the getter as Nothing.
                    MyBase.CheckState = CheckState.Indeterminate
                End If
            End Set
        End Property

    End Class

    Public Class FloatCellEditorFW
        Inherits NumericUpDown


        Public Sub New()
            ' Ten decimal places set how the value is shown and rounded in the box. Bounds of plus
            ' or minus 10000000 cap the magnitude.
            Me.DecimalPlaces = 10
            Me.Minimum = -10000000
            Me.Maximum = 10000000
        End Sub


        Public Shadows Property Value() As Double
            Get
                Return System.Convert.ToDouble(MyBase.Value)
            End Get
            Set(ByVal Value As Double)
                ' Convert.ToDecimal throws OverflowException for NaN or infinity. Finite values
                ' outside the bounds are rejected by the base setter.
                MyBase.Value = System.Convert.ToDecimal(Value)
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Counters for one processing run, covering files handled and header records planned versus
    ''' applied, plus error tallies by kind and the last status message.
    ''' </summary>
    Public Structure RunStats
        Dim currentFile As Integer
        Dim filesSelected As Integer
        Dim filesChecked As Integer
        Dim filesSaved As Integer
        Dim filesOverwritten As Integer
        Dim filesModified As Integer
        Dim filesNew As Integer
        Dim RecordsToUpdate As Integer
        Dim RecordsToDelete As Integer
        Dim KeywordsToDelete As Integer
        Dim RecordsToInsert As Integer
        Dim RecordsToReplace As Integer
        Dim RecordsUpdated As Integer
        Dim RecordsDeleted As Integer
        Dim RecordsReplaced As Integer
        Dim KeywordsDeleted As Integer
        Dim RecordsInserted As Integer
        Dim SystemErrorCount As Integer
        Dim FileErrorCount As Integer
        Dim ProcessErrorCount As Integer
        Dim filesSkipped As Integer
        Dim lastmessage As String
        Dim modCount As Integer
        Dim totalUpdatesApplied As Integer
    End Structure


    ''' <summary>
    ''' Per-file state: names, header card counts before and after editing, line and change tallies,
    ''' sizes, and flags for selection, saving and modification.
    ''' </summary>
    Public Structure FileDetails
        Dim fileName As String
        Dim fullFileName As String
        Dim OldHeaderCount As UInteger
        Dim NewHeaderCount As UInteger
        Dim linesRead As UInteger
        Dim linesWritten As UInteger
        Dim deleteCount As UInteger
        Dim addCount As UInteger
        Dim updateCount As UInteger
        Dim replaceCount As UInteger
        Dim isSelected As Boolean
        Dim UpdateError As String
        Dim fileSize As UInteger
        Dim headerSize As UInteger
        Dim dataSize As UInteger
        Dim fileSaved As Boolean
        Dim wasModified As Boolean


    End Structure


    Public Structure FolderDetails
        Dim folderName As String
        Dim fullFolderName As String
        Dim fileCount As UInteger
        Dim isSelected As Boolean
        Dim filesSaved As Boolean
    End Structure

    ''' <summary>
    ''' Links a keyword to property, library and file entries by integer index.
    ''' </summary>
    Public Structure KeywordMappingsStructDep
        <VBFixedString(8)> Dim Keyword As String
        <VBFixedString(50)> Dim PropertyName As String
        Dim PropertyIndex As Integer
        Dim LibraryIndex As Integer
        Dim FileIndex As Integer
        Dim AliasFileIndex As Integer
    End Structure

        Public Structure PropertyMappingsStruct
        <VBFixedString(50)> Dim PropertyName As String
        <VBFixedString(8)> Dim Keyword As String
        Dim LibraryIndex As Integer
        Dim FileIndex As Integer
        Dim AliasFileIndex As Integer
        Dim Source As String
        Dim Meaning As String
    End Structure

    Public Structure LibraryMappingsStruct
        <VBFixedString(8)> Dim LibraryKeyWord As String
        Dim PropertyIndex As Integer
        Dim FileIndex As Integer
        Dim AliasFileIndex As Integer
        Dim AliasPropertyIndex As Integer
    End Structure

    Public Enum ISCurrentlyTypes
        fromAny
        fromHeader
        fromLibrary
        IsDeletingAllKeyword
        isDeletingSpecificRecord
        isNothing
    End Enum

    ''' <summary>
    ''' One header card in FITS layout. The 8-character name and 2-character "= " indicator leave 72
    ''' characters for the value and comment, making the 80-character raw line.
    ''' </summary>
    Public Structure FitsHeader
        <VBFixedString(8)> Dim CardName As String
        <VBFixedString(2)> Dim CardAssignment As String
        <VBFixedString(20)> Dim CardValue As String
        <VBFixedString(50)> Dim CardComment As String
        <VBFixedString(72)> Dim FullValue As String
        <VBFixedString(80)> Dim RawHeaderLine As String
        Dim KeywordPropertyIndex As Integer
        Dim libraryIndex As Integer
        Dim AliasKeywordPropertyIndex As Integer
        Dim AliasLibraryIndex As Integer
    End Structure

    Public Enum FITSdataType
        isString
        isDate
        isDateTime
        isTime
        IsBoolean
        isReal
        isUInt
        isInt
        isUnknown
    End Enum

    

    Public Structure ToolsStructDep
        Dim ToolName As String
        Dim ToolFile As String
        Dim ToolStatus As String
        Dim ToolDescription As String
        Dim ToolNote As String
    End Structure

    Public Structure ProgressValues
        Dim SaveFileCount As Integer
        Dim IndFileStatus As Integer

    End Structure


    ''' <summary>
    ''' One requested header edit. ModType selects the operation, the old fields identify the card
    ''' to match, and the new fields hold its replacement. addIfMissing allows insertion when no
    ''' card matches.
    ''' </summary>
    Public Structure Modifications
        Dim RemoveThis As Boolean
        Dim ModType As ISCurrentlyTypes
        Dim keyWord As String
        Dim oldAssignment As String
        Dim oldData As String
        Dim oldComment As String
        Dim newAssignment As String
        Dim newData As String
        Dim newComment As String
        Dim addIfMissing As Boolean
        Dim ModDataType As FITSdataType
        Dim strTip As String
        Dim CompressedTarget As String
        <VBFixedString(80)> Dim RawHeaderLine As String
    End Structure

    ''' <summary>
    ''' Identifies which combo, list, checkbox or button raised an update, so shared handlers can
    ''' branch on the caller.
    ''' </summary>
    Public Enum ProcID
        KeyWordCombo
        PropertyCombo
        LibraryCombo
        FileList
        Myself
        setDelete
        setDeleteAll
        enteredValue
        updateButton
        insertButton
        replaceButton
        headerVals
        PropertyCheckbox
        KeywordCheckbox
        LibraryCheckbox
    End Enum
    ''' <summary>
    ''' Signature for a method that takes a single String.
    ''' </summary>
    Public Delegate Sub SetTextCallback(ByVal text As String)


    ''' <summary>
    ''' Per-keyword rules, such as whether the card may be added, edited, removed or repeated, plus
    ''' its type, format mask and length limit. Min, Max and Range are kept as text, so any numeric
    ''' check must parse them.
    ''' </summary>
    Public Structure FITSDataTypesFromFile
        Dim IsAddable As Boolean
        Dim IsEditable As Boolean
        Dim IsRemovable As Boolean
        Dim CanBeMultiple As Boolean
        Dim MultiKeyWords As Boolean
        Dim SameAs As String
        Dim Cardname As String
        Dim Ref As String
        Dim Status As String
        Dim HDU As String
        Dim Value As String
        Dim FDatatype As FITSdataType
        Dim FormatMask As String
        Dim Range As String
        Dim Comment As String
        Dim Definition As String
        Dim MaxLength As Integer
        Dim Min As String
        Dim Max As String
    End Structure

End Class
