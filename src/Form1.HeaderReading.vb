Option Compare Text

Imports System.Text.UTF8Encoding
Imports System.Text.RegularExpressions
Imports System.Resources

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " ******* INITIALISE DECLARATIONS ******* "

    ' Overall Notes
    ' The original HEADAS utilities do not conform to FITS standards
    ' They may be based on an earlier standard of FITS for older x-ray/gamma ray telescopes
    ' The version upon which these programs are based is FITS v4.0 1981
    ' The original programs can be inspected by following the link to the FTOOLS Homepage:
    '     https://heasarc.gsfc.nasa.gov/ftools/

    ' The core of the access to the file was taken from an MSDN Magazine article
    ' https://msdn.microsoft.com/en-us/magazine/ee888202.aspx

    ' FITS Header definition items
    ' The structure of a FITS header
    ' A single line always consumes 80 characters regardless of content
    '    Each keyword line MUST begin at position 1 of the line
    '    First 8 characters are the FITS KEYWORD
    '    Next 2 characters are "= " to indicate the keyword/value pair
    '    Next 20 characters contain the value (Blank in the case of Commentary keywords)
    '    Any balance of characters at position 30+ are the commentary for the keyword
    '    Blanks after the "/" character at position 30 are significant and must be preserved to maintain alignment

    ' Checkpoint state
    '   Header size = 1 header block = 2,880 bytes
    '   Header items are contained in 80 byte lines of text
    '   Data defined in the header is stored in the Data Unit 
    '   Each keyword line MUST begin at position 1 of the line
    '   First 8 characters are the FITS KEYWORD
    '   Next 2 characters are "= " to indicate the keyword/value pair
    '   Next 20 characters contain the value (Blank in the case of Commentary keywords)
    '   Any balance of characters at position 30+ are the commentary for the keyword
    '   Blanks after the "/" character at position 30 are significant and must be preserved to maintain alignment
    '   A header is standard if contains at least SIMPLE, BITPIX, NAXIS, any needed NAXISnn, and END

#End Region

#Region " ******* MODULE PROCEDURES ******* "

