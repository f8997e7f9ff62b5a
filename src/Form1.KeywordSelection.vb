' Loads the embedded keyword dictionary into fdt and the library combo, then keeps three views in
' step: the library keyword combo, the image-property combo and the FITS header list, each of
' which can drive the other two. Every later lookup reads fdt and LibraryMappings at the library
' combo's position, and index 0 of each combo serves as the no-match slot. The two combo handlers
' and setupFromHeader find related entries through LibraryMappings, PropertyMappings and
' singleFileHeader, preferring a direct match over an alias. They then call setLights to show one
' light per group and pass the originating ProcID to prepareEdit. The shared triggeredby field
' keeps a handler from running while another source owns the update, and it selects the wording
' setLights uses. Option Compare Text makes every = and string comparison in the file
' case-insensitive.
Option Compare Text

Imports System.Reflection
Imports BrightIdeasSoftware

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Service functions"

#End Region

#Region "U-Watch: Read Keyword, Index and determine datatype"

    '. Level 2 variables

    '
    ' STRUCTURES FOR FITS READING LIBRARY
    '
#Disable Warning IDE1006 ' Naming Styles
#Enable Warning IDE1006 ' Naming Styles



    ''' <summary>
    ''' Parses the embedded dictionary into fdt, one entry per line after the first seven, and fills
    ''' the library combo in the same order, so combo position, fdt index and LibraryMappings index
    ''' all name the same keyword. Returns the number of entries loaded. That is 0 when the resource
    ''' is missing or has seven lines or fewer. If a line throws, it is the count reached before
    ''' that line, because the exception is only reported.
    ''' </summary>
    Private Function ReadFITSDictionary() As Integer
        Const openquote = """"
        Const comma = ","
        Dim dictionary() As String
        Dim index = 0
        Dim lineFields() As String
        Dim fieldSeparator = openquote + comma + openquote
        NewLibKeywordCombo.Items.Clear()
        Try
            ' GetManifestResourceStream returns Nothing when no resource has this name; the If
            ' below then skips loading, leaving the combo empty and the result 0.
            Dim dictionaryStream = executing_assembly.GetManifestResourceStream("TORDAREX.F4W2-Dictionary.txt")
            If dictionaryStream IsNot Nothing Then
                Dim dictionaryReader As New IO.StreamReader(dictionaryStream)


                dictionaryStream.Seek(0, System.IO.SeekOrigin.Begin)



                dictionary = dictionaryReader.ReadToEnd.Split(Environment.NewLine)
                dictionaryReader.Close()
                If UBound(dictionary) > 6 Then
                    ReDim fdt(UBound(dictionary) - 7)
                    For ix = 7 To UBound(dictionary)
                        ' Field values are read from the odd positions 1 through 33 of the split
                        ' result, 17 fields in all. A line yielding fewer than 34 pieces throws
                        ' here, and the Catch then ends loading at that line.
                        lineFields = dictionary(ix).Split(fieldSeparator)
                        ' The five flag fields are assigned as they are; every text field from
                        ' SameAs onward is trimmed on both ends.
                        fdt(index).IsAddable = lineFields(1)
                        fdt(index).IsEditable = lineFields(3)
                        fdt(index).IsRemovable = lineFields(5)
                        fdt(index).CanBeMultiple = lineFields(7)
                        fdt(index).MultiKeyWords = lineFields(9)
                        fdt(index).SameAs = LTrim(RTrim(lineFields(11)))
                        fdt(index).Cardname = LTrim(RTrim(lineFields(13)))
                        fdt(index).Ref = LTrim(RTrim(lineFields(15)))
                        fdt(index).Status = LTrim(RTrim(lineFields(17)))
                        fdt(index).HDU = LTrim(RTrim(lineFields(19)))
                        fdt(index).Value = LTrim(RTrim(lineFields(21)))
                        fdt(index).FormatMask = LTrim(RTrim(lineFields(23)))
                        fdt(index).Range = LTrim(RTrim(lineFields(25)))
                        fdt(index).Min = LTrim(RTrim(lineFields(27)))
                        fdt(index).Max = LTrim(RTrim(lineFields(29)))
                        fdt(index).Comment = LTrim(RTrim(lineFields(31)))
                        fdt(index).Definition = LTrim(RTrim(lineFields(33)))
                        ' The declared type text decides FDatatype. The exact names are tested
                        ' before the substring test for "date", so "datetime" yields isDateTime,
                        ' any other value containing "date" yields isDate, and anything else
                        ' becomes isUnknown.
                        If StrComp(fdt(index).Value.ToLower, "integer", CompareMethod.Text) = 0 Then
                            fdt(index).FDatatype = FITSdataType.isInt
                        ElseIf StrComp(fdt(index).Value.ToLower, "uinteger", CompareMethod.Text) = 0 Then
                            fdt(index).FDatatype = FITSdataType.isUInt
                        ElseIf StrComp(fdt(index).Value.ToLower, "string", CompareMethod.Text) = 0 Then
                            fdt(index).FDatatype = FITSdataType.isString
                        ElseIf StrComp(fdt(index).Value.ToLower, "real", CompareMethod.Text) = 0 Then
                            fdt(index).FDatatype = FITSdataType.isReal
                        ElseIf StrComp(fdt(index).Value.ToLower, "datetime", CompareMethod.Text) = 0 Then
                            fdt(index).FDatatype = FITSdataType.isDateTime
                        ElseIf StrComp(fdt(index).Value.ToLower, "logical", CompareMethod.Text) = 0 Then
                            fdt(index).FDatatype = FITSdataType.IsBoolean
                        ElseIf InStr(fdt(index).Value.ToLower, "date", CompareMethod.Text) > 0 Then
                            fdt(index).FDatatype = FITSdataType.isDate
                        Else
                            fdt(index).FDatatype = FITSdataType.isUnknown
                        End If

                        ' Adding the item here keeps combo item i paired with fdt(i).
                        ' LibraryMappings is indexed but not resized in this method, so it must
                        ' already have room for every entry.
                        NewLibKeywordCombo.Items.Add(LTrim(RTrim(fdt(index).Cardname)))
                        LibraryMappings(index).LibraryKeyWord = NewLibKeywordCombo.Items(index).ToString()
                        index = index + 1
                    Next
                End If
            End If
            ' The list-only style prevents typed text that matches no entry; the first entry is
            ' selected only when at least one was loaded.
            NewLibKeywordCombo.DropDownStyle = ComboBoxStyle.DropDownList
            If index > 0 Then NewLibKeywordCombo.SelectedIndex() = 0
        Catch ex As Exception
            ' Any exception ends loading; index then holds the number of entries completed before
            ' the failure.
            displayMessage(ex.Message, False, True)
        End Try
        Return index
    End Function

    ''' <summary>
    ''' Runs setupFromPropertyKeyword with editing when the user commits a property choice.
    ''' triggeredby acts as a guard: the handler proceeds only when it is Myself or already
    ''' PropertyCombo. It is set before the call because setLights reads it to pick its header
    ''' tooltip wording.
    ''' </summary>
    Private Sub NewKeywordPropertyCombo_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles NewKeywordPropertyCombo.SelectionChangeCommitted
        If Loading Then Exit Sub
        If triggeredby <> ProcID.Myself And triggeredby <> ProcID.PropertyCombo Then Exit Sub
        triggeredby = ProcID.PropertyCombo
        Call setupFromPropertyKeyword(True)
        appIsCurrently = ISCurrentlyTypes.fromLibrary
        ' Ownership returns to Myself only if the value is still this handler's, so a value set by
        ' a called method is left in place.
        If triggeredby = ProcID.PropertyCombo Then triggeredby = ProcID.Myself
    End Sub

    ''' <summary>
    ''' Same guard and restore pattern as the property handler. Committing library entry 0, the
    ''' no-match slot, changes nothing else.
    ''' </summary>
    Private Sub NewLibKeywordCombo_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles NewLibKeywordCombo.SelectionChangeCommitted
        If Loading Then Exit Sub
        If triggeredby <> ProcID.Myself And triggeredby <> ProcID.LibraryCombo Then Exit Sub
        triggeredby = ProcID.LibraryCombo
        If NewLibKeywordCombo.SelectedIndex > 0 Then Call setupFromLibrary(True)
        If triggeredby = ProcID.LibraryCombo Then triggeredby = ProcID.Myself
    End Sub

    ''' <summary>
    ''' Returns True only when at least one file is loaded and the header list shows at least one
    ''' row; otherwise it reports which of the two is missing and returns False.
    ''' </summary>
    Private Function sanityCheck() As Boolean
        ' checks if theres is no file/header loaded
        If loadedFileList.Count > 0 And HeaderValsOLV1.Items.Count < 1 Then
            Call displayMessage("No header is loaded. Click on a filename to display the FITS header.", False, True)
            Return False
        ElseIf loadedFileList.Count = 0 Then
            Call displayMessage("No file is loaded. Load a file to display its FITS header. ", False, True)
            Return False
        Else
            Return True
        End If
    End Function
#Disable Warning IDE0051 ' Remove unused private members
    Private Sub setupFromPropertyKeyword1(withEdit As Boolean)
        Dim libKeywordNdx As Integer
        If Loading = True Then Exit Sub
        On Error Resume Next
        'sanity check prevents no-file loaded error
        If Not sanityCheck() Then Exit Sub
        Dim matchingKeyword As String = Nothing
        triggeredby = ProcID.PropertyCombo
        libKeywordNdx = PropertyMappings(NewKeywordPropertyCombo.SelectedIndex).LibraryIndex
        Call setLights("MP")
        If NewLibKeywordCombo.SelectedIndex <> libKeywordNdx Then
            NewLibKeywordCombo.SelectedIndex = libKeywordNdx 'causes combobox Change-Event
            NewLibKeywordCombo.Refresh()
        End If
        Call setupFromLibrary(withEdit)
    End Sub
#Enable Warning IDE0051 ' Remove unused private members
    ''' <summary>
    ''' Syncs the library combo and header list to the selected image property. The property's
    ''' LibraryIndex from PropertyMappings picks the library entry. The header row is that entry's
    ''' FileIndex or, failing that, its AliasFileIndex, and the header lights show MH, AH or NH to
    ''' match. Without a loaded header the header lights are left as they were. Property index 0
    ''' skips all syncing but still refreshes tooltips, records the state and calls prepareEdit when
    ''' withEdit is set.
    ''' </summary>
    Private Sub setupFromPropertyKeyword(withEdit As Boolean)

        If Loading = True Then Exit Sub

        'sanity check prevents no-file loaded error
        Dim headerLoaded As Boolean
        ' The result is kept rather than used to exit, so the combos still sync when no header is
        ' shown.
        headerLoaded = sanityCheck()
        Dim headerIndex As Integer = 0
        Dim libKeywordNdx As Integer = 0
        Dim matchingKeyword As String = Nothing

        If NewKeywordPropertyCombo.SelectedIndex > 0 Then
            ' trigger libraryCombo Change Event to find matching Index
            libKeywordNdx = PropertyMappings(NewKeywordPropertyCombo.SelectedIndex).LibraryIndex
            matchingKeyword = LTrim(RTrim(fdt(libKeywordNdx).Cardname)) + " ( Ref: " + LTrim(RTrim(fdt(libKeywordNdx).Ref)) + ") " + LTrim(RTrim(fdt(libKeywordNdx).Comment)) & Environment.NewLine + LTrim(RTrim(fdt(libKeywordNdx).Definition))
            ' A LibraryIndex of 0 means the property has no library keyword; that case is reported
            ' as an anomaly and the NP light is shown.
            If libKeywordNdx > 0 Then
                'textBox with LibraryKeyword is set autmatically by event
                If NewLibKeywordCombo.SelectedIndex <> libKeywordNdx Then NewLibKeywordCombo.SelectedIndex = libKeywordNdx 'causes combobox Change-Event
                ' The library combo is set first so that setLights describes the newly selected
                ' keyword.
                Call setLights("MP")
                If headerLoaded Then
                    ' A direct header match takes precedence over an alias match; a negative index
                    ' means the keyword is absent from that header.
                    If LibraryMappings(libKeywordNdx).FileIndex >= 0 Then
                        headerIndex = LibraryMappings(libKeywordNdx).FileIndex
                        ' The row is reselected only when it differs; it is then scrolled into
                        ' view and the list repainted.
                        If headerIndex <> HeaderValsOLV1.SelectedIndex And headerIndex >= 0 Then
                            HeaderValsOLV1.SelectedIndex = headerIndex
                            HeaderValsOLV1.SelectedItem.EnsureVisible()
                            HeaderValsOLV1.Refresh()
                        End If
                        Call setLights("MH")
                    ElseIf LibraryMappings(libKeywordNdx).AliasFileIndex >= 0 Then
                        headerIndex = LibraryMappings(libKeywordNdx).AliasFileIndex
                        If headerIndex <> HeaderValsOLV1.SelectedIndex And headerIndex >= 0 Then
                            HeaderValsOLV1.SelectedIndex = headerIndex
                            HeaderValsOLV1.SelectedItem.EnsureVisible()
                            HeaderValsOLV1.Refresh()
                        End If
                        Call setLights("AH")
                    Else
                        headerIndex = -1
                        If headerIndex <> HeaderValsOLV1.SelectedIndex And headerIndex >= 0 Then
                            HeaderValsOLV1.SelectedIndex = headerIndex
                            HeaderValsOLV1.SelectedItem.EnsureVisible()
                            HeaderValsOLV1.Refresh()
                        End If
                        Call setLights("NH")
                    End If
                Else
                    'do nothing light should be off
                End If
            Else
                Call displayMessage("Anomaly detected during keyword lookup for '" + NewKeywordPropertyCombo.SelectedItem.ToString() + "'. Continuing.", False, True)
                Call setLights("NP")
            End If

        End If
        ' Both tooltips are refreshed even for property index 0. The property tooltip reads as
        ' item-Source, followed by Meaning on the next line, taken from PropertyMappings at the
        ' combo's position.
        toolTip1.SetToolTip(NewLibKeywordCombo, (FormatStops2(matchingKeyword, "/r/n")))
        toolTip1.SetToolTip(NewKeywordPropertyCombo, NewKeywordPropertyCombo.SelectedItem.ToString() + "-" + PropertyMappings(NewKeywordPropertyCombo.SelectedIndex).Source & Environment.NewLine + PropertyMappings(NewKeywordPropertyCombo.SelectedIndex).Meaning)

        appIsCurrently = ISCurrentlyTypes.fromLibrary

        ' prepareEdit receives PropertyCombo as the control that started the change.
        If withEdit Then Call prepareEdit(ProcID.PropertyCombo)
    End Sub

    ''' <summary>
    ''' Mirrors setupFromPropertyKeyword, starting from the library combo. The property combo takes
    ''' the entry's PropertyIndex, else its AliasPropertyIndex, else 0 with the NP light. The header
    ''' list follows FileIndex, else AliasFileIndex, else shows NH. Library index 0 skips both and
    ''' only records the state and optionally prepares the edit.
    ''' </summary>
    Private Sub setupFromLibrary(withedit As Boolean)
        'based on selected Keyword-Library-property, set property and header values

        If Loading = True Then Exit Sub
        'sanity check prevents no-file loaded error
        Dim headerLoaded As Boolean
        headerLoaded = sanityCheck()

        Dim headerIndex As Integer = 0
        Dim propertyIndex As Integer = 0
        Dim matchingKeyword As String = Nothing

        If NewLibKeywordCombo.SelectedIndex > 0 Then
            matchingKeyword = LTrim(RTrim(fdt(NewLibKeywordCombo.SelectedIndex).Cardname)) + " (" + LTrim(RTrim(fdt(NewLibKeywordCombo.SelectedIndex).Ref)) + ") " + LTrim(RTrim(fdt(NewLibKeywordCombo.SelectedIndex).Comment)) & Environment.NewLine + LTrim(RTrim(fdt(NewLibKeywordCombo.SelectedIndex).Definition))
            toolTip1.SetToolTip(NewLibKeywordCombo, (FormatStops2(matchingKeyword, "/r/n")))

            If LibraryMappings(NewLibKeywordCombo.SelectedIndex).PropertyIndex > 0 Then
                propertyIndex = LibraryMappings(NewLibKeywordCombo.SelectedIndex).PropertyIndex
                ' The property combo is set before setLights so the MP and AP tooltips name the
                ' newly paired property.
                If NewKeywordPropertyCombo.SelectedIndex <> propertyIndex Then NewKeywordPropertyCombo.SelectedIndex = propertyIndex
                Call setLights("MP")
            ElseIf LibraryMappings(NewLibKeywordCombo.SelectedIndex).AliasPropertyIndex > 0 Then
                ' The alias case selects the property of a synonymous base keyword;
                ' setLights("AP") names that base keyword from PropertyMappings.
                propertyIndex = LibraryMappings(NewLibKeywordCombo.SelectedIndex).AliasPropertyIndex
                If NewKeywordPropertyCombo.SelectedIndex <> propertyIndex Then NewKeywordPropertyCombo.SelectedIndex = propertyIndex
                Call setLights("AP")
            Else
                ' Index 0 is selected unconditionally to show that no image property belongs to
                ' this keyword.
                NewKeywordPropertyCombo.SelectedIndex = 0
                Call setLights("NP")
            End If
            toolTip1.SetToolTip(NewKeywordPropertyCombo, NewKeywordPropertyCombo.SelectedItem.ToString() + "-" + PropertyMappings(NewKeywordPropertyCombo.SelectedIndex).Source & Environment.NewLine + PropertyMappings(NewKeywordPropertyCombo.SelectedIndex).Meaning)

            If headerLoaded Then
                ' Same precedence as in setupFromPropertyKeyword: direct header match first, then
                ' alias, else NH.
                If LibraryMappings(NewLibKeywordCombo.SelectedIndex).FileIndex >= 0 Then
                    headerIndex = LibraryMappings(NewLibKeywordCombo.SelectedIndex).FileIndex
                    If headerIndex <> HeaderValsOLV1.SelectedIndex And headerIndex >= 0 Then
                        HeaderValsOLV1.SelectedIndex = headerIndex
                        HeaderValsOLV1.SelectedItem.EnsureVisible()
                        HeaderValsOLV1.Refresh()
                    End If
                    Call setLights("MH")
                ElseIf LibraryMappings(NewLibKeywordCombo.SelectedIndex).AliasFileIndex >= 0 Then
                    headerIndex = LibraryMappings(NewLibKeywordCombo.SelectedIndex).AliasFileIndex
                    If headerIndex <> HeaderValsOLV1.SelectedIndex And headerIndex >= 0 Then
                        HeaderValsOLV1.SelectedIndex = headerIndex
                        HeaderValsOLV1.SelectedItem.EnsureVisible()
                        HeaderValsOLV1.Refresh()
                    End If
                    Call setLights("AH")
                Else
                    headerIndex = -1
                    If headerIndex <> HeaderValsOLV1.SelectedIndex And headerIndex >= 0 Then
                        HeaderValsOLV1.SelectedIndex = headerIndex
                        HeaderValsOLV1.SelectedItem.EnsureVisible()
                        HeaderValsOLV1.Refresh()
                    End If
                    Call setLights("NH")
                End If
            End If
        End If
        appIsCurrently = ISCurrentlyTypes.fromLibrary
        ' prepareEdit receives LibraryCombo as the originating control.
        If withedit Then Call prepareEdit(ProcID.LibraryCombo)

    End Sub

    ''' <summary>
    ''' Syncs both combos to the selected header row; singleFileHeader must follow the row order of
    ''' HeaderValsOLV1, since the list's SelectedIndex indexes it. The row's libraryIndex wins over
    ''' AliasLibraryIndex. When neither is above 0, the library combo drops to entry 0 and the
    ''' property combo then follows that entry's mappings. Nothing happens without a loaded header
    ''' or a selected row. triggeredby is left unchanged here, so the header lights' wording depends
    ''' on whichever source set it.
    ''' </summary>
    Sub setupFromHeader()
        Dim matchingKeyword As String = Nothing
        Dim libIndex As Integer
        Dim propertyIndex As Integer

        'sanity check prevents no-file loaded error
        If Not sanityCheck() Then Exit Sub
        If HeaderValsOLV1.SelectedIndex >= 0 Then
            If singleFileHeader(HeaderValsOLV1.SelectedIndex).libraryIndex > 0 Then
                'detected matching keyword
                libIndex = singleFileHeader(HeaderValsOLV1.SelectedIndex).libraryIndex
                If NewLibKeywordCombo.SelectedIndex <> libIndex Then NewLibKeywordCombo.SelectedIndex = libIndex
                Call setLights("MH")
                matchingKeyword = LTrim(RTrim(fdt(NewLibKeywordCombo.SelectedIndex).Cardname)) + " Ref: (" + LTrim(RTrim(fdt(NewLibKeywordCombo.SelectedIndex).Ref)) + ") " + LTrim(RTrim(fdt(NewLibKeywordCombo.SelectedIndex).Comment)) & Environment.NewLine + LTrim(RTrim(fdt(NewLibKeywordCombo.SelectedIndex).Definition))
                toolTip1.SetToolTip(NewLibKeywordCombo, (FormatStops2(matchingKeyword, "/r/n")))
            ElseIf singleFileHeader(HeaderValsOLV1.SelectedIndex).AliasLibraryIndex > 0 Then
                'detected matching alias keyword
                libIndex = singleFileHeader(HeaderValsOLV1.SelectedIndex).AliasLibraryIndex
                ' In the alias branch, the library tooltip is rebuilt only when the selection
                ' actually changes; an unchanged selection keeps its previous tooltip.
                If NewLibKeywordCombo.SelectedIndex <> libIndex Then
                    NewLibKeywordCombo.SelectedIndex = libIndex
                    matchingKeyword = LTrim(RTrim(fdt(NewLibKeywordCombo.SelectedIndex).Cardname)) + " Ref: (" + LTrim(RTrim(fdt(NewLibKeywordCombo.SelectedIndex).Ref)) + ") " + LTrim(RTrim(fdt(NewLibKeywordCombo.SelectedIndex).Comment)) & Environment.NewLine + LTrim(RTrim(fdt(NewLibKeywordCombo.SelectedIndex).Definition))
                    toolTip1.SetToolTip(NewLibKeywordCombo, (FormatStops2(matchingKeyword, "/r/n")))
                End If
                Call setLights("AH")
            Else
                ' no match found
                libIndex = 0
                If NewLibKeywordCombo.SelectedIndex <> libIndex Then NewLibKeywordCombo.SelectedIndex = libIndex
                Call setLights("NH")
                ' The no-match tooltip is built from the header's own card name instead of from an
                ' fdt entry.
                matchingKeyword = "'" + LTrim(RTrim(singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName)) + " selected from Header" & Environment.NewLine + " not found in Keyword Library"
                toolTip1.SetToolTip(NewLibKeywordCombo, (FormatStops2(matchingKeyword, "/r/n")))
            End If

            '. --------------- Set propertyCombo index according to libraryIndex '
            If LibraryMappings(libIndex).PropertyIndex > 0 Then
                propertyIndex = LibraryMappings(libIndex).PropertyIndex
                If NewKeywordPropertyCombo.SelectedIndex <> propertyIndex Then NewKeywordPropertyCombo.SelectedIndex = propertyIndex
                Call setLights("MP")
            ElseIf LibraryMappings(libIndex).AliasPropertyIndex > 0 Then
                propertyIndex = LibraryMappings(libIndex).AliasPropertyIndex
                If NewKeywordPropertyCombo.SelectedIndex <> propertyIndex Then NewKeywordPropertyCombo.SelectedIndex = propertyIndex
                Call setLights("AP")
            Else
                propertyIndex = 0
                If NewKeywordPropertyCombo.SelectedIndex <> propertyIndex Then NewKeywordPropertyCombo.SelectedIndex = propertyIndex
                Call setLights("NP")
            End If
            toolTip1.SetToolTip(NewKeywordPropertyCombo, NewKeywordPropertyCombo.SelectedItem.ToString() + "-" + PropertyMappings(NewKeywordPropertyCombo.SelectedIndex).Source & Environment.NewLine + PropertyMappings(NewKeywordPropertyCombo.SelectedIndex).Meaning)

            ' Reached for every selected row, with headerVals as the originating ProcID.
            Call prepareEdit(ProcID.headerVals)
        End If
    End Sub

    ''' <summary>
    ''' Shows one light in one of two groups and hides the other two in that group. AP, MP and NP
    ''' drive MatchingLight, AliasMatchingLight and NotMatchingLight; MH, AH and NH drive the three
    ''' header lights. A call never touches the other group, so a full sync needs one call per
    ''' group. The library combo must have a selected item, since most descriptors call ToString on
    ''' it. An unrecognised code changes no light.
    ''' </summary>
    Sub setLights(InType As String)
        Dim descriptor As String = ""
        If InType = "AP" Then 'AP = Alias  Property
            MatchingLight.Visible = False
            NotMatchingLight.Visible = False
            ' The base keyword comes from PropertyMappings at the library entry's
            ' AliasPropertyIndex, while the property name comes from the property combo's current
            ' item.
            descriptor = "'" + NewLibKeywordCombo.SelectedItem.ToString() + " is Synonymous " & Environment.NewLine + " to Base Keyword " + LTrim(RTrim(PropertyMappings(LibraryMappings(NewLibKeywordCombo.SelectedIndex).AliasPropertyIndex).Keyword)) & Environment.NewLine + " for Image Property " + NewKeywordPropertyCombo.SelectedItem.ToString
            toolTip1.SetToolTip(AliasMatchingLight, descriptor)
            AliasMatchingLight.Visible = True
        ElseIf InType = "MP" Then 'MP = Matching Property
            NotMatchingLight.Visible = False
            AliasMatchingLight.Visible = False
            descriptor = "'" + NewLibKeywordCombo.SelectedItem.ToString() + " is Base Keyword " & Environment.NewLine + " for Image Property " + NewKeywordPropertyCombo.SelectedItem.ToString
            toolTip1.SetToolTip(MatchingLight, descriptor)
            MatchingLight.Visible = True
        ElseIf InType = "NP" Then 'NP = Not Matching-Property
            MatchingLight.Visible = False
            AliasMatchingLight.Visible = False
            descriptor = NewLibKeywordCombo.SelectedItem.ToString() + " has no matching Image Property"
            toolTip1.SetToolTip(NotMatchingLight, descriptor)
            NotMatchingLight.Visible = True
        ElseIf InType = "MH" Then 'MH = Matching Header
            HeaderNoMatchLight.Visible = False
            HeaderAliasLight.Visible = False
            ' The wording depends on who started the sync: the combo sources name the library
            ' keyword, and headerVals names the header card. For any other triggeredby value,
            ' descriptor stays empty and the tooltip keeps its old text, yet the light still turns
            ' on.
            If triggeredby = ProcID.LibraryCombo Or triggeredby = ProcID.PropertyCombo Then
                descriptor = NewLibKeywordCombo.SelectedItem.ToString() + " selected from Keyword Library" & Environment.NewLine + " found in Header "
                toolTip1.SetToolTip(HeaderMatchLight, descriptor)
            ElseIf triggeredby = ProcID.headerVals Then
                descriptor = LTrim(RTrim(singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName)) + " selected from Header " & Environment.NewLine + " found in Keyword Library"
                toolTip1.SetToolTip(HeaderMatchLight, descriptor)
            End If

            HeaderMatchLight.Visible = True
        ElseIf InType = "AH" Then
            HeaderMatchLight.Visible = False
            HeaderNoMatchLight.Visible = False
            If triggeredby = ProcID.LibraryCombo Or triggeredby = ProcID.PropertyCombo Then
                ' Reads singleFileHeader at the list's current selection, so HeaderValsOLV1 must
                ' have a selected row when AH is requested from a combo.
                descriptor = LTrim(RTrim(singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName)) + " selected from Header is Synonymous " & Environment.NewLine + " to " + NewLibKeywordCombo.SelectedItem.ToString() + " ! Amber Alert 1 .."
                toolTip1.SetToolTip(HeaderAliasLight, descriptor)
            ElseIf triggeredby = ProcID.headerVals Then
                descriptor = LTrim(RTrim(singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName)) + " selected from Header " & Environment.NewLine + " not found in Keyword Library.  Synonym " + NewLibKeywordCombo.SelectedItem.ToString() + "! Amber Alert 2 .."
                toolTip1.SetToolTip(HeaderAliasLight, descriptor)
            End If
            HeaderAliasLight.Visible = True
        ElseIf InType = "NH" Then
            HeaderMatchLight.Visible = False
            HeaderAliasLight.Visible = False
            If triggeredby = ProcID.LibraryCombo Or triggeredby = ProcID.PropertyCombo Then
                descriptor = NewLibKeywordCombo.SelectedItem.ToString() + " selected from Keyword Library " & Environment.NewLine + " not found in Header"
                toolTip1.SetToolTip(HeaderNoMatchLight, descriptor)
            ElseIf triggeredby = ProcID.headerVals Then
                descriptor = LTrim(RTrim(singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName)) + " selected from Header " & Environment.NewLine + " not found in Keyword Library"
                toolTip1.SetToolTip(HeaderNoMatchLight, descriptor)
            End If

            HeaderNoMatchLight.Visible = True
        End If
        ' Every call also echoes the descriptor, possibly empty, to the message area.
        displayMessage(descriptor, False)
    End Sub

    ' given a keyword, look in the given file's header
    '. is the card-name used from either
    '. update table or from header table
    Private Function findInFileHeader(keyword As String, whichOne As Integer, FirstKeyword As String, Optional hops As Integer = 0) As Integer

        ' Returns the first index whose card name equals keyword, ignoring case and trailing
        ' spaces, or -1. With whichOne 0 it searches singleFileHeader. When nothing matches, it
        ' looks up the keyword's SameAs synonym through findKeywordDefinition and searches again
        ' recursively. Any other whichOne searches updateHeader by name only, with no synonym
        ' step. Example: X is missing and its SameAs is Y, which sits at row 4, so the result is
        ' 4.
        Dim headerIndex As Integer = -1
        Try
            If whichOne = 0 Then
                For ix = 0 To singleFileHeader.Count - 1
                    If StrComp(RTrim(keyword), RTrim(singleFileHeader(ix).CardName), CompareMethod.Text) = 0 Then
                        headerIndex = ix
                        Exit For
                    End If
                Next
                ' also check alias
                If headerIndex < 0 Then
                    Dim definitionIndex As Integer = -1
                    definitionIndex = findKeywordDefinition(RTrim(keyword))
                    If definitionIndex >= 0 Then
                        Dim aliasHeaderIndex As Integer = -1
                        ' With no SameAs, aliasHeaderIndex stays -1 and becomes the result.
                        If Not String.IsNullOrEmpty(fdt(definitionIndex).SameAs) Then
                            Dim aliasKeyword As String = fdt(definitionIndex).SameAs
                            Dim trimmedAlias As String = Nothing
                            If Not String.IsNullOrEmpty(aliasKeyword) Then
                                trimmedAlias = RTrim(aliasKeyword)
                                ' Stops the synonym chain when it leads back to the keyword the
                                ' search started from, or when it has taken more hops than the
                                ' library has entries, which only a loop can; Exit Try leaves the
                                ' result at -1.
                                If trimmedAlias = FirstKeyword Or hops >= fdt.Length Then Exit Try
                                ' Each recursive call first tries its own keyword directly and
                                ' only then its own synonym. A chain A to B to C therefore returns
                                ' the row of the first name present in the header.
                                aliasHeaderIndex = findInFileHeader(trimmedAlias, whichOne, FirstKeyword, hops + 1)
                            End If
                        End If
                        headerIndex = aliasHeaderIndex
                    End If
                End If
            Else
                For ix = 0 To updateHeader.Count - 1
                    If StrComp(RTrim(keyword), RTrim(updateHeader(ix).CardName), CompareMethod.Text) = 0 Then
                        headerIndex = ix
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            ' A failure is reported and returns -1, the same value callers get for a missing
            ' keyword.
            headerIndex = -1
            displayMessage("Error caught during header search: " + ex.Message, False, True)
        End Try

        Return headerIndex
    End Function

    ''' <summary>
    ''' Finds a header line whose full content equals ModList(modListPtr).CompressedTarget, ignoring
    ''' case, and returns its first index or -1. For singleFileHeader the text is name, value and
    ''' comment joined and trimmed only at the outer ends. For example, name EXPTIME, value 30 and
    ''' comment s give EXPTIME30s. For updateHeader the stored CompressedHeaderLine is compared
    ''' instead.
    ''' </summary>
    Private Function findMatchInFileHeader(modListPtr As Integer, whichOne As Integer) As Integer
        Dim headerIndex As Integer = -1
        ' This read sits outside the Try, so an out-of-range modListPtr raises to the caller
        ' rather than being reported here.
        Dim compressedTarget As String = ModList(modListPtr).CompressedTarget
        Try
            If whichOne = 0 Then
                For ix = 0 To singleFileHeader.Count - 1
                    Dim compressedSource = LTrim(RTrim(singleFileHeader(ix).CardName + singleFileHeader(ix).CardValue + singleFileHeader(ix).CardComment))
                    If StrComp(compressedTarget, compressedSource, CompareMethod.Text) = 0 Then
                        headerIndex = ix
                        Exit For
                    End If
                Next
            Else
                For ix = 0 To updateHeader.Count - 1
                    Dim compressedSource = updateHeader(ix).CompressedHeaderLine
                    ' The first updateHeader entry without a CardName ends the search, so later
                    ' entries are never compared.
                    If updateHeader(ix).CardName Is Nothing Then Exit For
                    If StrComp(compressedTarget, compressedSource, CompareMethod.Text) = 0 Then
                        headerIndex = ix
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            ' A failure shows a message box and returns -1, the same result as no match.
            MessageBox.Show("Unknown Error: " + ex.Message, "TORDAREX - Search header for update", MessageBoxButtons.OK)
            headerIndex = -1
        End Try
        Return headerIndex
    End Function

#End Region

End Class
