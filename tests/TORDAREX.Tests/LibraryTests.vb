Imports TORDAREX

''' <summary>Keyword library and image properties against a loaded header.</summary>
Public Class LibraryTests

    ''' <summary>
    ''' Each call writes a new m31.fits in its own new folder, so no two tests share a file. The
    ''' header holds the four standard cards, the given cards and END, and the returned path is what
    ''' gets loaded.
    ''' </summary>
    Private Shared Function Header(ParamArray cards() As String) As String
        Return Fits.Write(Path.Combine(Fits.Folder(), "m31.fits"), cards)
    End Function

    Private Shared Function EditorEntry(f As Form1) As Object
        ' Returns the first item of the form's EditEntryList as Object. The tests read its
        ' eKeyword property and call its GeteStatus method late-bound through CallByName.
        Return DirectCast(Ui.GetField(f, "EditEntryList"), IList)(0)
    End Function

    ''' <summary>
    ''' OBJECT and EXPTIME are in the header, so picking EXPTIME must select its header row, fill in
    ''' the property, light the match lights and reach the Editor and the tooltip. FILTER is not in
    ''' the header; picking it must switch to the no-match light while its keyword still goes to the
    ''' Editor entry.
    ''' </summary>
    <Fact>
    Public Sub PickingALibraryKeywordFindsItInTheHeader()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Ui.Load(f, Header(Fits.Card("OBJECT", "'M31'"), Fits.Card("EXPTIME", "120.0", "seconds")))
                   Ui.Pick(f.NewLibKeywordCombo, "EXPTIME")
                   Assert.Equal(Ui.Row(f, "EXPTIME"), f.HeaderValsOLV1.SelectedIndex)
                   Assert.Equal("Exposure Time", f.NewKeywordPropertyCombo.Text)
                   Assert.True(f.HeaderMatchLight.Visible)
                   Assert.True(f.MatchingLight.Visible)
                   Assert.Equal("EXPTIME", CallByName(EditorEntry(f), "eKeyword", CallType.Get))
                   Assert.Equal("EXPTIME", f.EditValOLV.Items(0).SubItems(1).Text)
                   Assert.Contains("Duration of the exposure", DirectCast(Ui.GetField(f, "toolTip1"), ToolTip).GetToolTip(f.NewLibKeywordCombo))

                   Ui.Pick(f.NewLibKeywordCombo, "FILTER")
                   Assert.True(f.HeaderNoMatchLight.Visible)
                   Assert.False(f.HeaderMatchLight.Visible)
                   Assert.Equal("FILTER", CallByName(EditorEntry(f), "eKeyword", CallType.Get))
               End Sub)
    End Sub

    ''' <summary>
    ''' Only EXPOSURE is in the header. Picking EXPTIME must land on the EXPOSURE row and show the
    ''' alias light instead of the no-match light.
    ''' </summary>
    <Fact>
    Public Sub PickingALibraryKeywordFindsItsSynonymInTheHeader()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Ui.Load(f, Header(Fits.Card("EXPOSURE", "60.0", "seconds")))
                   Ui.Pick(f.NewLibKeywordCombo, "EXPTIME")
                   Assert.Equal(Ui.Row(f, "EXPOSURE"), f.HeaderValsOLV1.SelectedIndex)
                   Assert.True(f.HeaderAliasLight.Visible)
                   Assert.False(f.HeaderNoMatchLight.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' Picking by property name works back from the property to its keyword: "Object Name" puts
    ''' OBJECT in the keyword box and selects the OBJECT card.
    ''' </summary>
    <Fact>
    Public Sub PickingAnImagePropertyFindsItsBaseKeyword()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Ui.Load(f, Header(Fits.Card("OBJECT", "'M31'"), Fits.Card("EXPTIME", "120.0")))
                   Ui.Pick(f.NewKeywordPropertyCombo, "Object Name")
                   Assert.Equal("OBJECT", f.NewLibKeywordCombo.Text)
                   Assert.Equal(Ui.Row(f, "OBJECT"), f.HeaderValsOLV1.SelectedIndex)
                   Assert.True(f.HeaderMatchLight.Visible)
                   Assert.Equal("OBJECT", CallByName(EditorEntry(f), "eKeyword", CallType.Get))
               End Sub)
    End Sub

    <Fact>
    Public Sub HeaderCardsAreClassifiedByTheLibrary()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Ui.Load(f, Header(Fits.Card("MYKEY", "'abc'"), Fits.Card("EXPOSURE", "60.0")))
                   ' A keyword the library does not know matches entry 0 and is edited as plain text.
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "MYKEY"))
                   Assert.Equal(0, f.NewLibKeywordCombo.SelectedIndex)
                   Assert.True(f.HeaderNoMatchLight.Visible)
                   Assert.True(f.NotMatchingLight.Visible)
                   Assert.Equal(BrightIdeasSoftware.ObjectListView.CellEditActivateMode.SingleClick, f.EditValOLV.CellEditActivation)
                   ' A synonym is followed to the property of its base keyword.
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "EXPOSURE"))
                   ' Column 2 of the Editor row holds the card's value; the keyword box keeps the
                   ' synonym itself, while the property is that of the base keyword.
                   Assert.Equal("60.0", f.EditValOLV.Items(0).SubItems(2).Text)
                   Assert.Equal("EXPOSURE", f.NewLibKeywordCombo.Text)
                   Assert.Equal("Exposure Time", f.NewKeywordPropertyCombo.Text)
                   Assert.True(f.AliasMatchingLight.Visible)
                   ' A keyword the library does not let be edited reaches the Editor locked.
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "BITPIX"))
                   ' The keyword is trimmed because it comes from the header card, where Fits.Card
                   ' pads keywords to eight columns.
                   Assert.Equal("BITPIX", CStr(CallByName(EditorEntry(f), "eKeyword", CallType.Get)).Trim())
                   ' GeteStatus is called as a method with CallType.Method, while eKeyword is read
                   ' with CallType.Get.
                   Assert.Equal(Form1.editedValueStatus.isLocked, CallByName(EditorEntry(f), "GeteStatus", CallType.Method))
                   Assert.Equal(BrightIdeasSoftware.ObjectListView.CellEditActivateMode.None, f.EditValOLV.CellEditActivation)
               End Sub)
    End Sub

    ''' <summary>
    ''' The first file has OBJECT and EXPTIME, and the appended file has only OBJECT. After the
    ''' append, picking EXPTIME must show no match, so the match state of the first header is not
    ''' carried into the header now shown.
    ''' </summary>
    <Fact>
    Public Sub ANewlyShownHeaderKeepsNoMatchesOfTheOneBefore()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Ui.Load(f, Header(Fits.Card("OBJECT", "'M31'"), Fits.Card("EXPTIME", "120.0")))
                   f.AppendFilesChk.Checked = True
                   f.LoadOneFile(Header(Fits.Card("OBJECT", "'M42'")))
                   Ui.Pump()
                   Ui.Pick(f.NewLibKeywordCombo, "EXPTIME")
                   Assert.True(f.HeaderNoMatchLight.Visible)
                   Assert.False(f.HeaderMatchLight.Visible)
               End Sub)
    End Sub
End Class