#Region " ******* LOAD SELECTED FILE HEADER ******* "

    ' Open, read and load the contents of the file being viewed into a file header structure

    Private Sub LoadValuesForDisplay(ByVal infile As String, ByVal inIndex As Integer)

        ' One card is 80 bytes and a block holds 36 cards, giving 36 * 80 = 2,880 bytes.
        HeaderLineSize = 80
        HeaderSize = HeaderLineSize * 36 ' 2880

        ' End Edit
        Dim FinalEND As Boolean = False

        Dim cardIndex As UInt32 = 0

        Dim Card As String
        Dim bytesRead As UInt32 = 0
        Dim ue8 As New System.Text.UTF8Encoding

        FileHeaderList = New List(Of FileHeaderEntry)
        Try

            ' Get the header value(s)
            ' Size the header
            ReDim singleFileHeader(36)
            ' Set a pointer to the header
            fd(inIndex).headerSize = HeaderSize

            ' The block count starts at 1 and gains 1 for each full block read without END.
            fd(inIndex).OldHeaderCount = 1

            ' Open the selected file
            Using fitsStream As New System.IO.FileStream(infile, IO.FileMode.Open, IO.FileAccess.Read)
                ' Initialise the contents of the header file

                Dim headerBytes(HeaderSize) As Byte
                Dim lineBytes(HeaderLineSize - 1) As Byte
                Dim numUnreadBytes As Integer = HeaderSize
                Dim numHeaderBytes As Integer = 0

                ' Read the raw file into an array
                ' Read a block
                While numUnreadBytes > 0 And FinalEND = False
                    ' Read can return fewer bytes than asked for, so each call appends at
                    ' numHeaderBytes until the 2,880-byte block is complete.
                    Dim numBytesRead As Integer = fitsStream.Read(headerBytes, numHeaderBytes, numUnreadBytes)

                    ' End of File = Not Bytes Read
                    ' End of Header = end of block - compare header size (usually 2880)
                    ' Not the same as a blank line

                    If numBytesRead = 0 Then
                        ' Zero bytes means end of file, and the loop stops whether or not END was
                        ' found.
                        Exit While
                    End If

                    bytesRead += numBytesRead

                    numHeaderBytes += numBytesRead
                    numUnreadBytes -= numBytesRead

                    ' Read an indexed header line from the block
                    ' i is the byte offset of each 80-byte card within the block buffer.
                    For i As Integer = 0 To numHeaderBytes - 1 Step HeaderLineSize
                        ' Extract a single line 
                        For c As Integer = 0 To (HeaderLineSize - 1)
                            lineBytes(c) = headerBytes(c + i)
                        Next c

                        ' Decode the line
                        Card = ue8.GetString(lineBytes)
                        ' The raw decoded card is kept so a rewrite can reproduce the original
                        ' spacing.
                        singleFileHeader(cardIndex).RawHeaderLine = Card ' No Apostrophes changes
                        ' The value portion of the date may contain an Apostrophe for example "Today's Date" THIS IS THE ONLY LIKELY POSSIBILITY FOR THE FULL VALUE
                        singleFileHeader(cardIndex).FullValue = FixQuotes(Card.Substring(8, 72))

                        ' These are fixed card columns: name 0-7, assignment 8-9, value 10-29,
                        ' comment from 30 on. The cuts must be made before the regex cleanup,
                        ' which can shorten the fields.
                        singleFileHeader(cardIndex).CardName = Card.Substring(0, 8)
                        singleFileHeader(cardIndex).CardAssignment = FixQuotes(Card.Substring(8, 2))
                        singleFileHeader(cardIndex).CardComment = FixQuotes(Card.Substring(30))
                        singleFileHeader(cardIndex).CardValue = FixQuotes(Card.Substring(10, 20))

                        ' Sort out other none ascii/utf8 characters
                        singleFileHeader(cardIndex).CardName = Regex.Replace(singleFileHeader(cardIndex).CardName, masterRegex, "")
                        singleFileHeader(cardIndex).CardAssignment = Regex.Replace(singleFileHeader(cardIndex).CardAssignment, masterRegex, "")
                        singleFileHeader(cardIndex).CardValue = Regex.Replace(singleFileHeader(cardIndex).CardValue, masterRegex, "")
                        singleFileHeader(cardIndex).CardComment = Regex.Replace(singleFileHeader(cardIndex).CardComment, masterRegex, "")

                        ' Note the indicated value length may be reduced by row processing to reflect the "true" value and trailing comment.
                        singleFileHeader(cardIndex).FullValue = singleFileHeader(cardIndex).CardAssignment + singleFileHeader(cardIndex).CardValue + singleFileHeader(cardIndex).CardComment

                        Dim joinedCard As String

                        ' This tests for a commentary card: no "=" in columns 9-10, or a name of
                        ' exactly "HISTORY " or "COMMENT ". When the cleaned value is at least 18
                        ' characters, the three fields are rejoined and split again. The first 20
                        ' characters become the value, the rest become the comment, and the
                        ' assignment is blanked.
                        If (InStr(1, LTrim(RTrim(singleFileHeader(cardIndex).CardAssignment)), "=") < 1) Or (singleFileHeader(cardIndex).CardName.ToLower = "history ") Or (singleFileHeader(cardIndex).CardName.ToLower = "comment ") Then
                            If (singleFileHeader(cardIndex).CardValue.Length >= 18) Then
                                joinedCard = singleFileHeader(cardIndex).CardAssignment + singleFileHeader(cardIndex).CardValue + singleFileHeader(cardIndex).CardComment
                                singleFileHeader(cardIndex).CardValue = joinedCard.Substring(0, 20)
                                singleFileHeader(cardIndex).CardComment = joinedCard.Substring(20, joinedCard.Length - 20)
                                singleFileHeader(cardIndex).CardAssignment = "  "
                            End If
                        End If

                        Dim fEditable As Boolean = False
                        Dim tlibraryIndex As Integer = -1
                        Dim tkeywordIndex As Integer = -1

                        ' This must run after the card fields are set. It writes the library and
                        ' property indexes into singleFileHeader(cardIndex) and the back-links into
                        ' LibraryMappings and PropertyMappings.
                        classifyHeaderKeyword(singleFileHeader(cardIndex).CardName, cardIndex, tlibraryIndex, tkeywordIndex, fEditable)
                        ' Keywords unknown to the library are always editable, and of unknown type.
                        If tlibraryIndex < 0 Then
                            fEditable = True
                            thisDataType = FITSdataType.isUnknown
                        Else
                            fEditable = (fdt(tlibraryIndex).IsEditable)
                            thisDataType = (fdt(tlibraryIndex).FDatatype)
                        End If

                        ' Check for END card
                        If StrComp(LTrim(RTrim(singleFileHeader(cardIndex).CardName.ToUpper)), "END", CompareMethod.Text) = 0 Then
                            'Set the ending
                            classifyHeaderKeyword(singleFileHeader(cardIndex).CardName, cardIndex, tlibraryIndex, tkeywordIndex, fEditable)
                            ' END is added without incrementing cardIndex, so linesRead counts only
                            ' the cards before END. END also keeps its untrimmed value and
                            ' comment.
                            FinalEND = True
                            FileHeaderList.Add(New FileHeaderEntry(singleFileHeader(cardIndex).CardName, singleFileHeader(cardIndex).FullValue, singleFileHeader(cardIndex).CardValue, singleFileHeader(cardIndex).CardComment, fEditable, thisDataType, tkeywordIndex, tlibraryIndex))
                            Exit For
                        Else
                            ' Every card other than END is stored with its value right-trimmed and
                            ' its comment trimmed on both sides.
                            FileHeaderList.Add(New FileHeaderEntry(singleFileHeader(cardIndex).CardName, singleFileHeader(cardIndex).FullValue, RTrim(singleFileHeader(cardIndex).CardValue), LTrim(RTrim(singleFileHeader(cardIndex).CardComment)), fEditable, thisDataType, tkeywordIndex, tlibraryIndex))
                            cardIndex += 1UI
                        End If
                        ' DoEvents lets the UI repaint during the load, so other handlers may run
                        ' before the next card is read.
                        Me.LoadProgressBar.Refresh()
                        Application.DoEvents()
                    Next i

                    ' A whole 2,880-byte block was read without END, so the header grows by one
                    ' block. After three blocks, headerSize is 8,640 and singleFileHeader has an
                    ' upper bound of 108.
                    If numUnreadBytes = 0 And Not FinalEND Then
                        fd(inIndex).OldHeaderCount += 1UI
                        numUnreadBytes = HeaderSize
                        ' The upper bound becomes count*36, which leaves room for the next 36
                        ' cards; ReDim Preserve keeps the cards already decoded.
                        ReDim Preserve singleFileHeader(CInt(fd(inIndex).OldHeaderCount * 36))
                        fd(inIndex).headerSize += HeaderSize
                        numHeaderBytes = 0
                    End If
                End While

                ' Store the results
                fd(inIndex).linesRead = cardIndex
                fitsStream.Close()
            End Using

            ' At this point the current header count is the same as the old
            fd(inIndex).NewHeaderCount = fd(inIndex).OldHeaderCount

            ' Transfer the header into the display
            Dim topIndexRows As Integer = HeaderValsOLV1.TopItemIndex
            ' The list's scroll position is saved before the reload and restored after it, so the
            ' view does not jump.
            LoadFileHeader(topIndexRows, inIndex)
            HeaderValsOLV1.TopItemIndex = topIndexRows
            displayMessage("Displaying " & infile, False, False)
            If STOLCB.CheckState = CheckState.Checked Then
                ViewTab.SelectTab(HeaderTab)
            End If
            ' Update the current directory
            setInFolder(infile)
            ' The row to reselect comes from the first available of these sources: the list
            ' selection, the first pending edit, then the library combo. A combo index of 0 or -1
            ' counts as no choice.
            Dim numItems As Integer = HeaderValsOLV1.SelectedItems.Count
            Dim selectedSomething As Boolean = True
            Dim tmpKeyword As String = ""

            If numItems > 0 And HeaderValsOLV1.SelectedIndex >= 0 Then
                ' The list's selected index is used directly as an index into singleFileHeader.
                tmpKeyword = singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName

            ElseIf EditEntryList.Count > 0 Then
                tmpKeyword = EditEntryList.Item(0).eKeyword
            ElseIf Not NewLibKeywordCombo.SelectedIndex <= 0 Then
                tmpKeyword = LibraryMappings(NewLibKeywordCombo.SelectedIndex).LibraryKeyWord
            Else
                selectedSomething = False
            End If

            ' Show the correct line is selected
            If selectedSomething = True Then
                Dim keywordRow As Integer = findInFileHeader(tmpKeyword, 0, tmpKeyword)
                ' This bounds check keeps a keyword that is not in the new header from selecting a
                ' row that does not exist.
                If keywordRow >= 0 And keywordRow < HeaderValsOLV1.Items.Count Then
                    HeaderValsOLV1.Items(keywordRow).Selected = True
                    HeaderValsOLV1.SelectedItem.EnsureVisible()
                    setupFromHeader()
                    setLights("MH")

                Else
                    ' Keyword not in header
                    setLights("NH")

                End If

            End If
        Catch ex As Exception
            ' Any failure is only reported, and the header may be left partly loaded.
            displayMessage("Error Reading File: " & ex.Message, False, True)
        End Try


    End Sub

