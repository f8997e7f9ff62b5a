' Provides in-place editing of a keyword's value and comment in the EditValOLV list, and records
' header changes in ModList. CellEditStarting picks an editor control from the FITS data type of
' the library entry behind EditEntryList(0), and uses the fixValueRanges overloads to set each
' spin editor's bounds and clamp its starting value. CellEditValidating writes the result back
' into EditEntryList(0) and hands it to LoadEditValue, and CellEditFinishing then calls
' prepareEdit. thisEdit.editingColumn is set when an edit starts and read during validation, and
' the shared ldtp picker is recognised by reference. determineType classifies a raw value string,
' while FindEdit and addMod search and append ModList entries, whose used length is modCount.
' Option Compare Text makes every = and Select Case string test here case-insensitive.
Option Compare Text
Imports System.Globalization
Imports System.Math
Imports BrightIdeasSoftware
Imports Microsoft.VisualBasic.CallType
Imports System.Runtime.InteropServices
Imports Microsoft.WindowsAPICodePack.Dialogs
Imports System.Security.Permissions
Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Runs when a cell of EditValOLV enters edit mode and sets e.Control to an editor suited to
    ''' the entry. The choice rests entirely on EditEntryList(0), so only the first entry drives the
    ''' editor type. With a library index above 0, the type and limits come from fdt. Otherwise only
    ''' text boxes are built, and an empty value leaves e.Control unchanged.
    ''' </summary>
    Private Sub Editvalolv_CellEditStarting(sender As Object, e As CellEditEventArgs) Handles EditValOLV.CellEditStarting

        ' With no entries there is nothing to edit, so e.Control is left as it was.
        If (EditEntryList Is Nothing) OrElse (EditEntryList.Count = 0) Then Exit Sub
        Dim libind As Integer = EditEntryList(0).LibraryIndex
        Dim vertMarg As Integer = 2
        Dim topMarg As Integer = 2
        Dim leftMarg As Integer = 2
        Dim olvEditorRegistry As New EditorRegistry

        Dim EditString As String = RemoveQuotes(e.Value)
        Dim newEditor As Control = Nothing
        Dim vertScrollBarWidth As Integer = SystemInformation.VerticalScrollBarWidth
        ' Both editors sit 2 pixels in from the cell's top-left corner and are 2 pixels taller
        ' than the cell. The comment editor's width comes from commentLengthValue rather than from
        ' the cell.
        Dim commentEditorBounds = New System.Drawing.Rectangle(e.CellBounds.X + leftMarg, e.CellBounds.Y + topMarg,
                                                     commentLengthValue - leftMarg, e.CellBounds.Height + vertMarg)
        ' The value editor is made one scroll bar wider than the value column. Text boxes take that width
        ' back off. For example, a 150 pixel column with a 17 pixel scroll bar gives 150 - 2 + 17
        ' = 165 for spin editors and 148 for text boxes.
        Dim valueEditorBounds = New System.Drawing.Rectangle(e.CellBounds.X + leftMarg, e.CellBounds.Y + topMarg,
                                                     eValue.Width - leftMarg + vertScrollBarWidth, e.CellBounds.Height + vertMarg)

        ' Turns a null result into "", so the later '= Nothing' tests, which VB also treats as
        ' true for "", catch only the empty string.
        If String.IsNullOrEmpty(EditString) Then EditString = ""
        MessageTextBox.Text = "Press Enter when finished editing"

        ' CellEditValidating reads this index to decide whether NewValue is a value or
        ' a comment.
        thisEdit.editingColumn = e.Column.Index
        ' editWidth is raised to 2 only for the shared date-time picker and stays 1 for every
        ' other editor.
        thisEdit.editWidth = 1
        If libind > 0 Then

            ' fdt supplies the data type plus optional Min and Max strings for this library entry.
            ' An index of 0 or below takes the Else branch, which does not read fdt.
            Dim inType As FITSdataType = fdt(libind).FDatatype
            ' The comment column is tested first, so a comment always gets a 50-character text box
            ' whatever type the value has.
            If e.Column.Index = eComment.Index Then
                Dim eComTemp As String = EditEntryList(0).eComment
                Dim tbTxC As New TextBox()
                tbTxC.MaxLength = 50
                tbTxC.Bounds = commentEditorBounds
                tbTxC.Text = eComTemp
                e.Control = tbTxC


            ElseIf (inType = FITSdataType.isString) Or (inType = FITSdataType.isUnknown) Then
                Dim eValTemp As String = EditEntryList(0).eValue
                Dim tbTx As New TextBox()
                tbTx.MaxLength = 20
                valueEditorBounds.Width = valueEditorBounds.Width - vertScrollBarWidth
                tbTx.Bounds = valueEditorBounds
                tbTx.Text = eValTemp
                e.Control = tbTx

            ElseIf (inType = FITSdataType.isDateTime) Then

                ' An empty value starts the picker at today's date, because = Nothing is true for
                ' "".
                If EditString = Nothing Then EditString = Date.Today.ToString
                thisEdit.editWidth = 2
                ' ldtp is one picker reused for every date-time edit. CellEditValidating
                ' recognises it by reference and reads its formatted Text instead of NewValue.
                ldtp.Bounds = valueEditorBounds
                Try
                    ldtp.Format = DateTimePickerFormat.Custom
                    ldtp.CustomFormat = Me.DateTimeFormat
                    ldtp.Value = CDate(EditString)
                    newEditor = ldtp
                Catch ex As Exception
                    Dim tb As New TextBox()
                    tb.Bounds = e.CellBounds
                    With tb
                        .Top += topMarg
                        .Height += vertMarg
                    End With

                    tb.Text = EditString
                    newEditor = tb
                End Try

                e.Control = newEditor
            ElseIf (inType = FITSdataType.isDate) Then
                ' IsDate screens the text first. An empty or unparsable value is replaced by
                ' today's date before CDate runs on it.
                If EditString = Nothing OrElse Not IsDate(EditString) Then EditString = Date.Today.ToString
                Dim DTP As New DateTimePicker
                DTP.Format = DateTimePickerFormat.Custom
                DTP.CustomFormat = Me.DateFormat
                DTP.Value = CDate(EditString)
                DTP.Bounds = valueEditorBounds
                newEditor = DTP
                e.Control = newEditor
            ElseIf ((inType = FITSdataType.isReal) And CBE.Checked = False) Then
                Dim fce As New FloatCellEditorFW
                Dim vMin As Single
                Dim vMax As Single
                Dim FitFloat As Double
                Try
                    ' Min and Max are strings converted implicitly. A blank one takes the wide
                    ' default, and one that will not convert jumps to the Catch.
                    If Not String.IsNullOrWhiteSpace(fdt(libind).Min) Then vMin = fdt(libind).Min Else vMin = -9999999.9999999
                    If Not String.IsNullOrWhiteSpace(fdt(libind).Max) Then vMax = fdt(libind).Max Else vMax = 9999999.9999999
                Catch ex As Exception
                    ' These limits are only provisional: fixValueRanges below overwrites the
                    ' editor's Minimum and Maximum with vMin and vMax whenever they differ.
                    fce.Minimum = -9999999.9999999
                    fce.Maximum = 9999999.9999999
                End Try

                ' TryParse follows the current culture. An unparsable value starts the editor at
                ' vMin; for example, "abc" with Min "-10" starts at -10.
                If System.Double.TryParse(EditString, FitFloat) Then
                    EditString = FitFloat.ToString("0.###E+000", CultureInfo.InvariantCulture)
                Else
                    FitFloat = vMin
                End If



                ' FitFloat is clamped into [vMin, vMax] through ByRef before it becomes Value; for
                ' example, 5000 with Max "100" starts the editor at 100.
                fixValueRanges(fce, vMin, vMax, FitFloat)
                With fce
                    .DecimalPlaces = 10
                    .Value = FitFloat
                End With
                newEditor = fce
                newEditor.Bounds = valueEditorBounds
                e.Control = newEditor
            ElseIf ((inType = FITSdataType.isReal) And CBE.Checked = True) Then
                Dim eValTemp As String = EditEntryList(0).eValue
                Dim tbTx As New TextBox()
                tbTx.MaxLength = 20
                valueEditorBounds.Width = valueEditorBounds.Width - vertScrollBarWidth
                tbTx.Bounds = valueEditorBounds
                tbTx.Text = eValTemp
                e.Control = tbTx
            ElseIf (inType = FITSdataType.isUInt) Then


                ' An empty value is edited as 0.
                If EditString = "" Then EditString = "0"
                Dim uiud As New UintUpDownFW
                Dim vMin As UInt32
                Dim vMax As UInt32
                ' A negative or text value, which does not convert, starts the editor at the lower
                ' bound.
                Dim FitUInt As UInt32
                Try
                    FitUInt = CType(EditString, UInteger)
                Catch ex As Exception
                End Try
                Try
                    ' A blank Min leaves vMin at its default of 0, and a blank Max gives 999999.
                    If Not String.IsNullOrWhiteSpace(fdt(libind).Min) Then vMin = fdt(libind).Min Else uiud.Minimum = 0
                    If Not String.IsNullOrWhiteSpace(fdt(libind).Max) Then vMax = fdt(libind).Max Else vMax = 999999
                Catch ex As Exception
                    uiud.Minimum = 0
                    uiud.Maximum = 999999
                End Try

                ' Bounds and value are all UInt32 here, so the UInt32 overload applies.
                fixValueRanges(uiud, vMin, vMax, FitUInt)
                uiud.DecimalPlaces = 0
                uiud.Value = FitUInt

                newEditor = uiud
                newEditor.Bounds = valueEditorBounds
                e.Control = newEditor

            ElseIf (inType = FITSdataType.isInt) Then


                If EditString = "" Then EditString = "0"
                Dim intUpDown As New IntUpDownFW
                Dim vMin As Int32
                Dim vMax As Int32
                ' A text value, which does not convert, starts the editor at 0 or the bound nearest it.
                Dim FitInt As Int32
                Try
                    FitInt = CType(EditString, Int32)
                Catch ex As Exception
                End Try
                Try
                    ' Blank limits default to -999999 and 999999.
                    If Not String.IsNullOrWhiteSpace(fdt(libind).Min) Then vMin = fdt(libind).Min Else vMin = -999999
                    If Not String.IsNullOrWhiteSpace(fdt(libind).Max) Then vMax = fdt(libind).Max Else vMax = 999999
                Catch ex As Exception
                    intUpDown.Minimum = -99999
                    intUpDown.Maximum = 99999
                End Try

                ' The Int32 overload is chosen. FitInt is clamped into [vMin, vMax] before it
                ' becomes Value.
                fixValueRanges(intUpDown, vMin, vMax, FitInt)
                intUpDown.DecimalPlaces = 0
                intUpDown.Value = FitInt
                newEditor = intUpDown
                newEditor.Bounds = valueEditorBounds
                e.Control = newEditor
            ElseIf (inType = FITSdataType.IsBoolean) Then
                Dim ival As Integer


                ' T or true maps to 1, and F or false maps to 0. Any other text leaves ival at 0.
                ' The editor is a 0-to-1 spinner, so the user can only pick 0 or 1.
                If EditString = Nothing Then EditString = "0"
                Select Case EditString.ToLower
                    Case "true", "t"
                        ival = 1
                    Case "false", "f"
                        ival = 0
                End Select
                Dim uiud As New UintUpDownFW
                With uiud
                    .Minimum = 0
                    .Maximum = 1
                    .DecimalPlaces = 0
                    .Value = CUInt(ival)
                End With
                newEditor = uiud
                newEditor.Bounds = valueEditorBounds

                e.Control = newEditor
            End If

        Else

            ' Without a library index, only a non-empty value gets an editor. FDTUnknown is fixed
            ' at isString, so the value column gets a 20-character text box and the comment column
            ' a 50-character one.
            If (EditString <> "") Then

                Dim FDTUnknown As FITSdataType
                FDTUnknown = FITSdataType.isString


                If e.Column.Index = eComment.Index Then

                    Dim eComTemp As String = EditEntryList(0).eComment
                    Dim tbTxC As New TextBox()
                    tbTxC.MaxLength = 50
                    tbTxC.Bounds = commentEditorBounds
                    tbTxC.Text = eComTemp
                    e.Control = tbTxC

                ElseIf (FDTUnknown = FITSdataType.isString) Then

                    thisEdit.editingColumn = e.Column.Index
                    Dim eValTemp As String = EditEntryList(0).eValue
                    Dim tbTx As New TextBox()
                    tbTx.MaxLength = 20
                    valueEditorBounds.Width = valueEditorBounds.Width - vertScrollBarWidth
                    tbTx.Bounds = valueEditorBounds
                    tbTx.Text = eValTemp
                    e.Control = tbTx

                ElseIf (FDTUnknown = FITSdataType.isDateTime) Then

                    thisEdit.editWidth = 2
                    ldtp.Format = DateTimePickerFormat.Custom
                    ldtp.CustomFormat = Me.DateTimeFormat
                    ldtp.Value = CDate(EditString)
                    newEditor = ldtp
                    newEditor.Bounds = valueEditorBounds
                    e.Control = newEditor
                ElseIf (FDTUnknown = FITSdataType.isReal) Then

                    Dim FitFloat As Double = CType(EditString, Double)
                    Dim fce As New FloatCellEditorFW
                    fce.Minimum = -9999999.9999
                    fce.Maximum = 9999999.9999

                    fixValueRanges(fce, Convert.ToDouble(fce.Minimum), Convert.ToDouble(fce.Maximum), FitFloat)
                    With fce
                        .DecimalPlaces = 10
                        .Value = FitFloat
                    End With
                    newEditor = fce
                    newEditor.Bounds = valueEditorBounds
                    e.Control = newEditor
                ElseIf (FDTUnknown = FITSdataType.isUInt) Then


                    Dim FitUInt As UInt32 = CType(EditString, UInteger)
                    Dim lowerLimit As UInt32 = 0
                    Dim upperLimit As UInt32 = 9999999
                    Dim uiud As New UintUpDownFW
                    uiud.Minimum = lowerLimit
                    uiud.Maximum = upperLimit

                    fixValueRanges(uiud, lowerLimit, upperLimit, FitUInt)
                    uiud.DecimalPlaces = 0
                    uiud.Value = FitUInt

                    newEditor = uiud
                    newEditor.Bounds = valueEditorBounds
                    e.Control = newEditor

                ElseIf (FDTUnknown = FITSdataType.isInt) Then


                    Dim FitInt As Int32 = CType(EditString, Int32)
                    Dim lowerLimit As Int32 = -9999999
                    Dim upperLimit As Int32 = 9999999
                    Dim intUpDown As New IntUpDownFW
                    intUpDown.Minimum = lowerLimit
                    intUpDown.Maximum = upperLimit

                    fixValueRanges(intUpDown, lowerLimit, upperLimit, FitInt)
                    intUpDown.DecimalPlaces = 0
                    intUpDown.Value = FitInt
                    newEditor = intUpDown
                    newEditor.Bounds = valueEditorBounds
                    e.Control = newEditor
                ElseIf (FDTUnknown = FITSdataType.IsBoolean) Then
                    Dim ival As Integer
                    Select Case EditString.ToLower
                        Case "true", "t"
                            ival = 1
                        Case "false", "f"
                            ival = 0
                    End Select
                    Dim uiud As New UintUpDownFW
                    With uiud
                        .Minimum = 0
                        .Maximum = 1
                        .DecimalPlaces = 0
                        .Value = CUInt(ival)
                    End With
                    newEditor = uiud
                    newEditor.Bounds = valueEditorBounds
                    e.Control = newEditor
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Each fixValueRanges overload sets the editor's Minimum and Maximum to the given bounds,
    ''' writing only when they differ, and then clamps inValue into them through ByRef. For example,
    ''' bounds 0 and 100 turn an inValue of 150 into 100. If min exceeds max, the second test wins
    ''' and inValue always ends at max: with min 10, max 5 and inValue 3, it goes to 10 and then to
    ''' 5.
    ''' </summary>
    Public Sub fixValueRanges(ByRef editor As FloatCellEditorFW, keyWordMin As Double, keyWordMax As Double, ByRef inValue As Double)

        ' The editor's limits are converted to Double so they compare directly with the Double
        ' bounds.
        If Convert.ToDouble(editor.Minimum) <> keyWordMin Then editor.Minimum = keyWordMin
        If Convert.ToDouble(editor.Maximum) <> keyWordMax Then editor.Maximum = keyWordMax
        If inValue < keyWordMin Then inValue = keyWordMin
        If inValue > keyWordMax Then inValue = keyWordMax


    End Sub
    Public Sub fixValueRanges(ByRef editor As UintUpDownFW, keyWordMin As UInt16, keyWordMax As UInt16, ByRef inValue As UInt16)

        If editor.Minimum <> keyWordMin Then editor.Minimum = keyWordMin
        If editor.Maximum <> keyWordMax Then editor.Maximum = keyWordMax
        If inValue < keyWordMin Then inValue = keyWordMin
        If inValue > keyWordMax Then inValue = keyWordMax


    End Sub


    Public Sub fixValueRanges(ByRef editor As IntUpDownFW, keyWordMin As Int16, keyWordMax As Int16, ByRef inValue As Int16)

        If editor.Minimum <> keyWordMin Then editor.Minimum = keyWordMin
        If editor.Maximum <> keyWordMax Then editor.Maximum = keyWordMax
        If inValue < keyWordMin Then inValue = keyWordMin
        If inValue > keyWordMax Then inValue = keyWordMax


    End Sub
    Public Sub fixValueRanges(ByRef editor As IntUpDownFW, keyWordMin As Int32, keyWordMax As Int32, ByRef inValue As Int32)

        If editor.Minimum <> keyWordMin Then editor.Minimum = keyWordMin
        If editor.Maximum <> keyWordMax Then editor.Maximum = keyWordMax
        If inValue < keyWordMin Then inValue = keyWordMin
        If inValue > keyWordMax Then inValue = keyWordMax


    End Sub
    Public Sub fixValueRanges(ByRef editor As UintUpDownFW, keyWordMin As UInt32, keyWordMax As UInt32, ByRef inValue As UInt32)

        If editor.Minimum <> keyWordMin Then editor.Minimum = keyWordMin
        If editor.Maximum <> keyWordMax Then editor.Maximum = keyWordMax
        If inValue < keyWordMin Then inValue = keyWordMin
        If inValue > keyWordMax Then inValue = keyWordMax


    End Sub
    ''' <summary>
    ''' Same as the Double overload, but the editor's limits are compared after conversion to
    ''' Single.
    ''' </summary>
    Public Sub fixValueRanges(ByRef editor As FloatCellEditorFW, keyWordMin As Single, keyWordMax As Single, ByRef inValue As Single)

        If Convert.ToSingle(editor.Minimum) <> keyWordMin Then editor.Minimum = keyWordMin
        If Convert.ToSingle(editor.Maximum) <> keyWordMax Then editor.Maximum = keyWordMax
        If inValue < keyWordMin Then inValue = keyWordMin
        If inValue > keyWordMax Then inValue = keyWordMax


    End Sub
    Public Sub fixValueRanges(ByRef editor As IntUpDownFW, keyWordMin As Int64, keyWordMax As Int64, ByRef inValue As Int64)

        If editor.Minimum <> keyWordMin Then editor.Minimum = keyWordMin
        If editor.Maximum <> keyWordMax Then editor.Maximum = keyWordMax
        If inValue < keyWordMin Then inValue = keyWordMin
        If inValue > keyWordMax Then inValue = keyWordMax


    End Sub

    ''' <summary>
    ''' Guesses a FITS data type from a keyword name and a value string. An empty value gives
    ''' isUnknown. A name containing DATE gives isUnknown when inIndex is 2 and isString otherwise.
    ''' Any other name with inIndex other than 2 gives isString. Only for inIndex 2 is the value
    ''' scanned character by character.
    ''' </summary>
    Private Function determineType(ByVal inName As String, ByVal inValue As String, inIndex As Integer) As FITSdataType
        Dim isReal As Boolean = False
        Dim isNegative As Boolean = False
        Dim numCount As Integer = 0
        Dim otherCount As Integer = 0
        Dim lstr As Integer = 0
        Dim isDate As Boolean = False
        determineType = FITSdataType.isUnknown

        If String.IsNullOrEmpty(inValue) Then lstr = 0 Else lstr = inValue.Length


        If lstr > 0 Then
            If InStr(inName.ToUpper, "DATE") > 0 Then
                If inIndex = 2 Then
                    isDate = True
                    determineType = FITSdataType.isUnknown
                Else
                    determineType = FITSdataType.isString
                End If
            Else


                If inIndex = 2 Then
                    ' Digits are counted, a '.' marks a real, a '-' marks a negative, and every
                    ' other character counts as other. Position and repetition are ignored, so
                    ' "1.2.3" is real and "5-" is a signed int.
                    For i = 0 To inValue.Length - 1
                        If IsNumeric(inValue.Substring(i, 1)) Then

                            numCount += 1
                        ElseIf inValue.Substring(i, 1) = "." Then
                            isReal = True

                        ElseIf inValue.Substring(i, 1) = "-" Then
                            isNegative = True
                        Else
                            otherCount += 1
                        End If
                    Next i

                    ' Examples: "42" gives isUInt, "-42" gives isInt, "3.5" gives isReal, and
                    ' "1e5" gives isString because 'e' counts as other. A value of only "." or "-"
                    ' has no digits and no other characters, so it stays isUnknown.
                    If (numCount > 0) And (otherCount = 0) Then
                        If isReal = True Then
                            determineType = FITSdataType.isReal
                        Else
                            determineType = FITSdataType.isInt
                            If Not isNegative Then determineType = FITSdataType.isUInt
                        End If


                    ElseIf otherCount > 0 Then
                        ' Only a lone T or F is Boolean. Under Option Compare Text, "t" and "f"
                        ' match as well.
                        If (otherCount = 1) And ((inValue = "T") Or (inValue = "F")) Then
                            determineType = FITSdataType.IsBoolean
                        Else
                            determineType = FITSdataType.isString
                        End If


                    End If
                Else
                    determineType = FITSdataType.isString
                End If

            End If


        End If

    End Function

    ''' <summary>
    ''' Stores the edited value or comment in EditEntryList(0) and passes it to LoadEditValue marked
    ''' isChanged. The keyword and assignment come from the selected header row or library mapping.
    ''' A selected index of 0 or below leaves the keyword as "" and the assignment as " =". Only the
    ''' edited field is filled; the other is passed as "".
    ''' </summary>
    Private Sub editvalolv_CellEditValidating(ByVal sender As Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs) Handles EditValOLV.CellEditValidating

        If EditEntryList.Count < 1 Then Exit Sub

        Dim localKeyWord As String = ""
        Dim localAssignment As String = " ="
        Dim localNewValue As String = ""
        Dim localNewComment As String = ""

        ' The source of the keyword depends on the current mode. Modes other than fromHeader and
        ' fromLibrary keep the empty keyword.
        If appIsCurrently = ISCurrentlyTypes.fromHeader Then
            If HeaderValsOLV1.SelectedIndex > 0 Then
                localKeyWord = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName
                localAssignment = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardAssignment
            End If
        ElseIf appIsCurrently = ISCurrentlyTypes.fromLibrary Then
            If NewLibKeywordCombo.SelectedIndex > 0 Then
                localKeyWord = LibraryMappings(NewLibKeywordCombo.SelectedIndex).LibraryKeyWord
            End If
        End If
        If thisEdit.editingColumn = eValue.Index Then
            Dim tempval As String = e.NewValue.GetType.Name
            ' The shared picker's Text holds the date in its custom DateTimeFormat, which is the
            ' form stored as the value.
            If e.Control Is ldtp Then
                localNewValue = e.Control.Text
            ElseIf (e.NewValue.GetType.Name = "String") Then
                localNewValue = CType((e.NewValue), String)
            Else

                ' Values that are not strings, such as spinner numbers, are right-aligned in a
                ' 20-character field; for example, 42 becomes 18 spaces followed by "42". Longer
                ' text is not cut.
                localNewValue = Convert.ToString(e.NewValue).PadLeft(20)
            End If
            EditEntryList(0).eValue = localNewValue
        Else
            localNewComment = e.NewValue.ToString
            EditEntryList(0).eComment = localNewComment
        End If

        LoadEditValue(localKeyWord, localAssignment, localNewValue, localNewComment, EditEntryList(0).edataType, True, editedValueStatus.isChanged)




    End Sub

    ''' <summary>
    ''' Runs after validation has stored the new value, then passes control to prepareEdit with
    ''' ProcID.enteredValue.
    ''' </summary>
    Private Sub editvalolv_CellEditFinishing(sender As Object, e As CellEditEventArgs) Handles EditValOLV.CellEditFinishing
        prepareEdit(ProcID.enteredValue)
        If HeaderValsOLV1.SelectedIndex >= 0 Then
        Else
        End If
    End Sub

    ''' <summary>
    ''' Returns the index of the first ModList entry of type inEditType whose trimmed keyword,
    ''' newData and newComment equal the trimmed newNewLine, and whose trimmed keyword, oldData and
    ''' oldComment equal newOrgLine. It returns -1 if none match. newOrgLine is compared as given,
    ''' so callers must pass it already trimmed. With modCount at 0 the loop never runs and the
    ''' result is -1.
    ''' </summary>
    Private Function FindEdit(ByVal searchKeyWord As String,
                              ByVal newOrgLine As String,
                              ByVal newNewLine As String,
                              ByVal inEditType As ISCurrentlyTypes) As Integer
        Dim tempMdata, nMData As String
        Dim orgdata As String
        FindEdit = -1

        Dim maxVal As Long = modCount - 1
        For I = 0 To maxVal
            tempMdata = ModList(I).keyWord + ModList(I).newData + ModList(I).newComment
            nMData = RTrim(LTrim(tempMdata))
            orgdata = ModList(I).keyWord + ModList(I).oldData + ModList(I).oldComment

            If ((StrComp(LTrim(RTrim(nMData)), LTrim(RTrim(newNewLine)), CompareMethod.Text) = 0) _
                And (ModList(I).ModType = inEditType) _
                And (RTrim(LTrim(orgdata)) = newOrgLine)) Then

                FindEdit = CInt(I)
                Exit For
            End If
        Next I
    End Function
    ''' <summary>
    ''' Finds the first ModList entry with a matching keyword (trimmed, case-insensitive) and type.
    ''' When oldOrNew is 0, orgLine is matched against the entry's trimmed old line; otherwise it is
    ''' matched against the new line. Returns the index, or -1 if none match.
    ''' </summary>
    Private Function FindEdit(ByVal searchKeyWord As String,
                              ByVal orgLine As String,
                              ByVal inEditType As ISCurrentlyTypes,
                              ByVal oldOrNew As Integer) As Integer
        Dim tempMdata, nMData As String
        Dim orgdata As String
        FindEdit = -1
        If oldOrNew = 0 Then
            Dim maxVal As Long = modCount - 1
            For I = 0 To maxVal
                tempMdata = ModList(I).keyWord + ModList(I).oldData + ModList(I).oldComment
                orgdata = RTrim(LTrim(tempMdata))

                ' On the old side, an entry with an empty old line, or an empty orgLine, is never
                ' matched.
                If (Not String.IsNullOrEmpty(orgdata)) And (Not String.IsNullOrEmpty(orgLine)) Then
                    If ((StrComp(RTrim(LTrim(searchKeyWord)), LTrim(
                            RTrim(ModList(I).keyWord)), CompareMethod.Text) = 0) _
                        And (ModList(I).ModType = inEditType)) _
                        And (orgLine = RTrim(LTrim(orgdata))) Then

                        FindEdit = CInt(I)
                        Exit For
                    End If
                End If
            Next I
        Else
            Dim maxVal As Long = modCount - 1
            For I = 0 To maxVal
                tempMdata = ModList(I).keyWord + ModList(I).newData + ModList(I).newComment
                nMData = RTrim(LTrim(tempMdata))

                If ((StrComp(RTrim(LTrim(searchKeyWord)), LTrim(RTrim(ModList(I).keyWord)), CompareMethod.Text) = 0) _
                    And (ModList(I).ModType = inEditType)) _
                    And (orgLine = RTrim(LTrim(nMData))) Then

                    FindEdit = CInt(I)
                    Exit For
                End If
            Next I
        End If


    End Function

    ''' <summary>
    ''' Appends one change record at ModList(modCount), builds its tooltip text from the change
    ''' type, then advances modCount and updates the counts and change view. On Error Resume Next
    ''' skips any failing statement and carries on, so the entry is still counted even when, for
    ''' example, singleFileHeader(inRawIndex) cannot be read.
    ''' </summary>
    Private Sub addMod(ByVal inKeyWord As String,
                       ByVal inOldData As String,
                       ByVal inoldAssignment As String,
                       ByVal inOldComment As String,
                       ByVal inNewData As String,
                       ByVal inNewComment As String,
                       ByVal inModType As ISCurrentlyTypes,
                       ByVal inAddMissing As Boolean,
                       ByVal inDataType As FITSdataType,
                       ByVal inRawIndex As Integer)
        On Error Resume Next

        ModList(modCount).RemoveThis = False

        ModList(modCount).ModType = inModType

        If (LTrim(RTrim(inoldAssignment)).Length > 0) Then
            ModList(modCount).newAssignment = " ="
        Else
            ModList(modCount).newAssignment = " ="
        End If

        ModList(modCount).newData = inNewData
        ModList(modCount).newComment = inNewComment
        ModList(modCount).keyWord = inKeyWord
        ModList(modCount).oldAssignment = inoldAssignment
        ModList(modCount).oldData = inOldData
        ModList(modCount).oldComment = inOldComment
        ModList(modCount).addIfMissing = inAddMissing
        ModList(modCount).ModDataType = inDataType

        ' The raw header line is copied from singleFileHeader at inRawIndex, whatever the change
        ' type.
        ModList(modCount).RawHeaderLine = singleFileHeader(inRawIndex).RawHeaderLine
        If inNewData.Length < 20 Then
            inNewData.PadRight(20 - inNewData.Length)
        End If

        If inOldData.Length < 20 Then
            inOldData.PadRight(20 - inOldData.Length)
        End If
        ' CompressedTarget has the same trimmed keyword, oldData and oldComment form that FindEdit
        ' builds for the old line.
        ModList(modCount).CompressedTarget = RTrim(LTrim(inKeyWord + inOldData + inOldComment))


        ' The tooltip wording follows the type: deletions show the old record, library inserts
        ' show the new record, and header edits show both the old and the new record.
        If inModType = ISCurrentlyTypes.isDeletingSpecificRecord Then
            ModList(modCount).strTip =
                    "Delete Header Records matching:" + Environment.NewLine +
                    inKeyWord + inoldAssignment + inOldData + inOldComment
        ElseIf (inModType = ISCurrentlyTypes.fromLibrary) Then

            ModList(modCount).strTip =
                       "Insert Header Record: " + Environment.NewLine +
                       inKeyWord + ModList(modCount).newAssignment + inNewData + inNewComment

        ElseIf (inModType = ISCurrentlyTypes.fromHeader) Then
            ModList(modCount).strTip = "Modify Header Records matching:" + Environment.NewLine +
                                        RTrim(inKeyWord + inoldAssignment + inOldData + inOldComment) + Environment.NewLine
            ModList(modCount).strTip += ("To: " + Environment.NewLine +
                                        RTrim(inKeyWord + ModList(modCount).newAssignment + inNewData + inNewComment))
        ElseIf (inModType = ISCurrentlyTypes.fromAny) Then


            ' The tip names only the keyword. After it is built, oldData becomes "Anything" and
            ' oldComment "", so FindEdit's old-line match for this entry compares against the
            ' keyword followed by "Anything".
            ModList(modCount).strTip = "Replace Header Values for Keyword:" + Environment.NewLine +
                                       RTrim(inKeyWord) + Environment.NewLine

            ModList(modCount).strTip += ("With: " + Environment.NewLine +
                           RTrim(inKeyWord + ModList(modCount).newAssignment + inNewData + inNewComment))
            ModList(modCount).oldData = "Anything"
            ModList(modCount).oldComment = ""
        End If

        ' modCount is advanced before updateModCounts, so that call receives the new total.
        ' refreshChangeView is then called with -1.
        modCount += 1
        updateModCounts(modCount, 1, inModType)
        refreshChangeView(-1)

    End Sub

End Class