#End Region

#Region " ******* MANAGE TRANSFERS BETWEEN PANELS WITH PROGRESS CONTROL ARRAY ******* "

    Public Sub LoadProgress1(ByVal StartStop As Boolean)
        If StartStop Then
            Loading = True
            ' Indicate we are loading 
            MessageTextBox.Text = "Loading Header. Please Wait ..."
            ' The bar is half a row high and three quarters of the list width.
            LoadProgressBar.Height = FileListOLV.RowHeightEffective / 2
            LoadProgressBar.Width = (FileListOLV.Width) * 0.75
            LoadProgressBar.Left = FileListOLV.Left + 20
            ' The bar is narrowed by 20 pixels when a vertical scrollbar is visible, so it does
            ' not cover it.
            If isScrollbarVisible(FileListOLV) Then
                LoadProgressBar.Width -= 20
            End If

            If FileListOLV.SelectedItem IsNot Nothing Then
                currentFileIndex = FileListOLV.SelectedIndex
            Else
                ' With nothing selected and no earlier index, row 0 is used.
                If currentFileIndex < 0 Then
                    currentFileIndex = 0
                End If
            End If

            ' This places the bar on the selected row's screen position. For a row height of 20, a
            ' selected index of 5 and a top index of 2, Top = list top + 80 + 10 + half the bar
            ' height.
            LoadProgressBar.Top = (FileListOLV.Top) + (FileListOLV.RowHeightEffective * (currentFileIndex - FileListOLV.TopItemIndex + 1)) + (FileListOLV.RowHeightEffective / 2) + (LoadProgressBar.Height / 2)
            If LoadProgressBar.Visible = False Then
                LoadProgressBar.Show()
            End If

        Else

            Loading = False
            If LoadProgressBar.Visible = True Then
                LoadProgressBar.Hide()
                MessageTextBox.Text = "Header Loaded"
            End If

        End If
        ' Loading runs on the UI thread, so Update forces the change to paint immediately.
        Update()

    End Sub

    Public Sub LoadProgress(ByVal StartStop As Boolean)
        If StartStop Then
            ' Indicate we are loading 
            Loading = True
            ' The panel is 90% of the tab width and is centred in the tab.
            ProgressPanel.Width = ViewTab.Width * 0.9
            ProgressPanel.Left = ViewTab.Left + (ViewTab.Width / 2) - (ProgressPanel.Width / 2)
            ProgressPanel.Top = ViewTab.Top + (ViewTab.Height / 2) - (ProgressPanel.Height / 2)
            MsgTextBox.Left = LoadProgressBar.Left + (LoadProgressBar.Width / 2) - (MsgTextBox.Width / 2)

            If ProgressPanel.Visible = False Or LoadProgressBar.Visible = False Then
                ProgressPanel.Show()
                LoadProgressBar.Show()
            End If

        Else

            Loading = False
            If ProgressPanel.Visible = True Or LoadProgressBar.Visible = True Then
                ProgressPanel.Hide()
                LoadProgressBar.Hide()
            End If

        End If
        Update()

    End Sub

#End Region

#Region " ******* Compute Scrollbar Visibility ******* "

    Public Function isScrollbarVisible(ByVal eControl As Control) As Boolean
        Dim cntrl As Control
        For Each cntrl In eControl.Controls
            ' Only direct children whose type is exactly VScrollBar are checked. The method
            ' returns False when none is found.
            If cntrl.GetType Is GetType(VScrollBar) Then
                Return cntrl.Visible
            End If
        Next
        Return False
    End Function

#End Region

#Region " ******* CLASSIFY THE SELECTED KEYWORD ******* "

    ' Classify and Determine the Keyword
    Public Sub classifyHeaderKeyword(ByVal inKeyword As String, ByVal HeaderIndex As Integer, ByRef libraryIndex As Integer, ByRef keywordIndex As Integer, ByRef editable As Boolean)

        ' The outputs start as "not found" and non-editable, so an empty keyword returns
        ' non-editable with both indexes at -1.
        libraryIndex = -1
        keywordIndex = -1
        editable = False
        ' Initialise result if not able to find keyword

        If String.IsNullOrEmpty(inKeyword) Then
            Exit Sub
        End If

        ' Assume keyword is editable unless it is known as None-editible

        editable = True

        Dim baseKeyword As String = Nothing
        ' Scan the library 
        ' Check if the keyword can be positioned within the core of keywords
        libraryIndex = findKeywordInLibrary(inKeyword)

        ' Check if the inKeyword was found in the Library
        If Not (libraryIndex < 0) Then

            ' The keyword has been found to appear in the library 
            ' Check if the keyword is a core keyword
            keywordIndex = LibraryMappings(libraryIndex).PropertyIndex
            If keywordIndex < 0 Then

                ' Not found as a core keyword
                If LibraryMappings(libraryIndex).AliasPropertyIndex > 0 Then
                    ' It is of a type which is aliased to a different keyword

                    ' This keyword is not in the core of keywords but it is a member of the library and is an alias to a core or choice
                    ' Add this header index to the library index of aliases

                    '>>> The library keyword may exist in the updateheader more than once as a library keyword may be aliased to more than one other library keyword and be replicated in the file header
                    '>>> In the first pass, up configuration is performed and this may overwrite an earlier keyword
                    '>>> If the object keyword field is always updated then ..Keyword may not be a problem
                    '>>> If the object keyword field is never moved (still uses index of library Entry then it may work (Maybe!!!)

                    LibraryMappings(libraryIndex).FileIndex = HeaderIndex
                    ' AliasFileIndex is reset here before classifyHeaderAliases may set it again
                    ' for entries that share the base keyword.
                    LibraryMappings(libraryIndex).AliasFileIndex = -1
                    singleFileHeader(HeaderIndex).libraryIndex = libraryIndex
                    singleFileHeader(HeaderIndex).AliasKeywordPropertyIndex = LibraryMappings(libraryIndex).AliasPropertyIndex
                    singleFileHeader(HeaderIndex).KeywordPropertyIndex = -1
                    baseKeyword = PropertyMappings(LibraryMappings(libraryIndex).AliasPropertyIndex).Keyword
                Else

                    ' This keyword is not in the core of keywords but it is a member of the library
                    ' initialise to indicate there is no alias
                    ' Add the library entry - No Associated Core Keyword

                    LibraryMappings(libraryIndex).FileIndex = HeaderIndex
                    LibraryMappings(libraryIndex).AliasFileIndex = -1
                    singleFileHeader(HeaderIndex).libraryIndex = libraryIndex
                    singleFileHeader(HeaderIndex).AliasKeywordPropertyIndex = -1
                    singleFileHeader(HeaderIndex).KeywordPropertyIndex = -1

                End If
            Else
                ' This keyword is a core keyword and is hard linked into the library
                ' Add the library keyword index to the property and set the file index
                LibraryMappings(libraryIndex).FileIndex = HeaderIndex
                LibraryMappings(libraryIndex).AliasFileIndex = -1
                singleFileHeader(HeaderIndex).libraryIndex = libraryIndex
                singleFileHeader(HeaderIndex).AliasKeywordPropertyIndex = -1
                singleFileHeader(HeaderIndex).KeywordPropertyIndex = keywordIndex
                baseKeyword = PropertyMappings(keywordIndex).Keyword
            End If

            ' Check if the found library keyword is Editable
            editable = fdt(libraryIndex).IsEditable

            ' Add a link back to the Filearray from the properties array
            If singleFileHeader(HeaderIndex).KeywordPropertyIndex > 0 Then
                PropertyMappings(singleFileHeader(HeaderIndex).KeywordPropertyIndex).FileIndex = HeaderIndex
            Else
                If singleFileHeader(HeaderIndex).AliasKeywordPropertyIndex > 0 Then
                    PropertyMappings(singleFileHeader(HeaderIndex).AliasKeywordPropertyIndex).FileIndex = HeaderIndex
                End If
            End If

            ' If the baseKeyword is set then we have a potential aliasing situation
            If Not String.IsNullOrEmpty(baseKeyword) Then
                classifyHeaderAliases(inKeyword, baseKeyword, HeaderIndex, libraryIndex, keywordIndex)
            End If
        Else
            ' Keyword not found in the library

            singleFileHeader(HeaderIndex).libraryIndex = -1
            singleFileHeader(HeaderIndex).AliasKeywordPropertyIndex = -1
            singleFileHeader(HeaderIndex).KeywordPropertyIndex = -1

        End If

    End Sub

#End Region

#Region "******* CLASSIFY HEADER ALIASES ******* "

    Public Sub classifyHeaderAliases(ByVal inKeyword As String, ByVal baseKeyword As String, ByVal HeaderIndex As Integer, ByRef libraryIndex As Integer, ByRef keywordIndex As Integer)
        For tIndex As Integer = 0 To fdt.Count - 1
            ' VB's And binds tighter than Or, so this reads A Or (B And C): the entry whose
            ' Cardname is the base keyword is always marked, while a SameAs entry is marked only
            ' when it is not the incoming keyword itself. Under Option Compare Text all these
            ' comparisons ignore case.
            If ((LTrim(RTrim(baseKeyword)) = LTrim(RTrim(fdt(tIndex).Cardname))) Or (LTrim(RTrim(fdt(tIndex).SameAs)) = LTrim(RTrim(baseKeyword)) And (LTrim(RTrim(inKeyword)) <> LTrim(RTrim(fdt(tIndex).Cardname))))) Then
                LibraryMappings(tIndex).AliasFileIndex = HeaderIndex
            End If
        Next tIndex
    End Sub

#End Region

#Region " ******* UPDATE KEYWORD SPECIFICATION ******* "

    Public Sub updateKeywordSpec1(ByVal inFileIndex As Integer, ByVal inKeywordpropertyIndex As Integer, ByVal inLibraryIndex As Integer)

        ' Any run-time error, for example an index of -1 into an array, is skipped and execution
        ' continues with the next line.
        On Error Resume Next

        ' Abort if loading a new header from file
        If Loading Then
            Exit Sub
        End If

        triggeredby = ProcID.PropertyCheckbox

        Dim kDesc As String = Nothing
        Dim kList As String = Nothing
        Dim kAlias As String = Nothing
        Dim kIndex As Integer = -1
        Dim pIndex As Integer = -1
        Dim aIndex As Integer = -1
        Dim lIndex As Integer = -1
        Dim kaIndex As Integer = -1
        Dim iaIndex As Integer = -1
        Dim ikIndex As Integer = -1
        Dim aKeyword As String = Nothing

        ' Library index 0 is not taken as a library keyword and falls through to the
        ' unknown-keyword branch.
        If inLibraryIndex > 0 Then
            ' Library keyword processing - keywordspec may not be set up
            kIndex = inLibraryIndex
            pIndex = LibraryMappings(kIndex).PropertyIndex
            aIndex = LibraryMappings(kIndex).FileIndex
            iaIndex = LibraryMappings(kIndex).AliasPropertyIndex
            kaIndex = LibraryMappings(kIndex).AliasFileIndex
            kList = NewLibKeywordCombo.Items(kIndex).ToString

            ' "/r/n" is literal text, not a line break. The same marker is handed to FormatStops2
            ' as its separator.
            kDesc = LTrim(RTrim(fdt(kIndex).Cardname)) + " (" + LTrim(RTrim(fdt(kIndex).Ref)) + ") " + LTrim(RTrim(fdt(kIndex).Comment)) + "/r/n" + LTrim(RTrim(fdt(kIndex).Definition))

            ' Setup cross references to the file header
            If aIndex < 0 And ikIndex < 0 And inFileIndex >= 0 Then
                ikIndex = singleFileHeader(inFileIndex).AliasKeywordPropertyIndex
                aKeyword = singleFileHeader(ikIndex).CardName
            End If

        Else
            ' Unknown keyword processing
            If inFileIndex >= 0 Then
                aIndex = inFileIndex
                kIndex = singleFileHeader(aIndex).libraryIndex
                pIndex = singleFileHeader(aIndex).KeywordPropertyIndex
                iaIndex = singleFileHeader(aIndex).AliasKeywordPropertyIndex
                lIndex = PropertyMappings(iaIndex).LibraryIndex
                aKeyword = NewKeywordPropertyCombo.Items(iaIndex).ToString
                kaIndex = -1
                kList = LTrim(RTrim(singleFileHeader(aIndex).CardName))

                kDesc = kList + " (Unknown) "
            Else
                If inKeywordpropertyIndex > 0 Then
                    pIndex = inKeywordpropertyIndex
                    iaIndex = -1
                End If
            End If
        End If

        Dim reportDesc As String = kList + "/r/n"

        If pIndex >= 0 Then
            kAlias = "F4W2 Property : " + NewKeywordPropertyCombo.Items(pIndex).ToString

        ElseIf iaIndex >= 0 Then
            kAlias = "F4W2 Property : " + PropertyMappings(iaIndex).PropertyName + " (via synonym: " + aKeyword + ")"

            ' Set the new keyword  
            NewKeywordPropertyCombo.SelectedIndex = iaIndex
        Else
            kAlias = "NOT a F4W2 Property"
        End If

        If aIndex >= 0 Then
            reportDesc += "In header -"
        ElseIf ikIndex > 0 Then
            reportDesc += "NOT in header -"
            reportDesc += " Synonym " + LTrim(RTrim(singleFileHeader(inFileIndex).CardName)) + " In header -"
        Else
            If aIndex < 0 And kIndex < 1 And pIndex < 1 And EditEntryList.Count > 0 And HeaderValsOLV1.SelectedIndex > 0 Then
                If String.Compare(LTrim(RTrim(EditEntryList.Item(0).eKeyword)), LTrim(RTrim(singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName))) = 0 Then
                    reportDesc += "In header -"
                End If
            Else
                reportDesc += "NOT in header -"
            End If
        End If

        If (kIndex > 0) Then
            MessageTextBox.Text = LTrim(RTrim(fdt(kIndex).Cardname)) + " (" + LTrim(RTrim(fdt(kIndex).Ref)) + ") " + LTrim(RTrim(fdt(kIndex).Comment)) + "/r/n" + LTrim(RTrim(fdt(kIndex).Definition))
        Else
            If lIndex > 0 Then
                MessageTextBox.Text = LTrim(RTrim(fdt(lIndex).Cardname)) + " (" + LTrim(RTrim(fdt(lIndex).Ref)) + ") " + LTrim(RTrim(fdt(lIndex).Comment)) + "/r/n" + LTrim(RTrim(fdt(lIndex).Definition))
            Else
                ' Unknown keyword 
                MessageTextBox.Text = kList + " - Unknown Keyword from header. /r/n Treated as an editable String"
            End If
        End If

        ' Only if a library keyword do we need to know if it can be 
        ' Inserted Removed or Updated
        If kIndex > 0 Then
            If fdt(kIndex).IsAddable Then
                PlanInsertBut.Enabled = True
            Else
                PlanInsertBut.Enabled = False
            End If
            ' Control the update button
            ' If file index is -1 then the keyword is not found
            PlanUpdateBut.Enabled = False
            If fdt(kIndex).IsEditable Then
                ' Header row 0 never enables Update or Delete, because only indexes above 0 pass.
                If inFileIndex > 0 Then
                    PlanUpdateBut.Enabled = True
                End If
            End If

            If fdt(kIndex).IsRemovable Then

                If inFileIndex > 0 Then
                    PlanDelBut.Enabled = True
                Else
                    PlanDelBut.Enabled = False
                End If

            Else
                PlanDelBut.Enabled = False
            End If
        End If

        toolTip1.SetToolTip(NewKeywordPropertyCombo, FormatStops2(kDesc, "/r/n"))
        toolTip1.SetToolTip(NewLibKeywordCombo, FormatStops2(kDesc, "/r/n"))
        Application.DoEvents()
        ' triggeredby stays PropertyCheckbox for the whole routine, including any combo events
        ' raised by the SelectedIndex change, and is then reset here.
        triggeredby = ProcID.Myself
    End Sub

    Public Sub updateKeywordSpec(ByVal inFileIndex As Integer, ByVal inKeywordpropertyIndex As Integer, ByVal inLibraryIndex As Integer)

        On Error Resume Next

        ' Abort if loading a new header from file
        If Loading Then
            Exit Sub
        End If

        triggeredby = ProcID.PropertyCheckbox

        Application.DoEvents()
        triggeredby = ProcID.Myself
    End Sub

    Public Function decideToTrimValue(ByVal inValue As String, ByVal inComment As String) As Integer
        decideToTrimValue = 0
        On Error Resume Next
        ' With no comment the result is always 1. With a comment it is 1 only when the value is
        ' longer than 2 characters and ends in a blank; otherwise it stays 0.
        If LTrim(RTrim(inComment)).Length > 0 Then
            ' Need room for value and blank and leading /
            If inValue.Length > 2 Then
                If inValue.Substring(inValue.Length - 1) = " " Then
                    decideToTrimValue = 1
                End If
            End If
        Else
            ' No comment so change the value if needed
            decideToTrimValue = 1
        End If


    End Function

#End Region


#Region " ******* LOAD UPDATE HEADER ******* "

    Private Sub LoadValuesForUpdate(ByVal infile As String, ByVal inIndex As Integer)

        ' Set the basic data
        HeaderLineSize = 80
        HeaderSize = HeaderLineSize * 36

        ' End Edit
        Dim FinalEND As Boolean = False

        ' The column index
        Dim cardIndex As UInt32 = 0

        ' Identify a single fits header line
        Dim headerCard As String
        ' Record progress through the file
        Dim bytesRead As UInt32 = 0
        ' Use a .Net object to Process the UTF-8 encoded text
        Dim ue8 As New System.Text.UTF8Encoding
        ' Access the header string array
        Dim cardName As String
        Dim numHeaderBytes As Integer = 0
        Dim fullEditableHeaderLine As String
        Dim numUnreadBytes As Integer
        Dim FinalHeader As Boolean = False

        ' Size the header
        ReDim updateHeader(36)

        ' Set a pointer to the header
        fd(inIndex).headerSize = HeaderSize
        fd(inIndex).OldHeaderCount = 1
        fd(inIndex).NewHeaderCount = 1

        ' Open the selected file
        Using fitsStream As New System.IO.FileStream(infile, IO.FileMode.Open, IO.FileAccess.Read)

            ' CInt throws an OverflowException for files longer than 2,147,483,647 bytes, and it
            ' is not caught in this method.
            fd(inIndex).fileSize = CInt(fitsStream.Length)

            Dim headerBytes(HeaderSize) As Byte
            Dim lineBytes(HeaderLineSize - 1) As Byte

            'Clear this
            numUnreadBytes = HeaderSize
            numHeaderBytes = 0
            ' Read the raw file into an array
            ' Read a block
            While FinalHeader = False

                If FinalEND = False Then
                    Dim numBytesRead As Integer = fitsStream.Read(headerBytes, numHeaderBytes, numUnreadBytes)

                    If numBytesRead = 0 Then
                        Exit While
                    End If

                    bytesRead += numBytesRead

                    numHeaderBytes += numBytesRead
                    numUnreadBytes -= numBytesRead

                    ' Read an indexed header line from the block
                    For i As Integer = 0 To numHeaderBytes - 1 Step HeaderLineSize
                        ' Extract a single line 
                        For c As Integer = 0 To (HeaderLineSize - 1)
                            lineBytes(c) = headerBytes(c + i)
                        Next c

                        ' Decode the line
                        headerCard = ue8.GetString(lineBytes)
                        ' The raw line keeps the untouched text, because trimming would change the
                        ' layout when the header is rewritten.
                        updateHeader(cardIndex).RawHeaderLine = headerCard ' Stops the whitespace trim from ruining header rewrites

                        ' Check for lost apostrophes when separating name and value? 
                        ' Such as Date = 'Today's a nice day ' some FITS writers are not intelligent and will just look for the Equals sign
                        cardName = headerCard.Substring(0, 8)
                        updateHeader(cardIndex).CardName = cardName
                        updateHeader(cardIndex).CardAssignment = FixQuotes(headerCard.Substring(8, 2))
                        ' As readbytes includes any 0A (Cr/Lf) characters a check must be made for the maximum length of the header
                        updateHeader(cardIndex).CardValue = FixQuotes((headerCard.Substring(10, 20)))
                        updateHeader(cardIndex).CardComment = (FixQuotes(headerCard.Substring(30)))

                        ' Sort out other none ascii/utf8 characters

                        updateHeader(cardIndex).CardName = Regex.Replace(updateHeader(cardIndex).CardName, masterRegex, "")

                        updateHeader(cardIndex).CardValue = Regex.Replace(updateHeader(cardIndex).CardValue, masterRegex, "")

                        updateHeader(cardIndex).CardComment = RTrim(Regex.Replace(updateHeader(cardIndex).CardComment, masterRegex, ""))

                        ' This checks for "= " here, while the display loader checks for "="
                        ' alone. The inner test skips any card whose assignment is exactly "= ",
                        ' even HISTORY or COMMENT.
                        If (InStr(updateHeader(cardIndex).CardAssignment, "= ", CompareMethod.Text) < 1) Or (updateHeader(cardIndex).CardName.ToLower = "history ") Or (updateHeader(cardIndex).CardName.ToLower = "comment ") Then
                            ' Validate the length of the value relative to editability
                            If updateHeader(cardIndex).CardValue.Length >= 18 And updateHeader(cardIndex).CardAssignment <> "= " Then
                                ' The new value is the 2 assignment characters plus the first 18
                                ' value characters, i.e. 20 characters. The last 2 value
                                ' characters are moved to the front of the comment.
                                Dim tmpHeaderCardValue = updateHeader(cardIndex).CardAssignment + updateHeader(cardIndex).CardValue.Substring(0, 18)
                                updateHeader(cardIndex).CardComment = RTrim(updateHeader(cardIndex).CardValue.Substring(18, updateHeader(cardIndex).CardValue.Length - 18) + updateHeader(cardIndex).CardComment)
                                updateHeader(cardIndex).CardValue = tmpHeaderCardValue
                            End If
                        End If


                        ' The compressed line joins name, value and comment without the assignment
                        ' characters, and trims both ends.
                        fullEditableHeaderLine = LTrim(RTrim(updateHeader(cardIndex).CardName + updateHeader(cardIndex).CardValue + updateHeader(cardIndex).CardComment))
                        updateHeader(cardIndex).CompressedHeaderLine = fullEditableHeaderLine

                        ' Only the library index and data type are recorded here; no cross-links
                        ' are set up.
                        Dim tlibraryIndex As Integer = findKeywordInLibrary(cardName)
                        Dim libraryDataType As Integer = 0
                        If tlibraryIndex < 0 Then

                            updateHeader(cardIndex).libraryIndex = -1
                            updateHeader(cardIndex).FdataType = FITSdataType.isUnknown
                        Else
                            updateHeader(cardIndex).libraryIndex = tlibraryIndex
                            updateHeader(cardIndex).FdataType = fdt(tlibraryIndex).FDatatype
                            libraryDataType = fdt(tlibraryIndex).FDatatype

                        End If


                        ' Check for END card
                        If StrComp(LTrim(RTrim(cardName)), "END", CompareMethod.Text) = 0 Then
                            ' dataSize is everything after the header blocks read so far. Example:
                            ' a 20,160-byte file with one 2,880-byte header block gives 17,280
                            ' bytes of data.
                            fd(inIndex).dataSize = fd(inIndex).fileSize - fd(inIndex).headerSize
                            FinalEND = True
                            ' Unlike the display loader, END is counted here, so linesRead
                            ' includes the END card. With END as the 12th card, linesRead is 12
                            ' here and 11 after LoadValuesForDisplay.
                            cardIndex += 1UI
                            Exit For
                        Else
                            cardIndex += 1UI
                        End If
                    Next i

                    If numUnreadBytes = 0 And FinalEND = False Then
                        fd(inIndex).OldHeaderCount += 1UI
                        fd(inIndex).NewHeaderCount = fd(inIndex).OldHeaderCount
                        numUnreadBytes = HeaderSize
                        ReDim Preserve updateHeader(CInt(fd(inIndex).OldHeaderCount * 36))
                        fd(inIndex).headerSize += HeaderSize
                        numHeaderBytes = 0
                    End If
                Else
                    'Set the length of the datablock
                    fd(inIndex).linesRead = cardIndex
                    ' If END falls inside a block, the rest of that block is consumed so the
                    ' stream sits at the first data byte. Because each block read asks for a full
                    ' 2,880 bytes, this is usually 0 unless a read came back short.
                    numUnreadBytes = CInt(fd(inIndex).headerSize - bytesRead)
                    numHeaderBytes = 0
                    ' Read to the end of the header
                    While numUnreadBytes > 0
                        Dim numBytesRead As Integer = fitsStream.Read(headerBytes, numHeaderBytes, numUnreadBytes)

                        ' End of File = Not Bytes Read
                        ' End of Header = end of block - compare header size (usually 2880)
                        ' Not the same as a blank line

                        If numBytesRead = 0 Then
                            Exit While
                        End If

                        bytesRead += numBytesRead
                        numHeaderBytes += numBytesRead
                        numUnreadBytes -= numBytesRead


                    End While

                    ' Read the data bytes
                    numUnreadBytes = fd(inIndex).dataSize
                    ReDim updateData(CInt(fd(inIndex).dataSize))


                    numHeaderBytes = 0
                    ' Read to the end of the data
                    While numUnreadBytes > 0
                        ' Read can return a short count, so the data is read in a loop into
                        ' updateData at numHeaderBytes.
                        Dim numBytesRead As Integer = fitsStream.Read(updateData, numHeaderBytes, numUnreadBytes)

                        ' End of File = Not Bytes Read

                        If numBytesRead = 0 Then
                            Exit While
                        End If

                        bytesRead += numBytesRead
                        numHeaderBytes += numBytesRead
                        numUnreadBytes -= numBytesRead


                    End While

                    ' Data End
                    FinalHeader = True

                End If


            End While

        End Using

    End Sub

#End Region

    Private Function calcPercentage(ByVal inValue As Integer) As Integer
        ' CInt rounds halves to even. 250 gives CInt(2.51) = 3, and 49 gives CInt(0.5) = 0, which
        ' falls to the next branch.
        calcPercentage = CInt((inValue + 1) / 100)
        If calcPercentage < 1 Then
            ' For inputs up to 49, 99 / inValue is used instead, so 10 gives 10. An input of 0
            ' gives infinity, and CInt then throws an OverflowException.
            calcPercentage = CInt(99 / inValue)
        End If
    End Function

#End Region


End Class
